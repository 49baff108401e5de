' Stock-card report form: the user picks a branch and an item, sets a date range, and then either
' fills the grid dg1 or exports the same query to an .xlsx file through OfficeOpenXml's
' ExcelPackage. Both outputs call clsReport.GET_STOCKCARD with the two dates and the trimmed
' branch and item IDs. The ID boxes can be typed into or filled from a search dialog opened with
' F1. Each path ends in a clsMaster lookup that trims the ID and fills the matching name box, and
' that lookup runs again whenever a box loses focus. On load, the dates default to the current
' server month and the branch to the global G_strBranchID.
Imports OfficeOpenXml
Imports System.IO
Public Class frmRpt_StockCard

    Private Sub frmRpt_StockCard_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub
    ''' <summary>
    ''' F1 is the only key handled, and it opens the branch search dialog.
    ''' </summary>
    Private Sub txtSearchBranchID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchBranchID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then BrowseBranch(txtSearchBranchID, txtSearchBranchName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' The dialog is shown only when SetFormSearchBranch returns True. An empty p_strID afterwards
    ''' means nothing was chosen, so both text boxes keep their values.
    ''' </summary>
    Private Sub BrowseBranch(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Try
            With frmSearch_Branch
                If .SetFormSearchBranch("", "", False, False) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        po_txtId.Text = .p_strID
                        GetBranchInfo(po_txtId, po_txtName)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the name box first, so a blank, unknown or failed ID always leaves the name empty. It
    ''' returns True even when no row matches. It returns False only for a blank ID or an exception.
    ''' When a row is found, the ID box is rewritten with the stored, trimmed BranchId.
    ''' </summary>
    Private Function GetBranchInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Dim obj As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        po_txtName.Text = ""
        If Trim(po_txtId.Text) = "" Then Return False
        Try
            ds = obj.GET_BRANCH1(Trim(po_txtId.Text), "", "", "", "", "", "", "", False)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                po_txtId.Text = Trim(dt.Rows(0)("BranchId"))
                po_txtName.Text = Trim(dt.Rows(0)("BranchName"))
            End If
            dt = Nothing
            Return True
        Catch ex As Exception
            ' Lookup errors are swallowed here, so no message is shown; the name box simply stays
            ' blank.
            Return False
        End Try
    End Function
    Private Sub txtSearchItemID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchItemID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then BrowseItem(txtSearchItemID, txtSearchItemName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as BrowseBranch, but it uses the item search form with fixed setup arguments.
    ''' </summary>
    Private Sub BrowseItem(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Try
            With frmSearch_Item
                If .SetFormSearchItem("", "", "", "", "", "", "1", "", "", False, "") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        po_txtId.Text = .p_strID
                        GetItemInfo(po_txtId, po_txtName)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same contract as GetBranchInfo, using GET_ITEM with ItemId and ItemName.
    ''' </summary>
    Private Function GetItemInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Dim obj As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        po_txtName.Text = ""
        If Trim(po_txtId.Text) = "" Then Return False
        Try
            ds = obj.GET_ITEM(Trim(po_txtId.Text), "", "", "", "", "", "", "", "", "", "", "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                po_txtId.Text = Trim(dt.Rows(0)("ItemId"))
                po_txtName.Text = Trim(dt.Rows(0)("ItemName"))
            End If
            dt = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmRpt_StockCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Builds the first day of the server's current month as text, such as "01-March-" plus
            ' the year, and parses it with CDate. Parsing therefore depends on the culture
            ' accepting that month name.
            dtpDate1.Value = CDate("01-" & MonthName(Month(pc_GetServerDateTime)) & "-" & Year(pc_GetServerDateTime))
            ' Last day of the month: add one month to the 1st, then step back one day, so 1
            ' February gives 1 March and then 28 or 29 February.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
            txtSearchBranchID.Text = G_strBranchID
            GetBranchInfo(txtSearchBranchID, txtSearchBranchName)
            txtSearchItemID.Text = ""
            ' With the ID set to blank, GetItemInfo only clears the item name, so the form opens
            ' with no item selected.
            GetItemInfo(txtSearchItemID, txtSearchItemName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the stock-card rows into dg1. Column 0 is left empty here and is numbered by
    ''' dg1_RowPrePaint.
    ''' </summary>
    Public Sub InsertGrid()
        Dim obj As New clsReport
        Dim ds As DataSet
        Dim dt As DataTable
        Dim i As Integer

        Try
            Cursor = Cursors.WaitCursor
            ' Clearing first means a search with a missing branch or item leaves an empty grid
            ' instead of stale rows.
            dg1.Rows.Clear()
            ' Both IDs are required. Without them no query runs and no message is shown.
            If Trim(txtSearchBranchID.Text) <> "" And Trim(txtSearchItemID.Text) <> "" Then
                ds = obj.GET_STOCKCARD(dtpDate1.Value, dtpDate2.Value, Trim(txtSearchBranchID.Text), Trim(txtSearchItemID.Text))
                dt = ds.Tables(0)
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        ' The grid was just cleared, so the row added here is at index i, matching
                        ' table row i.
                        dg1.Rows.Add()
                        ' Appending "" turns a DBNull into an empty string before Trim.
                        dg1(1, i).Value = Trim(dt.Rows(i)("TransactionNo") & "")
                        dg1(2, i).Value = Format(dt.Rows(i)("TransactionDateTime"), "dd-MMM-yyyy HH:mm:ss")
                        dg1(3, i).Value = Trim(dt.Rows(i)("TransactionType") & "")
                        ' The "#,##0" format rounds to whole numbers with thousands separators, so
                        ' 1234.6 shows as "1,235". COGSAfter is also rounded this way.
                        dg1(4, i).Value = Format(dt.Rows(i)("QtyBegin"), "#,##0")
                        dg1(5, i).Value = Format(dt.Rows(i)("QtyMovement"), "#,##0")
                        dg1(6, i).Value = Format(dt.Rows(i)("QtyAvailable"), "#,##0")
                        dg1(7, i).Value = Format(dt.Rows(i)("QtyReceived"), "#,##0")
                        dg1(8, i).Value = Format(dt.Rows(i)("QtyInTransit"), "#,##0")
                        dg1(9, i).Value = Format(dt.Rows(i)("COGSAfter"), "#,##0")
                        dg1(10, i).Value = Trim(dt.Rows(i)("Remark") & "")
                        ' The posted column is filled only when PostedUser is present, shown as
                        ' "user, dd-MMM-yyyy HH:mm". Otherwise the cell stays empty.
                        If Trim(pc_FixNull(dt.Rows(i)("PostedUser"), "")) <> "" Then
                            dg1(11, i).Value = Trim(dt.Rows(i)("PostedUser")) & _
                                                  ", " & _
                                                  Format(dt.Rows(i)("PostedDateTime"), "dd-MMM-yyyy HH:mm")
                        End If

                    Next
                End If
                dt = Nothing
            End If

            ' Cleanup and the cursor reset are repeated in the Catch block, so the wait cursor
            ' never stays on after an error.
            obj = Nothing
            ds = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            obj = Nothing
            ds = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Numbers rows 1, 2, 3… in column 0 at paint time. It writes only when the value differs, so
    ''' already-numbered rows are not set again on every repaint.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Call Dispose()
    End Sub

    ''' <summary>
    ''' Exports the full result table rather than the grid, so column names and raw values come
    ''' straight from the query.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim obj As New clsReport
        Dim ds As DataSet
        Dim il_IndexColumn As Integer = 0
        Dim il_IndexRow As Integer = 0

        Try
            With SFD
                .FileName = ""
                .InitialDirectory = _
                    System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With

            If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ds = obj.GET_STOCKCARD(dtpDate1.Value, dtpDate2.Value, Trim(txtSearchBranchID.Text), Trim(txtSearchItemID.Text))
                Dim xlPackage As New ExcelPackage()
                Dim worksheet As ExcelWorksheet
                Dim workbook As ExcelWorkbook = xlPackage.Workbook
                ' A new ExcelPackage has no worksheets, so in practice a sheet named "branch-item"
                ' is added.
                If workbook.Worksheets.Count > 0 Then
                    worksheet = workbook.Worksheets(1)
                Else
                    worksheet = workbook.Worksheets.Add(Trim(txtSearchBranchID.Text) & "-" & Trim(txtSearchItemID.Text))
                End If

                ' Row 1 holds the column names, which is why data rows are written at il_IndexRow
                ' + 1.
                For Each col In ds.Tables(0).Columns
                    il_IndexColumn = il_IndexColumn + 1
                    worksheet.Cells(1, il_IndexColumn).Value = col.ColumnName
                Next

                Dim dr As Object
                For Each dr In ds.Tables(0).Rows
                    il_IndexRow = il_IndexRow + 1
                    ' The column counter restarts for each data row so that values line up under
                    ' the headers.
                    il_IndexColumn = 0
                    For Each Field In ds.Tables(0).Columns
                        il_IndexColumn = il_IndexColumn + 1
                        ' The cell format is chosen from the column type: DateTime becomes
                        ' yyyy-mm-dd, Double gets two decimals, and every other type, including
                        ' Decimal and Integer, is formatted as text "@".
                        If Field.DataType.Equals(System.Type.GetType("System.DateTime")) Then
                            worksheet.Cells(il_IndexRow + 1, il_IndexColumn).Style.Numberformat.Format = "yyyy-mm-dd"

                        ElseIf Field.DataType.Equals(System.Type.GetType("System.Double")) Then
                            worksheet.Cells(il_IndexRow + 1, il_IndexColumn).Style.Numberformat.Format = "#,##0.00"
                        Else
                            worksheet.Cells(il_IndexRow + 1, il_IndexColumn).Style.Numberformat.Format = "@"
                        End If
                        ' DBNull values are written as the literal text "NULL" instead of an empty
                        ' cell.
                        worksheet.Cells(il_IndexRow + 1, il_IndexColumn).Value = IIf(IsDBNull(dr(Field.ColumnName)), "NULL", dr(Field.ColumnName))
                    Next
                Next

                xlPackage.SaveAs(New FileInfo(SFD.FileName))
                MsgBox("Create Report Success", MsgBoxStyle.Information)
                ' Opens the saved file in its associated application. Errors here are ignored
                ' because the file has already been saved.
                Try
                    System.Diagnostics.Process.Start(SFD.FileName)
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Leaving either ID box re-runs the lookup, so a typed ID is normalised and its name refreshed
    ''' or cleared.
    ''' </summary>
    Private Sub txtSearchBranchID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchBranchID.LostFocus
        GetBranchInfo(txtSearchBranchID, txtSearchBranchName)
    End Sub
    Private Sub txtSearchItemID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchItemID.LostFocus
        GetItemInfo(txtSearchItemID, txtSearchItemName)
    End Sub
End Class
