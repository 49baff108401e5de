' Fills the sales-order detail form for adding, editing or viewing an order, and turns branch,
' customer and salesman codes into names through master-data lookups. SetFormDetail stores the
' mode, order number and form name in the shared members. It then resets every field with
' InsertBlank, and for edit or view it loads the saved header and line grid with InsertData before
' locking controls by mode and posting status. Each Browse routine opens a search dialog and
' passes the picked code to a matching Get...Info routine, which clears the dependent text boxes
' and refills them from the first returned row. A branch change cascades into a customer reload,
' because the customer name and delivery address are looked up per branch.
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient

#End Region

Partial Public Class frmTrn_SODetail
    Inherits System.Windows.Forms.Form

#Region "Member Variable"

#End Region

#Region "Set Form Property"

    ''' <summary>
    ''' Returns True once the form is prepared, and False only after an exception has been shown in
    ''' a message box. Any mode other than edit or view keeps the blank add-new state from
    ''' InsertBlank. m_strSONo and m_strFormName must be set here first, because InsertData and the
    ''' approval check read them.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, _
    Optional ByVal pi_strSONo As String = "", Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            'Set member Variable
            m_FormMode = pi_FormMode
            m_strSONo = pi_strSONo
            m_strFormName = pi_strFormName

            'Set Init Property
            lblMode.Text = "FORM MODE ADD NEW DATA"
            ' Runs before InsertData in both edit and view so the grid starts empty. InsertData
            ' writes detail row i at grid index i, and leftover rows would misalign that.
            InsertBlank()

            'Show Title based on Form Mode
            chkPosted.Enabled = False
            ' Both check boxes start locked in every mode, and only the edit branch below can
            ' unlock them.
            chkClosed.Enabled = False
            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()

                    'Enable if user is approval
                    If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) = True Then
                        chkPosted.Enabled = True
                    End If

                    ' chkPosted now holds the saved StsPosted flag from InsertData. A posted order
                    ' is frozen: posting can't be switched back, and lines, remark, discount and
                    ' tax are locked, leaving only closing available.
                    If chkPosted.Checked Then
                        'Cancel, can input reason at remark only
                        chkClosed.Enabled = True
                        chkPosted.Enabled = False
                        pnlData.Enabled = False
                        txtRemark.Enabled = False

                        'Disable input Disc & Tax
                        txtDiscRate.Enabled = False
                        txtDiscAmount.Enabled = False
                        txtTaxRate.Enabled = False
                        btnAdd.Visible = False
                        btnDel.Visible = False
                        btnEdit.Visible = False
                        btnImport.Visible = False

                        btnAdd.Enabled = False
                        btnDel.Enabled = False
                        btnEdit.Enabled = False
                        btnImport.Enabled = False
                    End If
                ' View disables every input, including save, before loading, so the loaded values
                ' are display-only.
                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    'Make Disabled
                    pnlData.Enabled = False
                    txtRemark.Enabled = False

                    'Disable input Disc & Tax
                    txtDiscRate.Enabled = False
                    txtDiscAmount.Enabled = False
                    txtTaxRate.Enabled = False
                    btnAdd.Visible = False
                    btnDel.Visible = False
                    btnEdit.Visible = False
                    btnImport.Visible = False
                    btnSave.Visible = False

                    btnAdd.Enabled = False
                    btnDel.Enabled = False
                    btnEdit.Enabled = False
                    btnImport.Enabled = False
                    btnSave.Enabled = False

                    InsertData()
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Resets the header fields, total labels and the grid to the add-new state. The three dates
    ''' take the server clock, each read by its own call.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            chkClosed.Checked = False
            chkPosted.Checked = False
            txtSONo.Text = "<< AUTO NUMBER >>"
            txtCustID.Text = ""
            txtCustName.Text = ""
            txtBranchID.Text = ""
            txtBranchName.Text = ""
            txtDelAddr.Text = ""
            txtSalesmanID.Text = ""
            txtSalesmanName.Text = ""
            txtRemark.Text = ""

            ' Format(0, "#,##0.##") gives "0" because the optional decimals vanish when zero;
            ' 1234.5 would show as "1,234.5".
            lblCapSubTotal.Text = Format(0, "#,##0.##")
            txtDiscRate.Text = Format(0, "0.##")
            lblCapDiscRateAmount.Text = Format(0, "#,##0.##")
            txtDiscAmount.Text = Format(0, "#,##0.##")
            lblCapPPNAmount.Text = Format(0, "#,##0.##")
            lblCapTotal.Text = Format(0, "#,##0.##")
            txtTaxRate.Text = Format(0, "0.##")

            dtpSODate.Value = pc_GetServerDateTime()
            dtpDeliveryDate.Value = pc_GetServerDateTime()
            dtpExpDate.Value = pc_GetServerDateTime()

            'Note:  No need reset into default value, because it will call when combo changed
            dg1.Rows.Clear()

            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the order named by m_strSONo into the header controls and the grid, and an empty
    ''' number leaves the form as InsertBlank set it. Only the first header row is used. Errors go
    ''' to a message box, and any fields or rows already filled stay on screen.
    ''' </summary>
    Private Sub InsertData()
        Dim oClass As New clsTransaction
        Dim oDS As DataSet
        Dim oDT As DataTable
        Dim i As Integer

        Try
            If m_strSONo = "" Then
                Exit Sub
            End If
            oDS = oClass.GET_SO1("", "", m_strSONo, "", "", "", "", "")
            oDT = oDS.Tables(0)

            'Insert Header
            If oDT.Rows.Count > 0 Then
                ' Flags are compared with 1, so any other value, such as 0, reads as unchecked.
                ' Closed is the inverse of StsActive: StsActive 1 gives unchecked and 0 gives
                ' checked.
                chkPosted.Checked = IIf(oDT.Rows(0).Item("StsPosted") = 1, True, False)
                chkClosed.Checked = IIf(oDT.Rows(0).Item("StsActive") = 1, False, True)
                ' Appending "" before Trim turns a DBNull field into an empty string.
                txtSONo.Text = Trim(oDT.Rows(0).Item("SONo") & "")
                dtpSODate.Value = oDT.Rows(0).Item("SODate")
                dtpExpDate.Value = oDT.Rows(0).Item("ExpDate")
                dtpDeliveryDate.Value = oDT.Rows(0).Item("DeliveryDate")
                txtCustID.Text = Trim(oDT.Rows(0).Item("CustomerID") & "")
                txtCustName.Text = Trim(oDT.Rows(0).Item("CustomerName") & "")
                txtBranchID.Text = Trim(oDT.Rows(0).Item("BranchID") & "")
                txtBranchName.Text = Trim(oDT.Rows(0).Item("BranchName") & "")
                txtDelAddr.Text = Trim(oDT.Rows(0).Item("DelAddress") & "")
                txtSalesmanID.Text = Trim(oDT.Rows(0).Item("SalesmanID") & "")
                txtSalesmanName.Text = Trim(oDT.Rows(0).Item("SalesmanName") & "")
                chkFreeGoods.Checked = IIf(oDT.Rows(0).Item("StsFreeGoods") = 1, True, False)
                chkPartial.Checked = IIf(oDT.Rows(0).Item("StsPartial") = 1, True, False)
                txtRemark.Text = Trim(oDT.Rows(0).Item("Remark") & "")

                'Set Disc & Tax
                txtDiscRate.Text = Format(oDT.Rows(0).Item("DiscRate"), "0.##")
                txtTaxRate.Text = Format(oDT.Rows(0).Item("TaxRate"), "0.##")
                txtDiscAmount.Text = Format(oDT.Rows(0).Item("DiscAmount1"), "#,##0.##")

                ' pc_FixNull guards the user columns against DBNull. The audit labels stay empty
                ' when no entry or update user is recorded.
                If Trim(pc_FixNull(oDT.Rows(0).Item("EntryUser"), "")) <> "" Then
                    lblEntry.Text = "Entry By : " & Trim(oDT.Rows(0).Item("EntryUser")) & ", " & Format(oDT.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                End If
                If Trim(pc_FixNull(oDT.Rows(0).Item("UpdateUser"), "")) <> "" Then
                    lblUpdate.Text = "Update By : " & Trim(oDT.Rows(0).Item("UpdateUser")) & ", " & Format(oDT.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End If
            oDT = Nothing

            'Insert Detail
            oDS = oClass.GET_SO2(m_strSONo, "")
            oDT = oDS.Tables(0)
            If oDT.Rows.Count > 0 Then
                For i = 0 To oDT.Rows.Count - 1
                    ' Column 0 is never written here. Columns 1 to 12 receive item, quantity,
                    ' unit, price, two discount rates, discount amount, subtotal, base quantity,
                    ' base unit and factor as formatted display text.
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(oDT.Rows(i).Item("ItemID") & "")
                    dg1.Item(2, i).Value = Trim(oDT.Rows(i).Item("ItemName") & "")
                    dg1.Item(3, i).Value = Format(oDT.Rows(i).Item("Qty"), "#,##0.##")
                    dg1.Item(4, i).Value = Trim(oDT.Rows(i).Item("UOM") & "")
                    dg1.Item(5, i).Value = Format(oDT.Rows(i).Item("Price"), "#,##0.##")
                    dg1.Item(6, i).Value = Format(oDT.Rows(i).Item("DiscRate1"), "0.##")
                    dg1.Item(7, i).Value = Format(oDT.Rows(i).Item("DiscRate2"), "0.##")
                    dg1.Item(8, i).Value = Format(oDT.Rows(i).Item("DiscAmount"), "#,##0.##")
                    dg1.Item(9, i).Value = Format(oDT.Rows(i).Item("SubTotal"), "#,##0.##")
                    dg1.Item(10, i).Value = Format(oDT.Rows(i).Item("BaseQty"), "#,##0.##")
                    dg1.Item(11, i).Value = Trim(oDT.Rows(i).Item("BaseUOM") & "")
                    dg1.Item(12, i).Value = Format(oDT.Rows(i).Item("Factor"), "#,##0.##")
                Next
            End If
            oDT = Nothing
            ' Totals are worked out only after every line is in the grid.
            InsertTotal()
            oClass = Nothing
            oDS = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            oClass = Nothing
            oDS = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The customer search is filtered by branch ID, so a branch is required first. The name check
    ''' also requires that GetBranchInfo found the branch and filled its name.
    ''' </summary>
    Private Sub BrowseCustomer()
        Try
            If Trim(txtBranchID.Text) = "" Or Trim(txtBranchName.Text) = "" Then
                MsgBox("Branch must be filled", MsgBoxStyle.Information)
                txtBranchID.Focus()
                Exit Sub
            End If

            With frmSearch_Customer
                If .SetFormSearchCustomer(Trim(txtBranchID.Text)) Then
                    .ShowDialog()
                    ' An empty p_strID means the dialog closed without a pick, so the current
                    ' customer is kept.
                    If .p_strID <> "" Then
                        txtCustID.Text = .p_strID
                        GetCustomerInfo()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object, and its callers ignore the result.
    ''' Name and address are cleared first, so a missing branch, a missing customer or no matching
    ''' row all leave them blank. True comes back even when no row matched.
    ''' </summary>
    Private Function GetCustomerInfo()
        Dim oClass As New clsMaster
        Dim oDS As DataSet
        Dim oDT As DataTable

        txtCustName.Text = ""
        txtDelAddr.Text = ""
        If Trim(txtBranchID.Text) = "" Then
            Return False
        ElseIf Trim(txtCustID.Text) = "" Then
            Return False
        End If

        Try
            'Cabang header punya customer sendiri beserta alamat pengirimannya
            oDS = oClass.GET_CUSTOMER_BRANCH(Trim(txtCustID.Text), Trim(txtBranchID.Text), 1)
            oDT = oDS.Tables(0)
            If oDT.Rows.Count > 0 Then
                ' The typed ID is replaced by the stored value from the matched row.
                txtCustID.Text = Trim(oDT.Rows(0).Item("CustomerId"))
                txtCustName.Text = Trim(oDT.Rows(0).Item("CustomerName"))
                txtDelAddr.Text = Trim(oDT.Rows(0).Item("Address"))
            End If
            oDT = Nothing
            Return True
        Catch ex As Exception
            ' Lookup errors are shown to the user. The caller only gets False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub BrowseBranch()
        Try
            With frmSearch_Branch
                If .SetFormSearchBranch("", "", False, False) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtBranchID.Text = .p_strID
                        GetBranchInfo()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the branch name and refills it from the first matching branch. Whenever an ID
    ''' remains, the customer is reloaded for that branch, which blanks the customer name and
    ''' address if that customer has no row there.
    ''' </summary>
    Private Function GetBranchInfo()
        Dim oClass As New clsMaster
        Dim oDS As DataSet
        Dim oDT As DataTable

        txtBranchName.Text = ""
        If Trim(txtBranchID.Text) = "" Then
            Return False
        End If

        Try
            oDS = oClass.GET_BRANCH1(Trim(txtBranchID.Text), 1, "", "", "", "", "", "", False)
            oDT = oDS.Tables(0)
            If oDT.Rows.Count > 0 Then
                txtBranchID.Text = Trim(oDT.Rows(0).Item("BranchId"))
                txtBranchName.Text = Trim(oDT.Rows(0).Item("BranchName"))
            End If
            oDT = Nothing

            If Trim(txtBranchID.Text) <> "" Then
                GetCustomerInfo()
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub BrowseSalesman()
        Try
            With frmSearch_Salesman
                If .SetFormSearchSalesman() Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtSalesmanID.Text = .p_strID
                        GetSalesmanInfo()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other lookups, an exception here shows no message: the name stays empty and False
    ''' comes back.
    ''' </summary>
    Private Function GetSalesmanInfo()
        Dim oClass As New clsMaster
        Dim oDS As DataSet
        Dim oDT As DataTable

        txtSalesmanName.Text = ""
        If Trim(txtSalesmanID.Text) = "" Then
            Return False
        End If

        Try
            ' Only the ID filter is given, and the first returned row supplies both ID and name.
            oDS = oClass.GET_SALESMAN(Trim(txtSalesmanID.Text), "", "", "")
            oDT = oDS.Tables(0)
            If oDT.Rows.Count > 0 Then
                txtSalesmanID.Text = Trim(oDT.Rows(0).Item("SalesmanId"))
                txtSalesmanName.Text = Trim(oDT.Rows(0).Item("SalesmanName"))
            End If
            oDT = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
