' Loads a saved sales invoice into the form and runs the branch, customer and delivery-order
' lookups used while editing one. InsertData reads the invoice header, its delivery orders with
' their items, and its sales returns with their items through clsTransaction. It fills the header
' controls and the dg1 and dg3 grids, appends item rows to dsDataItemDO and dsDataItemSRet, and
' then calls the grid handlers and InsertTotal. Branch comes first: GetBranchInfo resolves the
' branch name and then re-resolves the customer against it, and BrowseCustomer and BrowseDO refuse
' to open until the names they depend on are filled. Every method here shows exceptions in a
' message box instead of raising them.
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports System.Data.OleDb

Partial Public Class frmTrn_SalesInvDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when m_strSInvNo is empty. Grid rows are written at index i counting from 0
    ''' right after Rows.Add(), so the values land in the added rows only when dg1 and dg3 start
    ''' empty.
    ''' </summary>
    Private Sub InsertData()
        Dim dsData As DataSet
        Dim i As Integer, rowIndex As Integer
        Dim objArt As New clsTransaction

        Try
            If m_strSInvNo = "" Then Exit Sub

            '++ Header
            dsData = objArt.GET_SINV1("", "", m_strSInvNo, "", "", "", "", "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Only a StsPosted value of 1 ticks the box; any other value leaves it
                    ' unticked.
                    chkPosted.Checked = IIf(.Rows(0).Item("StsPosted") = 1, True, False)

                    txtSInvNo.Text = Trim(.Rows(0).Item("SInvNo"))
                    dtpSInvDate.Value = .Rows(0).Item("SInvDate")
                    dtpDueDate.Value = .Rows(0).Item("DueDate")
                    txtCustID.Text = Trim(.Rows(0).Item("CustomerID"))
                    txtCustName.Text = Trim(.Rows(0).Item("CustomerName"))
                    txtBranchID.Text = Trim(.Rows(0).Item("BranchID"))
                    txtBranchName.Text = Trim(.Rows(0).Item("BranchName"))

                    ' TaxRate and TaxAmount go through pc_FixNull with a default of 0 before
                    ' formatting. DeliveryFee does not, and its "#,##0" format drops the decimals,
                    ' so 12500.6 shows as "12,501".
                    txtTaxRate.Text = Format(pc_FixNull(.Rows(0).Item("TaxRate"), 0), "0.00")
                    txtTaxAmount.Text = Format(pc_FixNull(.Rows(0).Item("TaxAmount"), 0), "#,##0.00")
                    txtRemark.Text = Trim(.Rows(0).Item("Remark"))
                    txtDeliveryFee.Text = Format(.Rows(0).Item("DeliveryFee"), "#,##0")

                    ' The label is set only when the user column is non-blank; otherwise it keeps
                    ' whatever text it already had.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & _
                                        ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & _
                                         ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            '++ Delivery Order
            dsData = objArt.GET_SINV_DO(m_strSInvNo, "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Columns 1 to 13 of dg1 are filled from each delivery order row, and column 0
                    ' is not set here.
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, i).Value = Trim(.Rows(i).Item("DONo"))
                        dg1.Item(2, i).Value = Format(.Rows(i).Item("DODate"), "dd-MMM-yyyy")
                        dg1.Item(3, i).Value = Trim(.Rows(i).Item("RefNo"))
                        dg1.Item(4, i).Value = Trim(.Rows(i).Item("DeliveryBy"))
                        dg1.Item(5, i).Value = Trim(.Rows(i).Item("VehicleNo"))
                        dg1.Item(6, i).Value = Trim(.Rows(i).Item("Remark"))
                        ' "#,##0.##" keeps at most two decimals and drops trailing zeros, so
                        ' 1234.5 shows as "1,234.5".
                        dg1.Item(7, i).Value = Format(.Rows(i).Item("TotalTransaction"), "#,##0.##")
                        dg1.Item(8, i).Value = Format(.Rows(i).Item("DiscRate"), "0.##")
                        dg1.Item(9, i).Value = Format(.Rows(i).Item("DiscAmount"), "#,##0.##")
                        dg1.Item(10, i).Value = Format(.Rows(i).Item("DiscAmount1"), "#,##0.##")
                        dg1.Item(11, i).Value = Format(.Rows(i).Item("TaxRate"), "0.##")
                        dg1.Item(12, i).Value = Format(.Rows(i).Item("TaxAmount"), "#,##0.##")
                        dg1.Item(13, i).Value = Format(.Rows(i).Item("FinalTotal"), "#,##0.##")
                    Next
                End If
            End With

            dsData = objArt.GET_SINV_DODET(m_strSInvNo, "", "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' rowIndex starts at the table's current row count, so these items are
                    ' appended after any rows already present. Each Rows.Add() creates an empty
                    ' row that is then filled through that index.
                    rowIndex = dsDataItemDO.Tables(0).Rows.Count
                    For i = 0 To .Rows.Count - 1
                        dsDataItemDO.Tables(0).Rows.Add()

                        dsDataItemDO.Tables(0).Rows(rowIndex)("DONo") = Trim(.Rows(i).Item("DONo"))
                        dsDataItemDO.Tables(0).Rows(rowIndex)("ItemID") = Trim(.Rows(i).Item("ItemID"))
                        dsDataItemDO.Tables(0).Rows(rowIndex)("ItemName") = Trim(.Rows(i).Item("ItemName"))
                        ' Item values are stored as formatted strings, and Qty is rounded to a
                        ' whole number by its "#,##0" format.
                        dsDataItemDO.Tables(0).Rows(rowIndex)("Qty") = Format(.Rows(i).Item("Qty"), "#,##0")
                        dsDataItemDO.Tables(0).Rows(rowIndex)("UOM") = Trim(.Rows(i).Item("UOM"))
                        dsDataItemDO.Tables(0).Rows(rowIndex)("Price") = Format(.Rows(i).Item("Price"), "#,##0.##")
                        dsDataItemDO.Tables(0).Rows(rowIndex)("DiscRate1") = Format(.Rows(i).Item("DiscRate1"), "0.##")
                        dsDataItemDO.Tables(0).Rows(rowIndex)("DiscRate2") = Format(.Rows(i).Item("DiscRate2"), "0.##")
                        dsDataItemDO.Tables(0).Rows(rowIndex)("DiscAmount") = Format(.Rows(i).Item("DiscAmount"), "#,##0.##")
                        ' The source column "Total" is stored under "TotalAmount" in the item
                        ' table.
                        dsDataItemDO.Tables(0).Rows(rowIndex)("TotalAmount") = Format(.Rows(i).Item("Total"), "#,##0.##")

                        rowIndex = rowIndex + 1
                    Next
                End If
            End With

            '++ Sales Return
            dsData = objArt.GET_SINV_SRET(m_strSInvNo, "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' The sales return grid dg3 is filled in columns 1 to 12 with the same from-0
                    ' indexing as dg1.
                    For i = 0 To .Rows.Count - 1
                        dg3.Rows.Add()
                        dg3.Item(1, i).Value = Trim(.Rows(i).Item("SRetNo"))
                        dg3.Item(2, i).Value = Format(.Rows(i).Item("SRetDate"), "dd-MMM-yyyy")
                        dg3.Item(3, i).Value = Trim(.Rows(i).Item("DONo"))
                        dg3.Item(4, i).Value = Format(.Rows(i).Item("DODate"), "dd-MMM-yyyy")
                        dg3.Item(5, i).Value = Trim(.Rows(i).Item("Remark"))
                        dg3.Item(6, i).Value = Format(.Rows(i).Item("Amount"), "#,##0.##")
                        dg3.Item(7, i).Value = Format(.Rows(i).Item("DiscRate"), "0.##")
                        dg3.Item(8, i).Value = Format(.Rows(i).Item("DiscAmount"), "#,##0.##")
                        dg3.Item(9, i).Value = Format(.Rows(i).Item("DiscAmount1"), "#,##0.##")
                        dg3.Item(10, i).Value = Format(.Rows(i).Item("TaxRate"), "0.##")
                        dg3.Item(11, i).Value = Format(.Rows(i).Item("TaxAmount"), "#,##0.##")
                        dg3.Item(12, i).Value = Format(.Rows(i).Item("FinalTotal"), "#,##0.##")
                    Next
                End If
            End With

            dsData = objArt.GET_SINV_SRETDET(m_strSInvNo, "", "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Return items are appended after the existing rows in the same way as the
                    ' delivery order items, keyed by SRetNo.
                    rowIndex = dsDataItemSRet.Tables(0).Rows.Count
                    For i = 0 To .Rows.Count - 1
                        dsDataItemSRet.Tables(0).Rows.Add()

                        dsDataItemSRet.Tables(0).Rows(rowIndex)("SRetNo") = Trim(.Rows(i).Item("SRetNo"))
                        dsDataItemSRet.Tables(0).Rows(rowIndex)("ItemID") = Trim(.Rows(i).Item("ItemID"))
                        dsDataItemSRet.Tables(0).Rows(rowIndex)("ItemName") = Trim(.Rows(i).Item("ItemName"))
                        dsDataItemSRet.Tables(0).Rows(rowIndex)("Qty") = Format(.Rows(i).Item("Qty"), "#,##0")
                        dsDataItemSRet.Tables(0).Rows(rowIndex)("UOM") = Trim(.Rows(i).Item("UOM"))
                        dsDataItemSRet.Tables(0).Rows(rowIndex)("Price") = Format(.Rows(i).Item("Price"), "#,##0.##")
                        dsDataItemSRet.Tables(0).Rows(rowIndex)("DiscRate") = Format(.Rows(i).Item("DiscRate"), "0.##")
                        dsDataItemSRet.Tables(0).Rows(rowIndex)("DiscAmount") = Format(.Rows(i).Item("DiscAmount"), "#,##0.##")
                        dsDataItemSRet.Tables(0).Rows(rowIndex)("TotalAmount") = Format(.Rows(i).Item("Total"), "#,##0.##")

                        rowIndex = rowIndex + 1
                    Next
                End If
            End With

            ' The handlers are called directly, with Nothing as the event arguments, only after
            ' both grids and both item tables are filled. InsertTotal runs last, so it sees the
            ' complete loaded invoice.
            dg1_CurrentCellChanged(dg1, Nothing)
            dg3_CurrentCellChanged(dg3, Nothing)
            Call InsertTotal(0, 0, 0)

            ' The references are cleared on both the success path and the error path.
            objArt = Nothing : dsData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objArt = Nothing : dsData = Nothing
        End Try
    End Sub

    Private Sub BrowseCustomer()
        Try
            Dim objSrc As frmSearch_Customer

            ' Or evaluates both tests, and a blank id or a blank name each block the search.
            If Trim(txtBranchID.Text) = "" Or Trim(txtBranchName.Text) = "" Then
                MsgBox("Branch must be filled", MsgBoxStyle.Information)
                txtBranchID.Focus()
                Exit Sub
            End If

            ' Trim turns RowCount into a string that is compared numerically with 0. Any delivery
            ' order row or sales return row locks the customer.
            If Trim(dg1.RowCount) > 0 Then
                MsgBox("Cannot change Customer, Delivery Order has been added", MsgBoxStyle.Information, "Insert DO")
                Exit Sub
            End If
            If Trim(dg3.RowCount) > 0 Then
                MsgBox("Cannot change Customer, Sales Return has been added", MsgBoxStyle.Information, "Insert DO")
                Exit Sub
            End If

            ' objSrc refers to the default instance of the search form, so setting it to Nothing
            ' later only drops this local reference.
            objSrc = frmSearch_Customer
            With objSrc
                ' The dialog opens only when SetFormSearchCustomer returns True. An empty p_strID
                ' after closing leaves the current customer unchanged.
                If .SetFormSearchCustomer(Trim(txtBranchID.Text)) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtCustID.Text = .p_strID
                        GetCustomerInfo()
                    End If
                End If
            End With
            objSrc = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The name is cleared before anything else, so a blank txtCustName is how BrowseDO detects an
    ''' unresolved customer. With no As clause, the Boolean result is returned as Object.
    ''' </summary>
    Private Function GetCustomerInfo()
        Dim dsData As DataSet
        Dim objAut As New clsMaster

        txtCustName.Text = ""

        If Trim(txtBranchID.Text) = "" Then
            Return False
        End If

        If Trim(txtCustID.Text) = "" Then
            Return False
        End If

        Try
            dsData = objAut.GET_CUSTOMER_BRANCH(Trim(txtCustID.Text), Trim(txtBranchID.Text), 1)
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' On a match, the id box is rewritten with the stored, trimmed id.
                    txtCustID.Text = Trim(.Rows(0).Item("CustomerId"))
                    txtCustName.Text = Trim(.Rows(0).Item("CustomerName"))
                End If
            End With

            ' This also returns True when no customer row matched, with the name left blank. False
            ' means blank input or an exception, and the exception message is shown to the user.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Selecting a branch also re-runs the customer lookup through GetBranchInfo.
    ''' </summary>
    Private Sub BrowseBranch()
        Try
            Dim objSrc As frmSearch_Branch

            objSrc = frmSearch_Branch
            With objSrc
                If .SetFormSearchBranch("", "", False, False) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtBranchID.Text = .p_strID
                        GetBranchInfo()
                    End If
                End If
            End With
            objSrc = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Works like GetCustomerInfo: the name is cleared first, filled on a match, and the result is
    ''' True unless the id is blank or the lookup throws.
    ''' </summary>
    Private Function GetBranchInfo()
        Dim dsData As DataSet
        Dim objAut As New clsMaster

        txtBranchName.Text = ""

        If Trim(txtBranchID.Text) = "" Then
            Return False
        End If

        Try
            dsData = objAut.GET_BRANCH1(Trim(txtBranchID.Text), 1, "", "", "", "", "", "", False)
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' A matched branch replaces the typed id with the stored, trimmed one.
                    txtBranchID.Text = Trim(.Rows(0).Item("BranchId"))
                    txtBranchName.Text = Trim(.Rows(0).Item("BranchName"))
                End If
            End With

            ' The customer is looked up again for the new branch. If that lookup returns no row,
            ' txtCustName stays blank, and BrowseDO will refuse to open.
            If Trim(txtBranchID.Text) <> "" Then
                Call GetCustomerInfo()
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The checks test the resolved names, not the ids, so an id that was typed but never resolved
    ''' still blocks the search.
    ''' </summary>
    Private Sub BrowseDO()
        Try
            Dim objSrc As frmSearch_DO

            If Trim(txtCustName.Text) = "" Then
                MsgBox("Customer must be filled", MsgBoxStyle.Information, "Insert DO")
                txtCustID.Focus()
                Exit Sub
            End If
            If Trim(txtBranchName.Text) = "" Then
                MsgBox("Branch must be filled", MsgBoxStyle.Information, "Insert DO")
                txtBranchID.Focus()
                Exit Sub
            End If

            objSrc = frmSearch_DO
            With objSrc
                ' The delivery order search is filtered by the current customer and branch. The
                ' chosen number is only written to txtDONo, and dg1 is not changed here.
                If .SetFormSearchDO(Trim(txtCustID.Text), Trim(txtBranchID.Text), "", 0) Then
                    .ShowDialog()
                    If .p_strID <> "" Then txtDONo.Text = .p_strID
                End If
            End With
            objSrc = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
