''' <summary>
''' Shows purchase invoices as a master-detail browser. InsertGrid fills dg1 with the invoices in
''' the dtpDate1–dtpDate2 range that match txtSearch. Moving the current row in dg1 copies its
''' invoice number into txtID, which loads that invoice's goods receipts into dg2 and purchase
''' returns into dg4. Moving in dg2 or dg4 copies the receipt or return number into txtIDdg2 or
''' txtIDdg4, which loads its item lines into dg3 or dg5, so each loader depends on its text box
''' being set first. Data comes from clsTransaction and reports from clsReport. Add, edit, delete
''' and print each pass a pc_IsUserValid check first, and the posted flag of the current invoice
''' decides between Edit and View and whether Delete is enabled.
''' </summary>
Public Class frmTrn_PurchInv

    Private Sub frmTrn_PurchInv_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmTrn_PurchInv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtSearch.Text = ""

            ' Builds the first day of the server's current month as text, such as "01-March-"
            ' followed by the year, and relies on implicit string-to-date conversion under the
            ' current culture to turn it into a date.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime)) & "-" & Year(pc_GetServerDateTime)
            ' Finds the last day of that month by adding one month and then subtracting one day,
            ' so 1 March becomes 1 April and then 31 March. The same steps give 28 or 29 February.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dg1 from GET_PINV1, passing the two dates and the trimmed search text and leaving
    ''' every other filter empty. Column 0 is left blank here because dg1_RowPrePaint fills in the
    ''' row numbers.
    ''' </summary>
    Sub InsertGrid()
        Dim CNT As New clsTransaction
        Dim DT As DataTable
        Dim DS As DataSet
        Try
            Cursor = Cursors.WaitCursor

            dg1.Rows.Clear()

            DS = CNT.GET_PINV1(dtpDate1.Value, dtpDate2.Value, "", "", "", Trim(txtSearch.Text), "", "")
            DT = DS.Tables(0)

            If DT.Rows.Count > 0 Then
                For I As Integer = 0 To DT.Rows.Count - 1
                    dg1.Rows.Add()
                    ' Stores the posted flag as a Boolean, with null treated as 0 and therefore
                    ' False. dg1_CurrentCellChanged reads column 1 to choose between Edit and
                    ' View.
                    dg1(1, I).Value = IIf(pc_FixNull(DT.Rows(I)("StsPosted"), 0) = 1, True, False)
                    ' Column 2 holds the invoice number. It is copied into txtID, which drives the
                    ' detail grids, edit, delete and print.
                    dg1(2, I).Value = Trim(DT.Rows(I)("PInvNo") & "")
                    dg1(3, I).Value = Format(DT.Rows(I)("PInvDate"), "dd-MMM-yyyy")
                    ' Appending "" turns a DBNull into an empty string before Trim, so a missing
                    ' name shows as "ID- " with no error.
                    dg1(4, I).Value = Trim(DT.Rows(I)("SupplierID") & "") & "- " & Trim(DT.Rows(I)("SupplierName") & "")
                    dg1(5, I).Value = Trim(DT.Rows(I)("BranchID") & "") & "- " & Trim(DT.Rows(I)("BranchName") & "")
                    dg1(6, I).Value = Trim(DT.Rows(I)("NoInvSupplier1") & "")
                    dg1(7, I).Value = Trim(DT.Rows(I)("NoInvTax") & "")
                    ' Amounts are stored as display strings with thousands separators and no
                    ' decimals, so 1234.5 appears as "1,235". Code that reads these cells back
                    ' gets text, not numbers.
                    dg1(8, I).Value = Format(DT.Rows(I)("TotalTransactionGR"), "#,##0")
                    dg1(9, I).Value = Format(DT.Rows(I)("TotalTransactionPRet"), "#,##0")
                    dg1(10, I).Value = Format(DT.Rows(I)("MailerCharge"), "#,##0")
                    dg1(11, I).Value = Format(DT.Rows(I)("BankCharge"), "#,##0")
                    dg1(12, I).Value = Format(DT.Rows(I)("FinalAmountPInv"), "#,##0")
                    dg1(13, I).Value = Format(DT.Rows(I)("FinalAmountDN"), "#,##0")
                    dg1(14, I).Value = Format(DT.Rows(I)("FinalAmount"), "#,##0")
                    dg1(15, I).Value = Trim(DT.Rows(I)("Remark") & "")
                    ' An audit cell is filled only when its user name is non-empty, as "user,
                    ' dd-MMM-yyyy HH:mm". Otherwise the cell stays blank.
                    If Trim(pc_FixNull(DT.Rows(I)("EntryUser"), "")) <> "" Then dg1(16, I).Value = Trim(DT.Rows(I)("EntryUser")) & ", " & Format(DT.Rows(I)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(DT.Rows(I)("UpdateUser"), "")) <> "" Then dg1(17, I).Value = Trim(DT.Rows(I)("UpdateUser")) & ", " & Format(DT.Rows(I)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(DT.Rows(I)("PostedUser"), "")) <> "" Then dg1(18, I).Value = Trim(DT.Rows(I)("PostedUser")) & ", " & Format(DT.Rows(I)("PostedDate"), "dd-MMM-yyyy HH:mm")
                Next
            End If

            DT = Nothing
            ' Calls the handler by hand so the detail grids follow the new first row. If nothing
            ' was found, the handler leaves txtID empty and InsertGridDetail just clears dg2 and
            ' dg4.
            dg1_CurrentCellChanged(dg1, Nothing)

            CNT = Nothing
            DS = Nothing

            Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            CNT = Nothing
            DS = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Loads the receipts and returns of the invoice in txtID. Both grids are cleared before the
    ''' empty-ID check, so an empty ID leaves them empty.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim CNT As New clsTransaction
        Dim DS As DataSet
        Dim DT As DataTable
        Dim ID As String
        Try
            ID = Trim(txtID.Text)

            dg2.Rows.Clear()
            dg4.Rows.Clear()

            If ID = "" Then Exit Sub

            'Goods Receive
            DS = CNT.GET_PINV_GR(ID, "")
            ' Only the first table of the returned set is read.
            DT = DS.Tables(0)

            If DT.Rows.Count > 0 Then
                For I As Integer = 0 To DT.Rows.Count - 1
                    dg2.Rows.Add()
                    ' Column 1 holds the receipt number, which dg2_CurrentCellChanged copies into
                    ' txtIDdg2.
                    dg2(1, I).Value = Trim(DT.Rows(I)("GRNo") & "")
                    dg2(2, I).Value = Format(DT.Rows(I)("GRDate"), "dd-MMM-yyyy")
                    dg2(3, I).Value = Trim(DT.Rows(I)("BranchID") & "") & "- " & Trim(DT.Rows(I)("BranchName") & "")
                    dg2(4, I).Value = Trim(DT.Rows(I)("RefNo") & "")
                    dg2(5, I).Value = Trim(DT.Rows(I)("DeliveryBy") & "")
                    dg2(6, I).Value = Trim(DT.Rows(I)("VehicleNo") & "")
                    dg2(7, I).Value = Trim(DT.Rows(I)("ReceiveBy") & "")
                    dg2(8, I).Value = Trim(DT.Rows(I)("Remark") & "")
                    dg2(9, I).Value = Format(DT.Rows(I)("TotalTransaction"), "#,##0")
                    ' With the "0.##" format, 10 shows as "10", 12.5 as "12.5" and 0.125 as
                    ' "0.13".
                    dg2(10, I).Value = Format(DT.Rows(I)("DiscRate"), "0.##")
                    dg2(11, I).Value = Format(DT.Rows(I)("DiscAmount"), "#,##0")
                    dg2(12, I).Value = Format(DT.Rows(I)("DiscAmount1"), "#,##0")
                    dg2(13, I).Value = Format(DT.Rows(I)("TaxRate"), "0.##")
                    dg2(14, I).Value = Format(DT.Rows(I)("TaxAmount"), "#,##0")
                    dg2(15, I).Value = Format(DT.Rows(I)("FinalTotal"), "#,##0")
                Next
            End If
            DT = Nothing

            'Purchase Return
            DS = CNT.GET_PINV_PRET(ID, "")
            DT = DS.Tables(0)

            If DT.Rows.Count > 0 Then
                For I As Integer = 0 To DT.Rows.Count - 1
                    dg4.Rows.Add()
                    ' Column 1 holds the return number, which dg4_CurrentCellChanged copies into
                    ' txtIDdg4.
                    dg4(1, I).Value = Trim(DT.Rows(I)("PRetNo") & "")
                    dg4(2, I).Value = Format(DT.Rows(I)("PRetDate"), "dd-MMM-yyyy")
                    dg4(3, I).Value = Trim(DT.Rows(I)("BranchID") & "") & "- " & Trim(DT.Rows(I)("BranchName") & "")

                    ' A return may have no goods receipt. Null receipt numbers and dates are
                    ' checked explicitly and shown as blank cells.
                    If IsDBNull(DT.Rows(I)("GRNo")) Then
                        dg4(4, I).Value = ""
                    Else
                        dg4(4, I).Value = Trim(DT.Rows(I)("GRNo") & "")
                    End If

                    If IsDBNull(DT.Rows(I)("GRDate")) Then
                        dg4(5, I).Value = ""
                    Else
                        dg4(5, I).Value = Format(DT.Rows(I)("GRDate"), "dd-MMM-yyyy")
                    End If

                    dg4(6, I).Value = Trim(DT.Rows(I)("Remark") & "")
                    dg4(7, I).Value = Format(DT.Rows(I)("Amount"), "#,##0")
                    dg4(8, I).Value = Format(DT.Rows(I)("DiscRate"), "0.##")
                    dg4(9, I).Value = Format(DT.Rows(I)("DiscAmount"), "#,##0")
                    dg4(10, I).Value = Format(DT.Rows(I)("DiscAmount1"), "#,##0")
                    dg4(11, I).Value = Format(DT.Rows(I)("TaxRate"), "0.##")
                    dg4(12, I).Value = Format(DT.Rows(I)("TaxAmount"), "#,##0")
                    dg4(13, I).Value = Format(DT.Rows(I)("FinalTotal"), "#,##0")

                Next
            End If
            DT = Nothing
            ' Refreshes dg3 and dg5 for the new first receipt and return. When dg2 or dg4 is
            ' empty, the handler leaves its ID text empty, so the item grid is only cleared.
            dg2_CurrentCellChanged(dg2, Nothing)
            dg4_CurrentCellChanged(dg4, Nothing)

            CNT = Nothing
            DS = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            CNT = Nothing
            DS = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads the item lines of the receipt in txtIDdg2 for the invoice in txtID. Only the receipt
    ''' number is checked for empty.
    ''' </summary>
    Private Sub InsertGridGRDetail()
        Dim CNT As New clsTransaction
        Dim DS As DataSet
        Dim DT As DataTable
        Dim ID, IDGR As String
        Try
            ID = Trim(txtID.Text)
            IDGR = Trim(txtIDdg2.Text)

            dg3.Rows.Clear()

            If IDGR = "" Then Exit Sub

            DS = CNT.GET_PINV_GRDET(ID, IDGR, "")
            DT = DS.Tables(0)

            If DT.Rows.Count > 0 Then
                For I As Integer = 0 To DT.Rows.Count - 1
                    dg3.Rows.Add()
                    dg3(1, I).Value = Trim(DT.Rows(I)("ItemID"))
                    dg3(2, I).Value = Trim(DT.Rows(I)("ItemName"))
                    ' Quantities show as whole numbers with separators, so 2.5 displays as "3".
                    dg3(3, I).Value = Format(DT.Rows(I)("Qty"), "#,##0")
                    dg3(4, I).Value = Trim(DT.Rows(I)("UOM"))
                    dg3(5, I).Value = Format(DT.Rows(I)("Price"), "#,##0")
                    ' Each receipt line has two discount rates plus a separate discount amount.
                    dg3(6, I).Value = Format(DT.Rows(I)("DiscRate1"), "0.##")
                    dg3(7, I).Value = Format(DT.Rows(I)("DiscRate2"), "0.##")
                    dg3(8, I).Value = Format(DT.Rows(I)("DiscAmount"), "#,##0")
                    dg3(9, I).Value = Format(DT.Rows(I)("Total"), "#,##0")
                Next
            End If
            DT = Nothing

            CNT = Nothing
            DS = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            CNT = Nothing
            DS = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads the item lines of the return in txtIDdg4 for the invoice in txtID. Unlike receipt
    ''' lines, return lines carry a single discount rate.
    ''' </summary>
    Private Sub InsertGridPRetDetail()
        Dim CNT As New clsTransaction
        Dim DS As DataSet
        Dim DT As DataTable
        Dim ID, IDPRet As String
        Try
            ID = Trim(txtID.Text)
            IDPRet = Trim(txtIDdg4.Text)

            dg5.Rows.Clear()

            If IDPRet = "" Then Exit Sub

            DS = CNT.GET_PINV_PRETDET(ID, IDPRet, "")
            DT = DS.Tables(0)

            If DT.Rows.Count > 0 Then
                For I As Integer = 0 To DT.Rows.Count - 1
                    dg5.Rows.Add()
                    dg5(1, I).Value = Trim(DT.Rows(I)("ItemID"))
                    dg5(2, I).Value = Trim(DT.Rows(I)("ItemName"))
                    dg5(3, I).Value = Format(DT.Rows(I)("Qty"), "#,##0")
                    dg5(4, I).Value = Trim(DT.Rows(I)("UOM"))
                    dg5(5, I).Value = Format(DT.Rows(I)("Price"), "#,##0")
                    dg5(6, I).Value = Format(DT.Rows(I)("DiscRate"), "0.##")
                    dg5(7, I).Value = Format(DT.Rows(I)("DiscAmount"), "#,##0")
                    dg5(8, I).Value = Format(DT.Rows(I)("Total"), "#,##0")
                Next
            End If
            DT = Nothing

            CNT = Nothing
            DS = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            CNT = Nothing
            DS = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Prints the invoice in txtID. The header and detail sets are fetched separately, the header
    ''' goes to rpt_PInv and the detail goes to its subreport. Only the header is checked for rows,
    ''' so an invoice with no lines still prints.
    ''' </summary>
    Private Sub Print_PINV()
        Dim REP As New clsReport
        Dim DS, DSDet As DataSet

        Try
            Dim ID As String = Trim(txtID.Text)

            DS = REP.GET_REP_PINV(ID)
            DSDet = REP.GET_REP_PINVDET(ID)

            If DS.Tables(0).Rows.Count > 0 Then
                Dim AppForm As frmRpt_View
                Dim RPT As New rpt_PInv

                RPT.SetDataSource(DS.Tables(0))
                ' The detail is bound through Subreports(0), so the detail subreport must stay
                ' first in the report's subreport collection.
                RPT.OpenSubreport("rpt_PInvDet")
                RPT.Subreports(0).SetDataSource(DSDet.Tables(0))

                ' These names must match the report's parameter fields, or SetParameterValue fails
                ' and the error reaches the Catch below.
                RPT.SetParameterValue("CompanyName", G_strCompanyName)
                RPT.SetParameterValue("UserPrint", G_strUserID)

                AppForm = New frmRpt_View
                AppForm.crvReport.ReportSource = RPT
                AppForm.crvReport.Refresh()
                ' Show is non-modal, so several viewer windows can be open at once.
                AppForm.Show()
                RPT = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            REP = Nothing
            DS = Nothing
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim AppForm As New frmTrn_PurchInvDetail

        Try
            ' Requires insert rights, and the detail form opens only if SetFormDetail returns
            ' True. The list here is not refreshed after adding.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub

            If AppForm.SetFormDetail(FormModeEnum.Enum_Add, "", "") Then AppForm.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim AppForm As New frmTrn_PurchInvDetail

        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub

            ' The mode comes from the button caption, which dg1_CurrentCellChanged sets to "&View"
            ' for posted invoices. Only a caption whose first five characters are "&EDIT", in any
            ' case, opens in edit mode. Update rights are needed even to view.
            If AppForm.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) Then
                AppForm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim CNT As clsTransaction
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' Deletes only after a Yes on this confirmation.
            If MsgBox("Are you sure to Delete This Purchase Invoice : " & Trim(txtID.Text) & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete Purchase Invoice") = vbYes Then
                CNT = New clsTransaction
                ' Any False result from DELETE_PINV is reported as the invoice having been posted.
                If CNT.DELETE_PINV(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    ' Reloads the list so the deleted invoice disappears and the detail grids
                    ' follow the new current row.
                    InsertGrid()
                Else
                    MsgBox("Purchase Invoice can not Delete" & vbCr & "Purchase Invoice had been posted", MsgBoxStyle.Information)
                End If
                CNT = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click goes through the full edit path, including the permission check and
            ' the Edit or View choice.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Resume Next skips the errors raised when dg1 has no current row. txtID is cleared first, so
    ''' a failed read leaves it empty instead of holding the previous invoice number.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim C_CLS As New clsTransaction

        On Error Resume Next
        txtID.Text = "" : txtID.Text = Trim(dg1(2, dg1.CurrentRow.Index).Value)
        InsertGridDetail()

        ' Resets the defaults of Edit and Delete enabled, then switches posted rows to View with
        ' Delete disabled, based on the Boolean in column 1.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        If dg1(1, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If
    End Sub
    Private Sub dg2_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg2.CurrentCellChanged
        Dim C_CLS As New clsTransaction

        On Error Resume Next
        ' Same pattern as for dg1: clear, then read column 1, so an empty dg2 ends with dg3
        ' cleared.
        txtIDdg2.Text = "" : txtIDdg2.Text = Trim(dg2(1, dg2.CurrentRow.Index).Value)
        InsertGridGRDetail()
    End Sub
    Private Sub dg4_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg4.CurrentCellChanged
        Dim C_CLS As New clsTransaction

        On Error Resume Next
        ' An empty dg4 leaves txtIDdg4 blank, and InsertGridPRetDetail then only clears dg5.
        txtIDdg4.Text = "" : txtIDdg4.Text = Trim(dg4(1, dg4.CurrentRow.Index).Value)
        InsertGridPRetDetail()
    End Sub
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Writes the 1-based display position into column 0, so row index 0 shows 1. It writes
            ' only when the text differs, which avoids changing the cell on every repaint.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Same numbering rule for the receipt grid.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg3_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg3.RowPrePaint
        Try
            ' Same numbering rule for the receipt item grid.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg3.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg3.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg4_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg4.RowPrePaint
        Try
            ' Same numbering rule for the return grid.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg4.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg4.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg5_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg5.RowPrePaint
        Try
            ' Same numbering rule for the return item grid.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg5.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg5.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter arrives as character 13, which equals the value of Keys.Enter, so pressing
            ' Enter in the search box runs the search.
            If Asc(e.KeyChar) = Keys.Enter Then
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Before searching, a start date later than the end date is pulled back to the end
                ' date. A start of the 10th with an end of the 5th becomes a single-day range on
                ' the 5th.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Applies the same date correction when focus leaves the field, without running a
            ' search.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Pressing Enter in the end date applies the same correction and then searches.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Printing requires print rights and a selected invoice in txtID.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            Call Print_PINV()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try


    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' The search button runs the same search as pressing Enter.
        InsertGrid()
    End Sub
End Class
