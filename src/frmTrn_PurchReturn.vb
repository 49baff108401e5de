''' <summary>
''' Lists purchase returns and lets the user add, edit, view, delete and print them. The header grid
''' dg1 is filled from GET_PRET1 for the chosen date range and search text. Each change of dg1's
''' current cell copies the selected return number into txtID, reloads the line grid dg2 through
''' GET_PRET2, and sets the Edit/View caption and the Delete button from the posted flag. Edit,
''' Delete and both print paths act on the number held in txtID. Print opens pnlPrint, where the
''' user picks a direct print to the cashier printer through pdPRet or a report shown in
''' frmRpt_View.
''' </summary>
Public Class frmTrn_PurchReturn

    Private Sub frmTrn_PurchReturn_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub frmTrn_PurchReturn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' Builds a text such as "01-March-<year>" from the server date, and assigning it to
            ' the picker converts it to a Date, so the range always starts on the first of the
            ' server's current month.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime)) & "-" & Year(pc_GetServerDateTime)
            ' Adds one month to the start and steps back one day to get the month's last day, e.g.
            ' 1 February becomes 1 March, then 28 or 29 February.
            dtpDate2.Value = DateAdd(DateInterval.Day, CDbl(-1), DateAdd(DateInterval.Month, CDbl(1), dtpDate1.Value))


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub frmTrn_PurchReturn_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Centres the print panel in the form each time it resizes, e.g. form width 800 and
            ' panel width 300 give x = 250.
            pnlPrint.Location = New Point(CDbl(Me.Width - pnlPrint.Width) / 2, CDbl(Me.Height - pnlPrint.Height) / 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub InsertGrid()
        Dim dSet As DataSet
        Dim clsTrans As New clsTransaction
        Dim i As Integer
        Dim sDate As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Rows are cleared so that the row added at loop step i sits at index i, which the
            ' indexed cell writes below rely on.
            dg1.Rows.Clear()
            ' Only the date range and the trimmed search text are passed as filters; the other
            ' arguments stay empty and the last one is False.
            dSet = clsTrans.GET_PRET1(dtpDate1.Value, dtpDate2.Value, "", "", "", "", Trim(txtSearch.Text), "", "", "", False)
            With dSet.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Column 1 holds the posted flag: a StsPosted of 1 gives True, and
                        ' anything else, including null (fixed to 0), gives False.
                        ' dg1_CurrentCellChanged reads this cell to lock posted returns.
                        dg1.Item(1, i).Value = IIf(pc_FixNull(.Rows(i).Item("StsPosted"), 0) = 1, True, False)
                        ' Column 2 holds the return number, which dg1_CurrentCellChanged copies
                        ' into txtID.
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("PRetNo") & "")
                        dg1.Item(3, i).Value = Format(.Rows(i).Item("PRetDate"), "dd-MMM-yyyy")
                        dg1.Item(4, i).Value = Trim(pc_FixNull(.Rows(i).Item("GRNo"), "") & "")
                        ' A missing goods-receipt date is shown as blank instead of being passed
                        ' to Format.
                        If IsDBNull(.Rows(i).Item("GRDate")) Then
                            sDate = ""
                        Else
                            sDate = Format(.Rows(i).Item("GRDate"), "dd-MMM-yyyy")
                        End If
                        dg1.Item(5, i).Value = sDate
                        dg1.Item(6, i).Value = Trim(pc_FixNull(.Rows(i).Item("PInvNo"), "") & "")
                        If IsDBNull(.Rows(i).Item("PInvDate")) Then
                            sDate = ""
                        Else
                            sDate = Format(.Rows(i).Item("PInvDate"), "dd-MMM-yyyy")
                        End If
                        dg1.Item(7, i).Value = sDate
                        ' Branch and supplier columns read as "ID- Name".
                        dg1.Item(8, i).Value = Trim(.Rows(i).Item("BranchID") & "") & "- " & Trim(.Rows(i).Item("BranchName") & "")
                        dg1.Item(9, i).Value = Trim(.Rows(i).Item("SupplierID") & "") & "- " & Trim(.Rows(i).Item("SupplierName") & "")
                        ' Amounts are shown with thousand separators and no decimals. Rates use
                        ' "0.##", so 12.5 shows as "12.5" and 10 shows as "10".
                        dg1.Item(10, i).Value = Format(.Rows(i).Item("TotalTransaction"), "#,##0")
                        dg1.Item(11, i).Value = Format(.Rows(i).Item("DiscRate"), "0.##")
                        dg1.Item(12, i).Value = Format(.Rows(i).Item("DiscAmount"), "#,##0")
                        dg1.Item(13, i).Value = Format(.Rows(i).Item("DiscAmount1"), "#,##0")
                        dg1.Item(14, i).Value = Format(.Rows(i).Item("TaxRate"), "0.##")
                        dg1.Item(15, i).Value = Format(.Rows(i).Item("TaxAmount"), "#,##0")
                        dg1.Item(16, i).Value = Format(.Rows(i).Item("FinalAmount"), "#,##0")
                        dg1.Item(17, i).Value = Trim(.Rows(i).Item("Remark") & "")
                        ' Each audit column is filled only when its user is non-blank, as "user,
                        ' dd-MMM-yyyy HH:mm". Otherwise the cell stays empty.
                        If Trim(pc_FixNull(.Rows(i).Item("EntryUser"), "")) <> "" Then dg1.Item(18, i).Value = Trim(.Rows(i).Item("EntryUser")) & ", " & Format(.Rows(i).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(i).Item("UpdateUser"), "")) <> "" Then dg1.Item(19, i).Value = Trim(.Rows(i).Item("UpdateUser")) & ", " & Format(.Rows(i).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        If Trim(pc_FixNull(.Rows(i).Item("PostedUser"), "")) <> "" Then dg1.Item(20, i).Value = Trim(.Rows(i).Item("PostedUser")) & ", " & Format(.Rows(i).Item("PostedDate"), "dd-MMM-yyyy HH:mm")
                    Next
                End If
            End With
            ' Calls the handler by hand so that txtID, dg2 and the buttons match the row now
            ' current after the reload. With no rows, txtID stays blank and dg2 is cleared.
            dg1_CurrentCellChanged(dg1, Nothing)
            clsTrans = Nothing
            dSet = Nothing
            ' The cursor is reset on both the normal and the error path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrans = Nothing
            dSet = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub InsertGridDetail()
        Dim dSet As DataSet
        Dim clsTrans As New clsTransaction
        Dim i As Integer
        Dim sIndex As String
        Try
            ' The line grid is keyed on txtID. A blank number leaves dg2 empty after the clear.
            sIndex = Trim(txtID.Text)
            dg2.Rows.Clear()
            If sIndex = "" Then Exit Sub
            ' Loads the lines of that one return.
            dSet = clsTrans.GET_PRET2(sIndex, "", "", False)
            With dSet.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                        dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                        dg2.Item(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                        dg2.Item(4, i).Value = Trim(.Rows(i).Item("UOM"))
                        dg2.Item(5, i).Value = Format(.Rows(i).Item("Price"), "#,##0")
                        dg2.Item(6, i).Value = Format(.Rows(i).Item("DiscRate"), "0.##")
                        dg2.Item(7, i).Value = Format(.Rows(i).Item("DiscAmount"), "#,##0")
                        dg2.Item(8, i).Value = Format(.Rows(i).Item("DetailAmount"), "#,##0")
                    Next
                End If
            End With
            clsTrans = Nothing
            dSet = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrans = Nothing
            dSet = Nothing
        End Try
    End Sub

    Private Sub Print_PRET()
        Dim dSet As DataSet
        Dim clsRep As New clsReport
        Dim sTrnID As String
        Try
            sTrnID = Trim(txtID.Text)
            ' Loads the report data for the number in txtID. An empty result table leads to the
            ' "Data Not Found" message instead of a report.
            dSet = clsRep.GET_REP_PRET(sTrnID)
            If dSet.Tables(0).Rows.Count > 0 Then
                Dim rptDoc As New rpt_PRet
                Dim rptView As frmRpt_View
                rptDoc.SetDataSource(dSet.Tables(0))
                ' Company name and printing user come from the global settings and are passed as
                ' report parameters.
                rptDoc.SetParameterValue("CompanyName", G_strCompanyName)
                rptDoc.SetParameterValue("UserPrint", G_strUserID)
                rptView = New frmRpt_View
                rptView.crvReport.ReportSource = rptDoc
                rptView.crvReport.Refresh()
                ' The viewer is shown non-modally, so the list form stays usable while the report
                ' is open.
                rptView.Show()
                rptDoc = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsRep = Nothing
            dSet = Nothing
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frmEntry As New frmTrn_PurchReturnDetail
        Try
            ' Insert permission is checked first. The entry form is opened in Add mode with no
            ' number, and it is shown only when SetFormDetail returns True.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            If frmEntry.SetFormDetail(FormModeEnum.Enum_Add, "", "") = True Then
                frmEntry.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frmEntry As New frmTrn_PurchReturnDetail
        Try
            ' Update permission is required even when the entry form will open read-only, and
            ' nothing happens while no return is selected.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The mode follows the button caption set by dg1_CurrentCellChanged. The first five
            ' characters upper-cased as "&EDIT" give Edit mode; "&View" becomes "&VIEW" and gives
            ' View mode, so posted returns open read-only.
            If frmEntry.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) = True Then
                frmEntry.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim clsTrans As clsTransaction
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' Deletion needs both delete permission and a Yes answer naming the selected number.
            If MsgBox("Are you sure to Delete This Purchase Return : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Purchase Return") = vbYes Then
                clsTrans = New clsTransaction
                ' A False result is always reported as the return having been posted. A True
                ' result reloads the list, which also refreshes txtID and dg2.
                If clsTrans.DELETE_PRET(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Purchase Return can not Delete" & vbCr & "Purchase Return had been posted", MsgBoxStyle.Information)
                End If
                clsTrans = Nothing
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
            ' A double-click on any cell acts like the Edit/View button on the number already in
            ' txtID.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim clsTrans As New clsTransaction
        ' Resume Next lets the handler run to the end when there is no current row, e.g. after the
        ' grid is emptied.
        On Error Resume Next
        ' txtID is blanked first so that a failed read leaves it empty instead of holding the
        ' previous number.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
        ' Defaults to an editable, deletable state, then switches to View with Delete disabled
        ' when column 1 shows the return as posted.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Writes the 1-based row number into column 0, e.g. row index 4 shows 5. The string
            ' comparison means the cell is written only when its value differs.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Same row numbering for the line grid.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Pressing Enter (character 13) in the search box reloads the list.
            If Asc(e.KeyChar) = 13 Then InsertGrid()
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
            If Asc(e.KeyChar) = 13 Then
                ' Before reloading, a start date later than the end date is pulled back to the end
                ' date. For example, a start of the 20th and an end of the 10th both become the
                ' 10th.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Applies the same start-not-after-end rule when the picker loses focus, without
            ' reloading.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' Enter in the end picker applies the same date rule and reloads.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' Same date rule on leaving the end picker.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' The pc_CheckPosted call runs before the permission and blank-number checks, and any
            ' of the three can stop printing.
            If pc_CheckPosted("T_PurchaseReturn", "PRetNo", Trim(txtID.Text), True) = False Then Exit Sub
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Print, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' Disables the header and both grids so that the selection in txtID cannot change
            ' while the print panel is open.
            pnlHeader.Enabled = False
            dg1.Enabled = False
            dg2.Enabled = False
            pnlPrint.Enabled = True
            pnlPrint.Visible = True
            ' Pre-selects the direct-print option and focuses it. Printing starts only from
            ' btnPrintProcess.
            rboStuct.Checked = True
            rboStuct.Focus()
            lblGRNo.Text = "Print PR No : " & Trim(txtID.Text)
            ' Makes Esc trigger btnCancel while the panel is shown.
            Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            pnlHeader.Enabled = True
            dg1.Enabled = True
            dg2.Enabled = True
            pnlPrint.Enabled = False
            pnlPrint.Visible = False
            ' Gives Esc back to btnExit after re-enabling the list controls.
            Me.CancelButton = btnExit
            btnPrint.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrintProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintProcess.Click
        Try
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The direct-print option goes to the cashier printer through pdPRet. The other option
            ' builds the report viewer.
            If rboStuct.Checked = True Then
                Struct_PRet()
            Else
                Print_PRET()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Struct_PRet()
        Dim strPrinter As String
        Try
            ' The printer name comes from the application settings. An empty name shows a message
            ' instead of printing.
            strPrinter = My.Settings.PrinterCashier
            If strPrinter <> "" Then
                pdPRet.PrinterSettings.PrinterName = strPrinter
                ' Print raises the PrintPage event, which pdPR_PrintPage handles to draw the page.
                pdPRet.Print()
                ' The print document is disposed right after each print.
                pdPRet.Dispose()
            Else
                MsgBox("Receipt can not be printed" & vbCr & "Printer device not found", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub pdPR_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdPRet.PrintPage
        Try
            If Trim(txtID.Text) <> "" Then
                ' Drawing is delegated to PS_PrintPRET with the selected number, the current user
                ' and the page event arguments.
                PS_PrintPRET(Trim(txtID.Text), G_strUserID, e)
            Else
                MsgBox("PR can not be printed" & vbCr & "Transaction Number Not Found", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' The search button reloads the list with the current dates and search text.
        InsertGrid()
    End Sub
End Class
