' Drives a single purchase-order editor. SetFormDetail must be called first: it fixes the mode
' (add, edit or view), resets the fields, and loads either the stored PO or another PO's lines
' repriced from the supplier price list. The header fields, the item grid dg1 and the amount
' labels share state. Every path that changes grid lines or the discount and tax inputs ends in
' InsertTotal, and IsValid and SaveData later parse the label text it wrote instead of
' recomputing. Lines arrive one at a time from the item dialog through Grid_Add and Grid_Edit, or
' in bulk from an Excel sheet through the import panel, whose open or closed state SetEditMode
' switches. Saving builds T_PO and T_PODetail template DataSets and passes them to clsTransaction,
' after which the form disposes itself, because closing is otherwise cancelled.
Imports System.IO
Imports Microsoft.Office.Interop

Public Class frmTrn_PODetail
    ''' <summary>
    ''' Set once by SetFormDetail. It decides which controls are locked, whether chkPosted can be
    ''' ticked, whether the PO number is generated or reused, and which clsTransaction call SaveData
    ''' makes.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' Stored PO number loaded in Edit and View modes. In Add mode it is empty, and SaveData
    ''' generates a new number instead.
    ''' </summary>
    Private m_strPONo As String
    ''' <summary>
    ''' Form name passed to pc_IsUserValid when deciding whether this user may change the Posted
    ''' flag.
    ''' </summary>
    Private m_strFormName As String
    ''' <summary>
    ''' The Excel objects are fields rather than locals so that the Catch block of btnOKImp_Click
    ''' can still close the workbook and quit Excel after a failure partway through the sheet.
    ''' </summary>
    Private xlApp As Excel.Application
    Private xlWBook As Excel.Workbook
    Private xlWSht As Excel.Worksheet

    ''' <summary>
    ''' Prepares the form before it is shown. It returns False only when an exception escaped, and
    ''' by then the message has already been displayed. The order matters: InsertBlank and
    ''' SetEditMode(False) reset and unlock everything, the optional copy from pi_strOthPONo fills
    ''' lines, and only then does the mode branch lock controls and load the stored PO. Any mode
    ''' other than Edit or View keeps the add-mode layout.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strPONo As String = "", Optional ByVal pi_strFormName As String = "", Optional ByVal pi_strOthPONo As String = "") As Boolean
        Try
            m_FormMode = pi_FormMode
            m_strPONo = pi_strPONo
            m_strFormName = pi_strFormName

            lblMode.Text = "FORM MODE ADD NEW DATA"
            InsertBlank()
            SetEditMode(False)

            ' The copy runs before the mode branch. In Add mode the new PO therefore starts with
            ' the source's lines, repriced at the PO date that InsertBlank has just set.
            If Trim(pi_strOthPONo) <> "" Then InsertDataFromPO(pi_strOthPONo)

            ' Closed can be changed, and Close PO shown, only in the cases set below. Everywhere
            ' else both start off.
            chkClosed.Enabled = False
            btnClosePO.Visible = False
            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                    ' A posted PO opened for editing keeps only Closed editable, plus Posted for
                    ' approvers as SetEditMode decided. Header, discounts and line buttons are
                    ' hidden and disabled, so only a status change can be saved.
                    If chkPosted.Checked Then
                        chkClosed.Enabled = True
                        pnlData.Enabled = False
                        txtRemark.Enabled = False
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

                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    pnlData.Enabled = False
                    txtRemark.Enabled = False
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

                    ' InsertData runs after the locking, so chkClosed already reflects the stored
                    ' StsActive when the next line decides whether to offer Close PO. The button
                    ' shows only for a PO that is still active.
                    InsertData()
                    btnClosePO.Visible = Not chkClosed.Checked

            End Select
            SetFormDetail = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormDetail = False
        End Try
    End Function

    ''' <summary>
    ''' pi_blnEdit True means the Excel import panel is open. The main panels, grid and buttons are
    ''' disabled so that only the import panel can be used, and Escape is routed to btnCancelImp.
    ''' False restores the normal state. chkPosted is enabled only in Edit mode, only for a user who
    ''' passes the Approve check, and never while importing. The method unlocks controls, so
    ''' SetFormDetail re-locks them afterwards for View mode and for a posted PO.
    ''' </summary>
    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        Try
            chkPosted.Enabled = False
            If m_FormMode = FormModeEnum.Enum_Edit Then
                If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then chkPosted.Enabled = Not pi_blnEdit
            End If

            pnlData.Enabled = Not pi_blnEdit
            dg1.Enabled = Not pi_blnEdit
            pnlAmount.Enabled = Not pi_blnEdit
            txtRemark.Enabled = Not pi_blnEdit

            btnAdd.Enabled = Not pi_blnEdit
            btnEdit.Enabled = Not pi_blnEdit
            btnDel.Enabled = Not pi_blnEdit
            btnImport.Enabled = Not pi_blnEdit
            btnSave.Enabled = Not pi_blnEdit
            btnCancel.Enabled = Not pi_blnEdit

            ' The import panel is visible exactly when the rest of the form is disabled.
            pnlImport.Visible = pi_blnEdit
            If pi_blnEdit Then Me.CancelButton = btnCancelImp Else Me.CancelButton = btnCancel

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Resets every header field, amount label and the grid to the Add-mode starting state. The
    ''' remark is prefilled from the DEFAULT_PO_REMARK config value, and all three dates start at
    ''' the server's date and time rather than the client clock. Amounts use the same format strings
    ''' as InsertTotal, so later CDbl parsing of these labels treats them the same way.
    ''' </summary>
    Private Sub InsertBlank()
        Dim clsM As New clsMaster

        Try
            chkClosed.Checked = False
            chkPosted.Checked = False
            ' Placeholder only. SaveData never reads txtPONo; it uses m_strPONo or generates the
            ' number at save time.
            txtPONo.Text = "<< AUTO NUMBER >>"
            txtSuppID.Text = ""
            txtSuppName.Text = ""
            txtBranchID.Text = ""
            txtBranchName.Text = ""
            txtDelAddr.Text = ""
            txtRemark.Text = clsM.GET_CONFIG_STR("DEFAULT_PO_REMARK")

            lblCapSubTotal.Text = Format(0, "#,##0.##")
            txtDiscRate.Text = Format(0, "0.##")
            lblCapDiscRateAmount.Text = Format(0, "#,##0.##")
            txtDiscAmount.Text = Format(0, "#,##0.##")
            lblCapPPNAmount.Text = Format(0, "#,##0.##")
            lblCapTotal.Text = Format(0, "#,##0.##")
            txtTaxRate.Text = Format(0, "0.##")

            dtpPODate.Value = pc_GetServerDateTime()
            dtpDeliveryDate.Value = pc_GetServerDateTime()
            dtpExpDate.Value = pc_GetServerDateTime()

            dg1.Rows.Clear()
            chkPosted.Checked = False
            chkClosed.Checked = False
            lblEntry.Text = ""
            lblUpdate.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored PO m_strPONo into the header from GET_PO1 and into the grid from GET_PO2,
    ''' then recomputes the totals. It does nothing for an empty number. Grid rows are written at
    ''' indexes 0 to n-1, so it expects an empty grid, as InsertBlank leaves it.
    ''' </summary>
    Private Sub InsertData()
        Dim dsTmp As DataSet
        Dim clsTrn As New clsTransaction
        Dim i As Integer

        Try
            If m_strPONo = "" Then Exit Sub
            dsTmp = clsTrn.GET_PO1(, , m_strPONo)

            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    ' Status mapping: StsPosted 1 ticks Posted. StsActive 1 means the PO is still
                    ' open, so Closed is ticked for any other value.
                    chkPosted.Checked = IIf(.Rows(0)("StsPosted") = 1, True, False)
                    chkClosed.Checked = IIf(.Rows(0)("StsActive") = 1, False, True)
                    ' Appending an empty string turns a database null into an empty string before
                    ' Trim.
                    txtPONo.Text = Trim(.Rows(0)("PONo") & "")
                    dtpPODate.Value = .Rows(0)("PODate") & ""
                    dtpExpDate.Value = .Rows(0)("ExpDate")
                    dtpDeliveryDate.Value = .Rows(0)("DeliveryDate")
                    txtSuppID.Text = Trim(.Rows(0)("SupplierID") & "")
                    txtSuppName.Text = Trim(.Rows(0)("SupplierName") & "")
                    txtBranchID.Text = Trim(.Rows(0)("BranchID") & "")
                    txtBranchName.Text = Trim(.Rows(0)("BranchName") & "")
                    txtDelAddr.Text = Trim(.Rows(0)("DelAddress") & "")
                    chkFreeGoods.Checked = IIf(.Rows(0)("StsFreeGoods") = 1, True, False)
                    chkPartial.Checked = IIf(.Rows(0)("StsPartial") = 1, True, False)
                    txtRemark.Text = Trim(.Rows(0)("Remark") & "")
                    txtDiscRate.Text = Format(.Rows(0)("DiscRate"), "0.##")
                    txtTaxRate.Text = Format(.Rows(0)("TaxRate"), "0.##")
                    txtDiscAmount.Text = Format(.Rows(0)("DiscAmount1"), "#,##0.##")

                    ' The audit lines appear only when a user name is stored. Otherwise
                    ' InsertBlank's empty labels remain.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End With

            dsTmp = clsTrn.GET_PO2(m_strPONo)
            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1(1, i).Value = Trim(.Rows(i)("ItemID"))
                        dg1(2, i).Value = Trim(.Rows(i)("ItemName"))
                        ' Stored line values are shown as saved, not repriced. Only the header
                        ' totals are recomputed, by InsertTotal summing column 9.
                        dg1(3, i).Value = .Rows(i)("Qty")
                        dg1(4, i).Value = Trim(.Rows(i)("UOM"))
                        dg1(5, i).Value = .Rows(i)("Price")
                        dg1(6, i).Value = .Rows(i)("DiscRate1")
                        dg1(7, i).Value = .Rows(i)("DiscRate2")
                        dg1(8, i).Value = .Rows(i)("DiscAmount")
                        dg1(9, i).Value = .Rows(i)("SubTotal")

                        ' Columns 10 to 12 hold the base-unit quantity, base UOM and conversion
                        ' factor. SaveData does not write them into T_PODetail.
                        dg1(10, i).Value = .Rows(i)("BaseQty")
                        dg1(11, i).Value = Trim(.Rows(i)("BaseUOM"))
                        dg1(12, i).Value = Trim(.Rows(i)("Factor"))
                    Next
                End If
            End With

            InsertTotal()
            clsTrn = Nothing
            dsTmp = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            dsTmp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Copies another PO's supplier, branch, delivery address, flags, remark, header discounts, tax
    ''' rate and item lines into the PO being created. The PO number, dates and status flags are not
    ''' copied, so InsertBlank's values stay. Line prices and discounts are not copied either; they
    ''' are looked up again from the supplier price list for the current PO date and branch.
    ''' </summary>
    Private Sub InsertDataFromPO(ByVal pi_strPONo As String)
        Dim dsTmp As DataSet, dsPriceList As DataSet
        Dim clsTrn As New clsTransaction
        Dim clsM As New clsMaster
        Dim i As Integer
        Dim dblAmount As Double, dblTotal As Double, dblDISCAmount As Double

        Try
            If pi_strPONo = "" Then Exit Sub
            dsTmp = clsTrn.GET_PO1(, , pi_strPONo)

            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    ' Unlike InsertData, these fields are trimmed without the empty-string append,
                    ' so the source columns are read as they come back.
                    txtSuppID.Text = Trim(.Rows(0)("SupplierID"))
                    txtSuppName.Text = Trim(.Rows(0)("SupplierName"))
                    txtBranchID.Text = Trim(.Rows(0)("BranchID"))
                    txtBranchName.Text = Trim(.Rows(0)("BranchName"))
                    txtDelAddr.Text = Trim(.Rows(0)("DelAddress"))
                    chkFreeGoods.Checked = IIf(.Rows(0)("StsFreeGoods") = 1, True, False)
                    chkPartial.Checked = IIf(.Rows(0)("StsPartial") = 1, True, False)
                    txtRemark.Text = Trim(.Rows(0)("Remark"))
                    txtDiscRate.Text = Format(.Rows(0)("DiscRate"), "0.##")
                    txtTaxRate.Text = Format(.Rows(0)("TaxRate"), "0.##")
                    txtDiscAmount.Text = Format(.Rows(0)("DiscAmount1"), "#,##0.##")
                End If
            End With

            dsTmp = clsTrn.GET_PO2(pi_strPONo)
            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dblAmount = 0
                        dblTotal = 0
                        dblDISCAmount = 0

                        dg1.Rows.Add()
                        dg1(1, i).Value = Trim(.Rows(i)("ItemID"))
                        dg1(2, i).Value = Trim(.Rows(i)("ItemName"))
                        dg1(3, i).Value = .Rows(i)("Qty")
                        dg1(4, i).Value = Trim(.Rows(i)("UOM"))
                        ' Price and both discount rates start at 0. If the price list has no row
                        ' for the item they stay 0, and IsValid later rejects the save because of
                        ' the zero price.
                        dg1(5, i).Value = 0
                        dg1(6, i).Value = 0
                        dg1(7, i).Value = 0

                        ' Uses the supplier and branch IDs just copied from the source header, so
                        ' the header block above must run first.
                        dsPriceList = clsM.GET_SUPPLIER_PRICELIST(Trim(txtSuppID.Text), Trim(dg1(1, i).Value), dtpPODate.Value, Trim(txtBranchID.Text), 1, "")
                        If dsPriceList.Tables(0).Rows.Count > 0 Then
                            dg1(5, i).Value = dsPriceList.Tables(0).Rows(0)("Price")
                            dg1(6, i).Value = dsPriceList.Tables(0).Rows(0)("Discount")
                            dg1(7, i).Value = dsPriceList.Tables(0).Rows(0)("DiscountRate")
                        End If

                        ' Discounts cascade: the second rate applies to the amount left after the
                        ' first. Example: Qty 10 at Price 100 gives 1000. DiscRate1 of 10 takes
                        ' 100, leaving 900, and DiscRate2 of 5 takes 45 of that. Column 8 gets 145
                        ' and column 9 gets 855.
                        dblAmount = dg1(3, i).Value * dg1(5, i).Value
                        dblTotal = dblAmount
                        If dg1(6, i).Value > 0 Then
                            dblDISCAmount = dblTotal * (dg1(6, i).Value / 100)
                            dblTotal = dblAmount - dblDISCAmount
                        End If
                        If dg1(7, i).Value > 0 Then
                            dblDISCAmount = dblDISCAmount + (dblTotal * (dg1(7, i).Value / 100))
                        End If
                        dg1(8, i).Value = dblDISCAmount
                        dg1(9, i).Value = dblAmount - dblDISCAmount

                        ' Base quantity, base UOM and factor come from the source PO as stored.
                        ' They are not recomputed from the new price list.
                        dg1(10, i).Value = .Rows(i)("BaseQty")
                        dg1(11, i).Value = Trim(.Rows(i)("BaseUOM"))
                        dg1(12, i).Value = Trim(.Rows(i)("Factor"))

                    Next
                End If
            End With

            InsertTotal()
            clsTrn = Nothing
            dsTmp = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            dsTmp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Shows the default instance of the supplier search dialog. If an ID was picked (p_strID is
    ''' not empty), it goes into txtSuppID and GetSupplierInfo fills the name and tax rate. An empty
    ''' p_strID leaves the current supplier untouched.
    ''' </summary>
    Private Sub BrowseSupplier()
        Try
            With frmSearch_Supplier
                If .SetFormSearchSupplier Then
                    .ShowDialog()
                    If Not .p_strID = "" Then
                        txtSuppID.Text = .p_strID
                        GetSupplierInfo()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up txtSuppID and fills the name and tax rate, the rate coming from the supplier's PPN
    ''' column. Name and rate are cleared first, so an unknown ID leaves the name empty, which
    ''' IsValid and the Add and Import buttons treat as no supplier. It returns False only for a
    ''' blank ID or an exception; an ID with no matching row still returns True.
    ''' </summary>
    Private Function GetSupplierInfo()
        Dim clsM As New clsMaster
        Dim dsTmp As DataSet

        txtSuppName.Text = ""
        txtTaxRate.Text = Format(0, "0.##")
        If Trim(txtSuppID.Text) = "" Then
            GetSupplierInfo = False
            Exit Function
        End If

        Try
            dsTmp = clsM.GET_SUPPLIER(Trim(txtSuppID.Text), 1)
            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    txtSuppID.Text = Trim(.Rows(0)("SupplierId"))
                    txtSuppName.Text = Trim(.Rows(0)("SupplierName"))
                    txtTaxRate.Text = Format(.Rows(0)("PPN"), "0.##")
                End If
            End With
            GetSupplierInfo = True

        Catch ex As Exception
            GetSupplierInfo = False
        End Try
    End Function

    ''' <summary>
    ''' Branch counterpart of BrowseSupplier. A picked ID fills txtBranchID, and GetBranchInfo fills
    ''' the name and address.
    ''' </summary>
    Private Sub BrowseBranch()
        Try
            With frmSearch_Branch
                If .SetFormSearchBranch() Then
                    .ShowDialog()
                    If Not .p_strID = "" Then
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
    ''' Same pattern as GetSupplierInfo, for the branch. Name and delivery address are cleared first
    ''' and then filled from GET_BRANCH1, so choosing a branch always replaces any address typed or
    ''' copied earlier. The True and False results follow the same rules.
    ''' </summary>
    Private Function GetBranchInfo()
        Dim clsM As New clsMaster
        Dim dsTmp As DataSet

        txtBranchName.Text = ""
        txtDelAddr.Text = ""
        If Trim(txtBranchID.Text) = "" Then
            GetBranchInfo = False
            Exit Function
        End If

        Try
            dsTmp = clsM.GET_BRANCH1(Trim(txtBranchID.Text), 1)
            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    txtBranchID.Text = Trim(.Rows(0)("BranchId"))
                    txtBranchName.Text = Trim(.Rows(0)("BranchName"))
                    txtDelAddr.Text = Trim(.Rows(0)("Address"))
                End If
            End With
            GetBranchInfo = True

        Catch ex As Exception
            GetBranchInfo = False
        End Try
    End Function

    ''' <summary>
    ''' Checks, in this order: supplier, branch, at least one line, a positive price on every line,
    ''' and positive totals. The first failure shows a message, moves focus to the relevant control
    ''' and returns False. The amount checks parse the label texts written by InsertTotal, so those
    ''' labels must be current.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim clsM As New clsMaster, dsTmp As DataSet
        Dim i As Integer
        Dim strError As String = "Save PO Transaction"

        Try
            If Trim(txtSuppID.Text) = "" Or Trim(txtSuppName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information, strError)
                txtSuppID.Focus()
                IsValid = False
                Exit Function
            End If

            If Trim(txtBranchID.Text) = "" Or Trim(txtBranchName.Text) = "" Then
                MsgBox("Branch must be filled", MsgBoxStyle.Information, strError)
                txtBranchID.Focus()
                IsValid = False
                Exit Function
            End If

            If dg1.Rows.Count = 0 Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strError)
                btnAdd.Focus()
                IsValid = False
                Exit Function
            End If

            For i = 0 To dg1.Rows.Count - 1
                ' Stops at the first line whose price is 0 or less and selects its row. An example
                ' is a line copied from another PO that has no price-list entry.
                If dg1(5, i).Value <= 0 Then
                    MsgBox("Item : " & Trim(dg1(1, i).Value) & " - " & Trim(dg1(2, i).Value) & vbCr & "Price must be higher than 0", MsgBoxStyle.Information, strError)
                    dg1.CurrentCell = dg1.Rows(i).Cells(0)
                    IsValid = False
                    Exit Function
                End If
            Next

            ' Subtotal minus the percentage discount minus the flat discount must be positive,
            ' before tax. Example: subtotal 1,000 with a 10% rate (100) and a flat discount of 900
            ' gives 0, which is rejected.
            If (CDbl(lblCapSubTotal.Text) - CDbl(lblCapDiscRateAmount.Text) - CDbl(txtDiscAmount.Text)) <= 0 Then
                MsgBox("Total Amount must not be lower than 0", MsgBoxStyle.Information, strError)
                txtDiscAmount.Focus()
                IsValid = False
                Exit Function
            End If

            ' Repeats the check on the after-tax total shown in lblCapTotal.
            If CDbl(lblCapTotal.Text) <= 0 Then
                MsgBox("Total Amount must not be lower than 0", MsgBoxStyle.Information, strError)
                txtDiscAmount.Focus()
                IsValid = False
                Exit Function
            End If

            IsValid = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsM = Nothing
            dsTmp = Nothing
            IsValid = False
        End Try
    End Function

    ''' <summary>
    ''' Builds one T_PO header row, plus one T_PODetail row per grid line, from the pc_GetDSTemplate
    ''' schemas. Add mode then calls INSERT_PO. Edit mode calls UPDATE_PO_CLOSE when Closed is
    ''' ticked, which receives only the user, time and number, or UPDATE_PO otherwise. It returns
    ''' that call's result; any other mode leaves the Boolean default False. Exceptions show a
    ''' message and return False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim clsTrn As New clsTransaction
        Dim dsT_PO As DataSet, dsT_PODetail As DataSet, dsTmp As DataSet
        Dim i As Integer
        Dim strNewPONo As String, strYearMonth As String

        Try
            Me.Cursor = Cursors.WaitCursor
            dsT_PO = pc_GetDSTemplate("T_PO")
            dsT_PODetail = pc_GetDSTemplate("T_PODetail")

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' In Add mode the prefix is the login branch ID, then '-PO-', then the server's
                ' year and month as yyMM. The number is that prefix followed by whatever
                ' pc_GetTableAutoNo returns for it in T_PO.PONo.
                strYearMonth = G_strBranchID & "-PO-" & Format(pc_GetServerDateTime(), "yyMM")
                strNewPONo = strYearMonth & pc_GetTableAutoNo("T_PO", "PONo", 5, strYearMonth)
            Else
                strNewPONo = m_strPONo
            End If

            ' This checks the stored row, not the form's checkbox. A PO posted after this form was
            ' loaded still blocks the save. A PO loaded as posted (only then is Closed enabled) has
            ' all else locked, so it may still be closed, or unposted by an approver.
            dsTmp = clsTrn.GET_PO1(, , strNewPONo)
            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    ' Trace with stored StsPosted 1. If Closed is enabled and ticked, the inner
                    ' test is True, its Not is False, and the save goes on. If Closed is enabled
                    ' and unticked while Posted is still ticked, the inner test is False, so the
                    ' save is blocked with this message.
                    If .Rows(0)("StsPosted") = 1 And Not (chkClosed.Enabled And (chkClosed.Checked Or Not chkPosted.Checked)) Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                        SaveData = False
                        Exit Function
                    End If
                End If
            End With

            With dsT_PO.Tables(0)
                .Rows.Add()

                ' Both status flags are written from the checkboxes, so an approver who unticks
                ' Posted unposts the PO through UPDATE_PO.
                .Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)
                .Rows(0)("StsActive") = IIf(chkClosed.Checked, 0, 1)

                .Rows(0)("PONo") = strNewPONo
                .Rows(0)("PODate") = dtpPODate.Value
                .Rows(0)("ExpDate") = dtpExpDate.Value
                .Rows(0)("DeliveryDate") = dtpDeliveryDate.Value
                .Rows(0)("SupplierID") = Trim(txtSuppID.Text)
                .Rows(0)("SupplierName") = Trim(txtSuppName.Text)
                .Rows(0)("BranchID") = Trim(txtBranchID.Text)
                .Rows(0)("BranchName") = Trim(txtBranchName.Text)
                .Rows(0)("DelAddress") = Trim(txtDelAddr.Text)
                .Rows(0)("StsFreeGoods") = IIf(chkFreeGoods.Checked, 1, 0)
                .Rows(0)("StsPartial") = IIf(chkPartial.Checked, 1, 0)

                ' Amounts are parsed back from the formatted labels and text boxes. They therefore
                ' carry the two-decimal rounding of those formats, not full precision.
                .Rows(0)("TotalTransaction") = CDbl(lblCapSubTotal.Text)
                .Rows(0)("DiscRate") = CDbl(txtDiscRate.Text)
                .Rows(0)("DiscAmount") = CDbl(lblCapDiscRateAmount.Text)
                .Rows(0)("DiscAmount1") = CDbl(txtDiscAmount.Text)
                .Rows(0)("TaxRate") = CDbl(txtTaxRate.Text)
                .Rows(0)("TaxAmount") = CDbl(lblCapPPNAmount.Text)
                .Rows(0)("FinalTotal") = CDbl(lblCapTotal.Text)
                .Rows(0)("Remark") = Trim(txtRemark.Text)

                ' Entry, update, posted and closed user and date are all set to the current user
                ' and server time, whatever the mode or status.
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime()
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
                .Rows(0)("PostedUser") = G_strUserID
                .Rows(0)("PostedDate") = pc_GetServerDateTime()
                .Rows(0)("ClosedUser") = G_strUserID
                .Rows(0)("ClosedDate") = pc_GetServerDateTime()

            End With

            If dg1.RowCount > 0 Then
                With dsT_PODetail.Tables(0)
                    For i = 0 To dg1.RowCount - 1
                        .Rows.Add()
                        ' Detail rows follow grid order, and the loop index doubles as the row
                        ' index of the new DataTable row.
                        .Rows(i)("PONo") = strNewPONo
                        .Rows(i)("ItemID") = Trim(dg1(1, i).Value)
                        .Rows(i)("ItemName") = Trim(dg1(2, i).Value)
                        .Rows(i)("UOM") = Trim(dg1(4, i).Value)
                        .Rows(i)("Qty") = CDbl(dg1(3, i).Value)
                        .Rows(i)("Price") = CDbl(dg1(5, i).Value)
                        .Rows(i)("DiscRate1") = CDbl(dg1(6, i).Value)
                        .Rows(i)("DiscRate2") = CDbl(dg1(7, i).Value)
                        .Rows(i)("DiscAmount") = CDbl(dg1(8, i).Value)
                        .Rows(i)("SubTotal") = CDbl(dg1(9, i).Value)
                    Next
                End With
            End If

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsTrn.INSERT_PO(dsT_PO, dsT_PODetail)

                Case FormModeEnum.Enum_Edit
                    If chkClosed.Checked Then
                        SaveData = clsTrn.UPDATE_PO_CLOSE(G_strUserID, pc_GetServerDateTime(), strNewPONo)
                    Else
                        SaveData = clsTrn.UPDATE_PO(dsT_PO, dsT_PODetail)
                    End If
            End Select
            clsTrn = Nothing
            dsT_PO = Nothing
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            dsT_PO = Nothing
            Me.Cursor = Cursors.Default
            SaveData = False
        End Try
    End Function

    ''' <summary>
    ''' Public entry that appends one line from row 0 of pi_dsData. That row must carry ItemID,
    ''' ItemName, Qty, UOM, Price, DiscRate1, DiscRate2, DiscAmount, TotalAmount, BaseQty, BaseUOM
    ''' and Factor. An ItemID already present in column 1 is refused with a message and False. An
    ''' empty DataSet or an exception returns the Boolean default False.
    ''' </summary>
    Public Function Grid_Add(ByVal pi_dsData As DataSet) As Boolean
        Dim blnExist As Boolean
        Dim intRow As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    'CHECK DUPLICATE
                    If dg1.RowCount > 0 Then
                        For intRow = 0 To dg1.RowCount - 1
                            If Trim(dg1(1, intRow).Value) = Trim(.Rows(0)("ItemID")) Then
                                blnExist = True
                                Exit For
                            End If
                        Next
                    End If

                    If Not blnExist Then
                        intRow = dg1.RowCount
                        dg1.Rows.Add()
                        dg1(1, intRow).Value = Trim(.Rows(0)("ItemID"))
                        dg1(2, intRow).Value = Trim(.Rows(0)("ItemName"))
                        dg1(3, intRow).Value = .Rows(0)("Qty")
                        dg1(4, intRow).Value = Trim(.Rows(0)("UOM"))
                        dg1(5, intRow).Value = .Rows(0)("Price")
                        dg1(6, intRow).Value = .Rows(0)("DiscRate1")
                        dg1(7, intRow).Value = .Rows(0)("DiscRate2")
                        dg1(8, intRow).Value = .Rows(0)("DiscAmount")
                        ' The caller's TotalAmount becomes the line subtotal in column 9, which
                        ' InsertTotal sums.
                        dg1(9, intRow).Value = .Rows(0)("TotalAmount")

                        dg1(10, intRow).Value = .Rows(0)("BaseQty")
                        dg1(11, intRow).Value = Trim(.Rows(0)("BaseUOM"))
                        dg1(12, intRow).Value = .Rows(0)("Factor")

                        InsertTotal()
                        ' Called directly so that txtID and the supplier and date lock are
                        ' refreshed after the add.
                        dg1_CurrentCellChanged(dg1, Nothing)

                        Return True
                    Else
                        MsgBox("Item : " & Trim(.Rows(0)("ItemID")) & " - " & Trim(.Rows(0)("ItemName")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Replaces the line whose column 0 equals the NoSeq field of row 0 of pi_dsData. The duplicate
    ''' check skips that same line, so keeping the item unchanged passes, while switching to an item
    ''' present on another line is refused. A NoSeq matching no line shows a 'not found' message.
    ''' Both refusals return False.
    ''' </summary>
    Public Function Grid_Edit(ByVal pi_dsData As DataSet) As Boolean
        Dim blnExist As Boolean, blnFound As Boolean, intRow As Integer


        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    'CHECK DUPLICATE
                    If dg1.RowCount > 0 Then
                        For intRow = 0 To dg1.RowCount - 1
                            ' Column 0 holds the 1-based row number kept by dg1_RowPrePaint, which
                            ' is the NoSeq btnEdit_Click sent to the item dialog. Example: editing
                            ' the third line sends NoSeq 3, so only lines whose column 0 is not 3
                            ' are compared for duplicates.
                            If CInt(dg1(0, intRow).Value) <> .Rows(0)("NoSeq") Then
                                If Trim(dg1(1, intRow).Value) = Trim(.Rows(0)("ItemID")) Then
                                    blnExist = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    If Not blnExist Then
                        blnFound = False
                        For intRow = 0 To dg1.Rows.Count - 1
                            If CInt(dg1(0, intRow).Value) = .Rows(0)("NoSeq") Then
                                dg1(1, intRow).Value = Trim(.Rows(0)("ItemID"))
                                dg1(2, intRow).Value = Trim(.Rows(0)("ItemName"))
                                dg1(3, intRow).Value = .Rows(0)("Qty")
                                dg1(4, intRow).Value = Trim(.Rows(0)("UOM"))
                                dg1(5, intRow).Value = .Rows(0)("Price")
                                dg1(6, intRow).Value = .Rows(0)("DiscRate1")
                                dg1(7, intRow).Value = .Rows(0)("DiscRate2")
                                dg1(8, intRow).Value = .Rows(0)("DiscAmount")
                                dg1(9, intRow).Value = .Rows(0)("TotalAmount")

                                dg1(10, intRow).Value = .Rows(0)("BaseQty")
                                dg1(11, intRow).Value = Trim(.Rows(0)("BaseUOM"))
                                dg1(12, intRow).Value = .Rows(0)("Factor")

                                InsertTotal()
                                blnFound = True
                                dg1_CurrentCellChanged(dg1, Nothing)

                                Return True
                            End If
                        Next

                        If Not blnFound Then
                            MsgBox("Item : " & Trim(.Rows(0)("ItemID")) & " - " & Trim(.Rows(0)("ItemName")) & " not found in grid", MsgBoxStyle.Information, "Update data not found")
                            Return False
                        End If

                    Else
                        MsgBox("Item : " & Trim(.Rows(0)("ItemID")) & " - " & Trim(.Rows(0)("ItemName")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Recomputes the header amounts from column 9 of every grid line and the three rate and amount
    ''' inputs, and writes them to the labels that IsValid and SaveData later parse. The order is:
    ''' percentage discount on the subtotal, then the flat discount, then tax on what remains.
    ''' Example: subtotal 1,000 with rate 10 gives 100; a flat 50 leaves 850; tax 10 adds 85, for a
    ''' total of 935. A non-numeric input makes CDbl throw, and the labels then keep their previous
    ''' text.
    ''' </summary>
    Private Sub InsertTotal()
        Dim i As Integer
        Dim dblSubTotal As Double, dblDiscRateAmount As Double, dblDiscAmount As Double, dblTaxAmount As Double, dblFinalAmount As Double, dblTotal As Double

        Try
            dblSubTotal = 0
            dblDiscRateAmount = 0
            dblDiscAmount = 0
            dblTaxAmount = 0
            dblFinalAmount = 0
            dblTotal = 0

            For i = 0 To dg1.RowCount - 1
                dblSubTotal = dblSubTotal + CDbl(dg1(9, i).Value)
            Next
            dblDiscRateAmount = dblSubTotal * (CDbl(txtDiscRate.Text) / 100)
            dblFinalAmount = CDbl(dblSubTotal - dblDiscRateAmount - CDbl(txtDiscAmount.Text))
            dblTaxAmount = dblFinalAmount * (CDbl(txtTaxRate.Text) / 100)
            dblTotal = dblFinalAmount + dblTaxAmount

            lblCapSubTotal.Text = Format(dblSubTotal, "#,##0.##")
            lblCapDiscRateAmount.Text = Format(dblDiscRateAmount, "#,##0.##")
            lblCapPPNAmount.Text = Format(dblTaxAmount, "#,##0.##")
            lblCapTotal.Text = Format(dblTotal, "#,##0.##")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Every close request is cancelled, so the window cannot be closed from its frame. The form
    ''' leaves only through Me.Dispose in the Save, Cancel and Close PO handlers.
    ''' </summary>
    Private Sub frmTrn_PODetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
    End Sub

    Private Sub frmTrn_PODetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Centres the import panel in the form once, at load. SetEditMode only toggles its
            ' visibility.
            pnlImport.Location = New Point((Me.Width - pnlImport.Width) / 2, (Me.Height - pnlImport.Height) / 2)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Requires a looked-up supplier and branch, whose names are filled only by a successful
    ''' lookup. The new line's NoSeq is RowCount + 1, the row number dg1_RowPrePaint gives an
    ''' appended row. The item dialog receives mode 1, the supplier, branch and PO date, empty item
    ''' values, and this form as MyParForm.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim intNoSeq As Integer

        Try
            If txtSuppName.Text = "" Then Exit Sub
            If txtBranchName.Text = "" Then Exit Sub

            intNoSeq = dg1.RowCount + 1

            If frmTrn_PODetailItem.SetFormPODetailItem(1, Trim(txtSuppID.Text), Trim(txtBranchID.Text), dtpPODate.Value, intNoSeq, "", 0, "", 0, 0, 0) Then
                frmTrn_PODetailItem.MyParForm = Me
                frmTrn_PODetailItem.ShowDialog()
            End If
            ' After the modal dialog returns, the main window and then this form are brought to
            ' the front so this form ends on top.
            MainForm.BringToFront()
            Me.BringToFront()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Also reached from a grid double-click. The Enabled test stops lines from being edited that
    ''' way in View mode, on a posted PO and while the import panel is open. An empty txtID means
    ''' there is no current line.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim strItemID As String, intNoSeq As Integer, strUOM As String
        Dim dblQty As Double, dblPrice As Double, dblDiscRate1 As Double, dblDiscRate2 As Double

        Try
            If btnEdit.Enabled = False Then Exit Sub
            If txtSuppName.Text = "" Then Exit Sub
            If txtBranchName.Text = "" Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The current line's values go to the item dialog in mode 2. Its NoSeq lets Grid_Edit
            ' find the same line again.
            intNoSeq = dg1(0, dg1.CurrentRow.Index).Value
            strItemID = Trim(dg1(1, dg1.CurrentRow.Index).Value)
            strUOM = Trim(dg1(4, dg1.CurrentRow.Index).Value)
            dblQty = CDbl(dg1(3, dg1.CurrentRow.Index).Value)
            dblPrice = CDbl(dg1(5, dg1.CurrentRow.Index).Value)
            dblDiscRate1 = CDbl(dg1(6, dg1.CurrentRow.Index).Value)
            dblDiscRate2 = CDbl(dg1(7, dg1.CurrentRow.Index).Value)

            With frmTrn_PODetailItem
                If .SetFormPODetailItem(2, Trim(txtSuppID.Text), Trim(txtBranchID.Text), dtpPODate.Value, intNoSeq, strItemID, dblQty, strUOM, dblPrice, dblDiscRate1, dblDiscRate2) Then
                    .MyParForm = Me
                    .ShowDialog()
                End If
            End With
            MainForm.BringToFront()
            Me.BringToFront()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, removes the current line, then refreshes txtID and the supplier and
    ''' date lock and recalculates the totals. dg1_RowPrePaint renumbers the later lines when they
    ''' repaint.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            If dg1.RowCount <= 0 Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1(2, dg1.CurrentRow.Index).Value), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Detail Item") = MsgBoxResult.Yes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                If dg1.RowCount > 0 Then
                End If

                dg1_CurrentCellChanged(dg1, Nothing)
                InsertTotal()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the import panel only once a supplier and branch are set, because each imported item
    ''' is priced from that supplier's price list for that branch and PO date.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            If txtSuppName.Text = "" Then Exit Sub
            If txtBranchName.Text = "" Then Exit Sub
            SetEditMode(True)
            txtFileExcel.Text = ""
            btnBrowseImp.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick the workbook. The chosen path only fills txtFileExcel; the import itself
    ''' happens in btnOKImp_Click.
    ''' </summary>
    Private Sub btnBrowseImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseImp.Click
        Try
            With ofdExcel
                .Filter = "Excel files (*.xls*)|*.xls*|All files (*.*)|*.*"
                .FilterIndex = 1
                .RestoreDirectory = True

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtFileExcel.Text = .FileName
                    btnOKImp.Focus()
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces all grid lines with rows read from the first worksheet. Column A holds the item ID
    ''' and column B the quantity, reading from row 1 and stopping at the first row whose column A
    ''' is blank. Each row is priced from GET_SUPPLIER_PRICELIST2 for the current supplier, PO date
    ''' and branch. A row that fails a check prompts the user: Yes skips it, while No stops reading
    ''' but keeps the lines already added, still closes Excel and recalculates.
    ''' </summary>
    Private Sub btnOKImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKImp.Click
        Dim strITB As String = "Import Excel File"
        Dim lngRow As Long, lngCol As Long
        Dim strItemID As String, dblQty As Double
        Dim dsTmp As DataSet, intRow As Integer
        Dim blnExist As Boolean, blnDuplicate As Boolean

        Dim clsM As clsMaster

        Try
            If Trim(txtFileExcel.Text) = "" Then
                MsgBox("File Location not Found", MsgBoxStyle.Information, strITB)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            If Not File.Exists(Trim(txtFileExcel.Text)) Then
                MsgBox("The File is not Exist" & vbCr & "Please configure again", MsgBoxStyle.Information, strITB)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            ' blnExist first records the replace confirmation. Inside the loop it is reused as the
            ' flag for accepting the current row.
            blnExist = True
            If dg1.RowCount > 0 Then
                ' Declining leaves the grid as it is and the import panel open.
                If MsgBox("Item Grid will be delete all and replace with the new one" & vbCr & "Are you sure to Import Item From Excel?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strITB) = MsgBoxResult.No Then blnExist = False
            End If

            If blnExist Then
                xlApp = Nothing
                xlWBook = Nothing
                xlApp = New Excel.ApplicationClass
                xlWBook = xlApp.Workbooks.Open(Trim(txtFileExcel.Text))
                xlWSht = xlWBook.Sheets(1)
                clsM = New clsMaster
                lngRow = 1
                lngCol = 1
                ' The grid is cleared before reading, so the duplicate check below compares only
                ' against rows imported from this sheet.
                dg1.Rows.Clear()

                While Trim(xlWSht.Cells(lngRow, 1).Value) <> ""
                    strItemID = ""
                    dblQty = 0

                    blnExist = True
                    strItemID = Trim(xlWSht.Cells(lngRow, 1).Value)
                    dsTmp = clsM.GET_SUPPLIER_PRICELIST2(Trim(txtSuppID.Text), strItemID, dtpPODate.Value, Trim(txtBranchID.Text), 1)
                    If dsTmp.Tables(0).Rows.Count <= 0 Then
                        If MsgBox("Row = " & lngRow & ". Item not found" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strITB) = MsgBoxResult.No Then Exit While
                        blnExist = False
                    Else
                        blnDuplicate = False
                        For intRow = 0 To dg1.RowCount - 1
                            If strItemID = Trim(dg1(1, intRow).Value) Then
                                blnDuplicate = True
                                Exit For
                            End If
                        Next

                        If blnDuplicate Then
                            If MsgBox("Row = " & lngRow & ". Item is duplicate" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strITB) = MsgBoxResult.No Then Exit While
                            blnExist = False
                        End If
                    End If

                    If blnExist Then
                        If Not IsNumeric(xlWSht.Cells(lngRow, 2).Value) Then
                            If MsgBox("Row = " & lngRow & ". Qty must be filled with numeric" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strITB) = MsgBoxResult.No Then Exit While
                            blnExist = False
                        Else
                            dblQty = xlWSht.Cells(lngRow, 2).Value
                            If dblQty <= 0 Then
                                If MsgBox("Row = " & lngRow & ". Qty must be higher than 0" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strITB) = MsgBoxResult.No Then Exit While
                                blnExist = False
                            ElseIf dblQty Mod dsTmp.Tables(0).Rows(0)("QtyMultiplyOrder") <> 0 Then
                                If MsgBox("Row = " & lngRow & ". Qty must be multiplier from order qty" & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strITB) = MsgBoxResult.No Then Exit While
                                blnExist = False
                            End If
                        End If
                    End If

                    If blnExist Then
                        With dsTmp.Tables(0)
                            If .Rows.Count > 0 Then
                                Dim dblSubTotal As Double, dblDSICAmount As Double, dblDISCTotal As Double

                                intRow = dg1.RowCount
                                dblSubTotal = 0
                                dblDISCTotal = 0
                                dblDSICAmount = 0

                                dg1.Rows.Add()
                                dg1(1, intRow).Value = Trim(.Rows(0)("ItemId"))
                                dg1(2, intRow).Value = Trim(.Rows(0)("ItemName"))
                                dg1(3, intRow).Value = dblQty
                                dg1(4, intRow).Value = Trim(.Rows(0)("UOMOrder"))
                                dg1(5, intRow).Value = .Rows(0)("Price")
                                dg1(6, intRow).Value = .Rows(0)("Discount")
                                dg1(7, intRow).Value = .Rows(0)("DiscountRate")

                                ' Same cascading discount as InsertDataFromPO, with the second
                                ' rate applied after the first.
                                dblSubTotal = dg1(3, intRow).Value * dg1(5, intRow).Value
                                dblDISCTotal = dblSubTotal
                                If dg1(6, intRow).Value > 0 Then
                                    dblDSICAmount = dblDISCTotal * (dg1(6, intRow).Value / 100)
                                    dblDISCTotal = dblSubTotal - dblDSICAmount
                                End If
                                If dg1(7, intRow).Value > 0 Then
                                    dblDSICAmount = dblDSICAmount + (dblDISCTotal * (dg1(7, intRow).Value / 100))
                                End If
                                dg1(8, intRow).Value = dblDSICAmount
                                dg1(9, intRow).Value = dblSubTotal - dblDSICAmount

                                dg1(12, intRow).Value = .Rows(0)("Factor")
                                ' Base quantity is the order quantity times the price-list factor,
                                ' for example 36 × 6 = 216. Factor is written first because this
                                ' line reads it back from the grid.
                                dg1(10, intRow).Value = dblQty * dg1(12, intRow).Value
                                dg1(11, intRow).Value = Trim(.Rows(0)("BaseUOM"))
                            End If
                        End With
                    End If

                    lngRow = lngRow + 1
                End While

                clsM = Nothing
                dsTmp = Nothing
                xlWSht = Nothing
                ' The workbook is closed and Excel quit on both this path and the error path.
                xlWBook.Close()
                xlApp.UserControl = True
                xlApp.Quit()

                ' Totals are recomputed and the panel closed only after the read finishes or is
                ' stopped. After an exception the panel stays open.
                InsertTotal()
                SetEditMode(False)
            End If

        Catch ex As Exception
            clsM = Nothing
            dsTmp = Nothing
            xlWSht = Nothing
            If xlWBook IsNot Nothing Then xlWBook.Close()
            If xlApp IsNot Nothing Then
                xlApp.UserControl = True
                xlApp.Quit()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the import panel without touching the grid. Escape also triggers it while importing,
    ''' because SetEditMode makes this the CancelButton.
    ''' </summary>
    Private Sub btnCancelImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelImp.Click
        Try
            SetEditMode(False)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the supplier search. After a pick, focus moves on to the branch.
    ''' </summary>
    Private Sub txtSuppID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuppID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseSupplier()
                If Trim(txtSuppName.Text) <> "" Then txtBranchID.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter with an ID looks it up and moves to the branch on a True result, which includes an ID
    ''' with no matching supplier that leaves the name blank. Enter on an empty box opens the search
    ''' instead.
    ''' </summary>
    Private Sub txtSuppID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuppID.KeyPress

        Try
            If Asc(e.KeyChar) = 13 Then
                Dim blnFound As Boolean
                If Trim(txtSuppID.Text) <> "" Then
                    blnFound = GetSupplierInfo()
                    If blnFound Then txtBranchID.Focus()
                Else
                    BrowseSupplier()
                    If Trim(txtSuppName.Text) <> "" Then txtBranchID.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The ID is looked up again whenever the box loses focus, so the name and tax rate follow the
    ''' typed ID. InsertTotal is not called, so the tax amount label changes only at the next
    ''' recalculation.
    ''' </summary>
    Private Sub txtSuppID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuppID.LostFocus
        Try
            GetSupplierInfo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the branch search. After a pick, focus moves to the Add button.
    ''' </summary>
    Private Sub txtBranchID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranchID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseBranch()
                If Trim(txtBranchName.Text) <> "" Then btnAdd.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter with a branch ID looks it up and moves to Add on a True result. Enter on an empty box
    ''' opens the search.
    ''' </summary>
    Private Sub txtBranchID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBranchID.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                Dim blnFound As Boolean
                If Trim(txtBranchID.Text) <> "" Then
                    blnFound = GetBranchInfo()

                    If blnFound Then btnAdd.Focus()

                Else
                    BrowseBranch()
                    If Trim(txtBranchName.Text) <> "" Then btnAdd.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the branch lookup on leaving the box, so the name and delivery address follow the
    ''' typed ID.
    ''' </summary>
    Private Sub txtBranchID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBranchID.LostFocus
        Try
            GetBranchInfo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking any cell routes to the Edit button handler and all of its checks.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current line's item ID into txtID, which btnEdit_Click and btnDel_Click use as
    ''' the test that a line is selected. On Error Resume Next covers an empty grid, where
    ''' CurrentRow is Nothing; txtID then stays empty from the first assignment. While a line is
    ''' selected, supplier ID and PO date are locked, because the lines were entered against them.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next

        txtID.Text = ""
        txtID.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)

        'FIELD
        txtSuppID.Enabled = True
        dtpPODate.Enabled = True
        If Trim(txtID.Text) <> "" Then
            txtSuppID.Enabled = False
            dtpPODate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Validates, then saves. On success the form disposes itself and the PO list is refreshed
    ''' through frmTrn_PO.InsertGrid. On failure the form stays open for another try.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                ' In Edit mode on a posted PO, a user who cannot change Posted and has not ticked
                ' Closed just leaves without writing anything.
                If m_FormMode = FormModeEnum.Enum_Edit And chkPosted.Checked And chkPosted.Enabled = False And chkClosed.Checked = False Then
                    Me.Dispose()
                    Exit Sub
                End If

                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Me.Dispose()

                    frmTrn_PO.InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' View mode exits without asking. Other modes confirm first, because unsaved edits are
    ''' discarded.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
                Exit Sub
            End If

            If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit Transaction") = MsgBoxResult.Yes Then
                Me.Dispose()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus along the header: PO date, expiry date, delivery date, supplier, branch,
    ''' then Add.
    ''' </summary>
    Private Sub dtpPODate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpPODate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then dtpExpDate.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpExpDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpExpDate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then dtpDeliveryDate.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDeliveryDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDeliveryDate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then txtSuppID.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves to the flat discount. Other keys go to pc_InputNumeric, and a True result
    ''' swallows the key through e.Handled.
    ''' </summary>
    Private Sub txtDiscRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txtDiscAmount.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' On leaving, a non-numeric rate becomes 0, because val keeps its initial 0. The text is
    ''' reformatted with at most two decimals, so '7.50' shows as '7.5', and the totals are then
    ''' recomputed.
    ''' </summary>
    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        Dim val As Double

        Try
            If IsNumeric(txtDiscRate.Text) Then val = CDbl(txtDiscRate.Text)

            txtDiscRate.Text = Format(val, "0.##")
            InsertTotal()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves to Save. Other keys are filtered by pc_InputNumeric with False as its second
    ''' argument, unlike the rate box.
    ''' </summary>
    Private Sub txtDiscAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAmount.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same normalisation as the rate box, but with thousands grouping: under a comma-grouping
    ''' culture 1500 becomes '1,500'. InsertTotal and SaveData parse it back with CDbl.
    ''' </summary>
    Private Sub txtDiscAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAmount.LostFocus
        Dim val As Double

        Try
            If IsNumeric(txtDiscAmount.Text) Then val = CDbl(txtDiscAmount.Text)

            txtDiscAmount.Text = Format(val, "#,##0.##")
            InsertTotal()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the path box moves focus to the Browse button.
    ''' </summary>
    Private Sub txtFileExcel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFileExcel.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then btnBrowseImp.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shown only in View mode for an active PO. After confirmation it marks m_strPONo closed with
    ''' the current user and server time, then disposes the form. If an exception occurs, a message
    ''' is shown and the form stays open.
    ''' </summary>
    Private Sub btnClosePO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosePO.Click
        Dim clsTrn As New clsTransaction

        If MsgBox("Close this purchase order?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Close Purchase Order") = MsgBoxResult.Yes Then
            Try
                clsTrn.UPDATE_PO_CLOSE(G_strUserID, pc_GetServerDateTime(), m_strPONo)
                Me.Dispose()

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            End Try
        End If
    End Sub
End Class
