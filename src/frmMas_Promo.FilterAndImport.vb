Partial Public Class frmMas_Promo
    ' Handlers of the branch, member group and coupon group filters and Select All boxes, the
    ' Excel import of the Disc % and Disc Rp lines, the two promo limit boxes, chkAll and the
    ' row numbers of the purchase grids.

#Region "Filter and Select All"

    Private Sub btnFilterBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterBranch.Click
        Try
            ' InsertGridBranch keeps the ticks of the rows shown before it refills dg2.
            Call InsertGridBranch()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnFilterGroupM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterGroupM.Click
        Try
            Call InsertGridGroupM()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnFilterCouponGrp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterCouponGrp.Click
        Try
            Call InsertGridCouponGrp()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtFilterBranch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilterBranch.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then btnFilterBranch_Click(btnFilterBranch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtFilterGroupM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilterGroupM.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then btnFilterGroupM_Click(btnFilterGroupM, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtFilterCouponGrp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilterCouponGrp.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then btnFilterCouponGrp_Click(btnFilterCouponGrp, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or clears the rows the grid shows (a filter may hide some); the callers then copy
    ''' them into the pick table.
    ''' </summary>
    Private Sub SelectAllRows(ByVal po_dg As DataGridView, ByVal pi_blnChecked As Boolean)
        ' Column 0 is the tick column in each of the three grids passed in here. An empty grid
        ' gives a loop from 0 to -1, which runs no times.
        For i As Integer = 0 To po_dg.RowCount - 1
            po_dg.Item(0, i).Value = pi_blnChecked
        Next
    End Sub

    Private Sub chkSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.Click
        Try
            ' Checked already holds the new state when Click is raised, and setting Checked from
            ' code raises no Click. The rows are ticked first so that the sync call that follows
            ' copies the new ticks.
            SelectAllRows(dg2, chkSelectAll.Checked)
            Call syncPromoBranchDataset()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub chkSelectAllGroupM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAllGroupM.Click
        Try
            SelectAllRows(dgGroupM, chkSelectAllGroupM.Checked)
            Call syncPromoGroupMDataset()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub chkSelectAllCouponGrp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAllCouponGrp.Click
        Try
            ' Each value set here also raises dgCouponGrp_CellValueChanged, which writes that
            ' row's tick into dsDataPromoCouponGrp before the sync call runs.
            SelectAllRows(dgCouponGrp, chkSelectAllCouponGrp.Checked)
            Call syncPromoCouponGrpDataset()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dgCouponGrp_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCouponGrp.CellValueChanged
        Try
            ' A changed tick goes into dsDataPromoCouponGrp for its coupon group at once. While
            ' InsertGridCouponGrp fills a row its ID cell is still empty, so nothing matches.
            If e.RowIndex < 0 Or e.ColumnIndex <> 0 Then Exit Sub
            For Each r As DataRow In dsDataPromoCouponGrp.Tables(0).Rows
                ' The grid row is matched to the table row by coupon group ID, comparing column 1
                ' after Trim. Exit For stops at the first table row with that ID.
                If r.Item("CouponGroupID") = Trim(dgCouponGrp.Item(1, e.RowIndex).Value) Then
                    ' The table keeps 1 or 0, not a Boolean. A cell that was never set holds
                    ' Nothing, which counts as not ticked and stores 0.
                    r.Item("Selected") = IIf(dgCouponGrp.Item(0, e.RowIndex).Value = True, 1, 0)
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Limits, days and row numbers"

    Private Sub txtPromoMemberLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPromoMemberLimit.KeyPress
        Try
            ' Enter moves on to txtPromoLimit. Any other key is checked by pc_InputNumeric, and a
            ' True result set into e.Handled drops the key before it reaches the box.
            If Asc(e.KeyChar) = Keys.Enter Then txtPromoLimit.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPromoMemberLimit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromoMemberLimit.LostFocus
        Try
            Dim dblAmount As Double
            ' Text that is not numeric, empty text included, leaves dblAmount at 0, so the box
            ' shows "0". For example, 1234567.6 is shown as "1,234,568".
            If IsNumeric(txtPromoMemberLimit.Text) = True Then dblAmount = CDbl(txtPromoMemberLimit.Text)
            txtPromoMemberLimit.Text = Format(dblAmount, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPromoLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPromoLimit.KeyPress
        Try
            ' Enter moves focus on to the TabCData tab control. Other keys are filtered as in
            ' txtPromoMemberLimit_KeyPress.
            If Asc(e.KeyChar) = Keys.Enter Then TabCData.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPromoLimit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromoLimit.LostFocus
        Try
            Dim dblAmount As Double
            If IsNumeric(txtPromoLimit.Text) = True Then dblAmount = CDbl(txtPromoLimit.Text)
            txtPromoLimit.Text = Format(dblAmount, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' ALL ticked, by a click or from code, ticks every day. Clearing it is left to chkAll_Click,
    ''' because CheckBox_Click clears ALL when a single day is cleared.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If chkAll.Checked Then chkAll_Click(chkAll, e)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg9_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg9.RowPrePaint
        Try
            ' The number is compared as text, so a cell holding 3 and one holding "3" both match.
            ' A row already numbered is then not written again on each paint. For example, after
            ' the first of three rows is deleted, the old third row sits at index 1 and still
            ' shows 3. It differs from "2", so it gets 2 when it is next painted.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg9.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg9.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg10_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg10.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg10.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg10.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Import Item Discount"

    ''' <summary>
    ''' Opens the import panel for the Disc % tab (dg3) or the Disc Rp tab (dgDA); the tab stays
    ''' selected while the panel is open, and btnOKImp_Click fills the grid of that tab.
    ''' </summary>
    Private Sub OpenImportPanel(ByVal pi_strTitle As String)
        ' Disabling both panels keeps the user from changing tabs or data until the import ends or
        ' is cancelled.
        pnlHeader.Enabled = False
        pnlData.Enabled = False
        pnlImport.Enabled = True
        pnlImport.Visible = True
        lblModeEdit.Text = pi_strTitle
        ' The path is cleared so that a file picked for an earlier import is not run again by
        ' mistake.
        txtFileExcel.Text = ""
        txtFileExcel.Focus()
    End Sub

    Private Sub btnImportDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportDiscount.Click
        Try
            OpenImportPanel("Import Item Disc % From Excel")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnImportDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportDA.Click
        Try
            OpenImportPanel("Import Item Disc Rp From Excel")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnBrowseImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseImp.Click
        Try
            ' The pattern *.xls* matches .xls, .xlsx and .xlsm. FilterIndex 1 preselects that
            ' filter, and RestoreDirectory puts the current directory back after the dialog
            ' closes.
            ofdExcel.Filter = "Excel files (*.xls*)|*.xls*|All files (*.*)|*.*"
            ofdExcel.FilterIndex = 1
            ofdExcel.RestoreDirectory = True
            If ofdExcel.ShowDialog() = DialogResult.OK Then
                txtFileExcel.Text = ofdExcel.FileName
                btnOKImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelImp.Click
        Try
            ' This reverses OpenImportPanel and leaves the grids as they are. btnOKImp_Click also
            ' calls it to close the panel after an import.
            pnlHeader.Enabled = True
            pnlData.Enabled = True
            pnlImport.Enabled = False
            pnlImport.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Sheet 1 of the workbook, row 1 a header: column A item ID, B item name (not read), C qty,
    ''' D discount (% on the Disc % tab, Rp on the Disc Rp tab). The rows replace the tab's grid;
    ''' an unknown or repeated item, or a qty or discount not above 0, asks whether to go on.
    ''' </summary>
    Private Sub btnOKImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKImp.Click
        Dim strTitle As String = "Import Excel File"
        Dim cMaster As New clsMaster
        Dim dg As DataGridView
        Dim strDiscFormat As String
        Dim strItem, strErr As String
        Dim dblQty, dblDisc As Double
        Dim lngRow As Long
        Try
            ' An empty path is reported before the existence check, so each case gets its own
            ' message.
            If Trim(txtFileExcel.Text) = "" Then
                MsgBox("File Location not Found", MsgBoxStyle.Information, strTitle)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            If Not System.IO.File.Exists(Trim(txtFileExcel.Text)) Then
                MsgBox("The File is not Exist" & vbCr & "Please configure again", MsgBoxStyle.Information, strTitle)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            ' Any tab other than TabPDiscAmount sends the rows to dg3. Rp values keep two
            ' decimals, so 15000 shows as "15,000.00". Percent values drop trailing zeros, so 12.5
            ' shows as "12.5" and 10 shows as "10".
            If TabCData.SelectedTab Is TabPDiscAmount Then
                dg = dgDA : strDiscFormat = "#,##0.00"
            Else
                dg = dg3 : strDiscFormat = "0.##"
            End If
            ' The question is asked only when the grid already has rows. Answering No leaves the
            ' grid untouched and the panel open.
            If dg.RowCount > 0 Then
                If MsgBox("Item Grid will be delete all and replace with the new one" & vbCr & "Are you sure to Import Item From Excel?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strTitle) = MsgBoxResult.No Then Exit Sub
            End If

            ' These are the Excel processes running before this import starts its own. The cleanup
            ' after the loop uses the list to find the process this import started.
            Dim xlproc As Object = Process.GetProcessesByName("Excel")
            xlApp = New Microsoft.Office.Interop.Excel.Application
            xlWBook = xlApp.Workbooks.Open(Trim(txtFileExcel.Text))
            xlWSht = xlWBook.Sheets(1)

            ' The grid is emptied before any row is read. A stop or an error partway through
            ' leaves only the rows accepted so far.
            dg.Rows.Clear()
            lngRow = 2
            ' Reading stops at the first row whose column A is blank, since Trim of an empty cell
            ' gives "". Rows below a gap are never read.
            Do While Trim(xlWSht.Cells(lngRow, 1).Value) <> ""
                strItem = Trim(xlWSht.Cells(lngRow, 1).Value)
                dblQty = 0 : dblDisc = 0
                ' A qty or discount cell that is empty or not numeric stays 0, so the checks below
                ' reject that row.
                If IsNumeric(xlWSht.Cells(lngRow, 3).Value) Then dblQty = CDbl(xlWSht.Cells(lngRow, 3).Value)
                If IsNumeric(xlWSht.Cells(lngRow, 4).Value) Then dblDisc = CDbl(xlWSht.Cells(lngRow, 4).Value)

                ' Only the first row of the search result supplies the item ID, name and base UOM
                ' used below.
                Dim data As DataSet = cMaster.GET_ITEM_SEARCH(strItem, 1, "", "", "", "", "", "", "", "", "", "", "", False, "", "", False, "")
                strErr = ""
                ' The checks run in this order and stop at the first failure, so only one reason
                ' is reported for a row.
                If data.Tables(0).Rows.Count <= 0 Then
                    strErr = "Item not found"
                ElseIf dblQty <= 0 Then
                    strErr = "Qty must not be lower than 0"
                ElseIf dblDisc <= 0 Then
                    strErr = "Disc must not be lower than 0"
                Else
                    For k As Integer = 0 To dg.RowCount - 1
                        ' The ID returned by the search is compared with the rows this import has
                        ' added so far, since the grid was cleared. For example, if sheet rows 2
                        ' and 5 resolve to the same item, row 5 is reported as a duplicate and
                        ' skipped.
                        If Trim(dg.Item(1, k).Value) = Trim(data.Tables(0).Rows(0)("ItemId")) Then strErr = "Item is duplicate" : Exit For
                    Next
                End If

                If strErr <> "" Then
                    ' The row number is the sheet row, so the first data row is reported as "Row =
                    ' 2". Yes skips the row. No ends the loop, but the rows added so far stay, and
                    ' the cleanup and panel closing below still run.
                    If MsgBox("Row = " & lngRow & ". " & strErr & vbCr & "Do you want to continue next row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strTitle) = MsgBoxResult.No Then Exit Do
                Else
                    ' The new row's index is the count taken before Add, as Add appends at the
                    ' end. Column 0 is not set here.
                    Dim intX As Integer = dg.RowCount
                    dg.Rows.Add()
                    dg.Item(1, intX).Value = Trim(data.Tables(0).Rows(0)("ItemId"))
                    dg.Item(2, intX).Value = Trim(data.Tables(0).Rows(0)("ItemName"))
                    dg.Item(3, intX).Value = Trim(data.Tables(0).Rows(0)("BaseUOM"))
                    ' Qty is shown without decimals, so 1500 becomes "1,500".
                    dg.Item(4, intX).Value = Format(dblQty, "#,##0")
                    dg.Item(5, intX).Value = Format(dblDisc, strDiscFormat)
                End If
                lngRow = lngRow + 1
            Loop

            ' The workbook is closed before Quit is called on the application.
            xlWSht = Nothing
            xlWBook.Close()
            xlApp.UserControl = True
            xlApp.Quit()
            ' As in the other imports, an Excel process started by this import is ended.
            For Each p As Process In Process.GetProcessesByName("Excel")
                Dim blnFound As Boolean = False
                For t As Integer = 0 To xlproc.Length - 1
                    If p.Id = xlproc(t).Id Then blnFound = True : Exit For
                Next
                ' A process whose Id was already in the earlier list is left running, so Excel
                ' windows the user had open before the import stay open.
                If Not blnFound Then p.Kill()
            Next

            ' The panel closes both after a full read and after a No answer in the loop. After an
            ' error it stays open, with the message shown below.
            btnCancelImp_Click(btnCancelImp, Nothing)
        Catch ex As Exception
            xlWSht = Nothing
            ' Only objects that exist are closed, since the error may come before Excel or the
            ' workbook was opened.
            If xlWBook IsNot Nothing Then xlWBook.Close()
            If xlApp IsNot Nothing Then
                xlApp.UserControl = True
                xlApp.Quit()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

End Class
