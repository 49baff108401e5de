' Builds a stock-on-hand report for a date, optionally filtered by branch and item. Each filter
' can be typed or picked with F1 from a search dialog, and both paths end in GetBranchInfo or
' GetItemInfo, which fill in the matching name box. The search button fills the dg1 grid, and the
' export button writes a new .xlsx workbook. Both run their own GET_STOCKONHAND call with the same
' arguments, read from the current filter boxes, so a filter changed after searching affects only
' the next grid load or export.
Imports OfficeOpenXml
Imports System.IO

Public Class frmRpt_StockOnHand

    Private Sub frmRpt_StockOnHand_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearchBranchID_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearchBranchID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' F1 is the only key handled here; other keys pass through to the text box
                ' untouched.
                BrowseBranch(txtSearchBranchID, txtSearchBranchName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' SetFormSearchBranch must return True before the dialog is shown. An empty p_strID after the
    ''' dialog closes means nothing was picked, so the ID and name boxes keep their current text.
    ''' </summary>
    Private Sub BrowseBranch(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Try
            With frmSearch_Branch
                If .SetFormSearchBranch("", "", False, False) = True Then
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
    ''' Clears the name box first so a stale name never stays beside a new ID. A blank ID returns
    ''' False without querying. An ID with no matching row keeps the typed ID, leaves the name blank
    ''' and still returns True. Any exception returns False with no message. No caller shown here
    ''' uses the result.
    ''' </summary>
    Private Function GetBranchInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        po_txtName.Text = ""
        If Trim(po_txtId.Text) = "" Then
            Return False
        End If
        Try
            ds = clsM.GET_BRANCH1(Trim(po_txtId.Text), "", "", "", "", "", "", "", False)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                ' Rewrites the ID box with the trimmed stored ID from the first matching row, so
                ' later queries use that value.
                po_txtId.Text = Trim(dt.Rows(0).Item("BranchId"))
                po_txtName.Text = Trim(dt.Rows(0).Item("BranchName"))
            End If
            dt = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub txtSearchItemID_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearchItemID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseItem(txtSearchItemID, txtSearchItemName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Works like BrowseBranch, but opens the item search dialog and fills the boxes through
    ''' GetItemInfo.
    ''' </summary>
    Private Sub BrowseItem(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Try
            With frmSearch_Item
                If .SetFormSearchItem("", "", "", "", "", "", "1", "", "", False, "") = True Then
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
    ''' Same contract as GetBranchInfo, applied to items through GET_ITEM.
    ''' </summary>
    Private Function GetItemInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        po_txtName.Text = ""
        If Trim(po_txtId.Text) = "" Then
            Return False
        End If
        Try
            ds = clsM.GET_ITEM(Trim(po_txtId.Text), "", "", "", "", "", "", "", "", "", "", "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                po_txtId.Text = Trim(dt.Rows(0).Item("ItemId"))
                po_txtName.Text = Trim(dt.Rows(0).Item("ItemName"))
            End If
            dt = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmRpt_StockOnHand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The report date defaults to the server's date and time, not the local clock.
            dtpDate1.Value = pc_GetServerDateTime()

            ' Head office users start with no branch filter, while other users start with their
            ' own branch already filled in and its name looked up.
            If G_isHeadOffice = True Then
                txtSearchBranchID.Text = ""
            Else
                txtSearchBranchID.Text = G_strBranchID
            End If
            GetBranchInfo(txtSearchBranchID, txtSearchBranchName)

            txtSearchItemID.Text = ""
            ' With the ID blank, GetItemInfo only clears the name box and returns False.
            GetItemInfo(txtSearchItemID, txtSearchItemName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Sub InsertGrid()
        Dim clsRpt As New clsReport
        Dim ds As DataSet, i As Integer
        Try
            Cursor = Cursors.WaitCursor

            ' Old rows are removed first, so grid row i always lines up with data row i in the
            ' loop below.
            dg1.Rows.Clear()
            ' The sort expression ranks rows by SCD, highest first, then by AvgSales. The export
            ' passes the same arguments.
            ds = clsRpt.GET_STOCKONHAND(dtpDate1.Value, Trim(txtSearchBranchID.Text), Trim(txtSearchItemID.Text), "SCD DESC, AvgSales", 1000)
            Dim dt As DataTable = ds.Tables(0)

            If dt.Rows.Count > 0 Then

                For i = 0 To dt.Rows.Count - 1
                    ' Column 0 is left empty here and filled with the row number in
                    ' dg1_RowPrePaint.
                    dg1.Rows.Add()

                    dg1.Item(1, i).Value = Trim(dt.Rows(i).Item("BranchId") & " - " & dt.Rows(i).Item("BranchName"))
                    dg1.Item(2, i).Value = Trim(dt.Rows(i).Item("ItemId") & " - " & dt.Rows(i).Item("ItemName"))
                    ' Numbers are stored as formatted text, for example 1234.5 becomes "1,234.50",
                    ' so the grid sorts them as strings.
                    dg1.Item(3, i).Value = Format(dt.Rows(i).Item("QtyAvailable"), "#,##0.00")
                    dg1.Item(4, i).Value = Format(dt.Rows(i).Item("AvgSales"), "#,##0.00")
                    dg1.Item(5, i).Value = Format(dt.Rows(i).Item("SCD"), "#,##0.00")

                Next
            End If
            dt = Nothing
            clsRpt = Nothing
            ds = Nothing

            Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            ' The cursor is restored on failure as well, so an error never leaves the wait cursor
            ' showing.
            clsRpt = Nothing
            ds = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If Not e.RowIndex < 0 Then
                ' Writes the 1-based row number only when the cell differs, so repeated repaints
                ' do not keep setting the value. For example, row index 4 shows 5.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it, and its controls go with it.
        Me.Dispose()
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        Dim clsRpt As New clsReport
        Dim R As Integer = 0
        Dim i As Integer = 0
        Try
            With SFD
                .FileName = ""
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With

            If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ds As DataSet = clsRpt.GET_STOCKONHAND(dtpDate1.Value, Trim(txtSearchBranchID.Text), Trim(txtSearchItemID.Text), "SCD DESC, AvgSales", 1000)
                ' A new package has no worksheets, so the Add branch runs. The sheet is named
                ' "branch-item" from the filter boxes, which gives just "-" when both are blank.
                Using xlPackage As New ExcelPackage
                Dim WSh As ExcelWorksheet
                With xlPackage.Workbook

                    If .Worksheets.Count > 0 Then
                        WSh = .Worksheets.Item(1)
                    Else
                        WSh = .Worksheets.Add(Trim(txtSearchBranchID.Text) & "-" & Trim(txtSearchItemID.Text))
                    End If

                    'get header 
                    For Each col In ds.Tables(0).Columns
                        ' Column names go in row 1. EPPlus cell indexes start at 1, which is why i
                        ' is incremented before use.
                        i += 1
                        WSh.Cells(1, i).Value = col.ColumnName
                    Next

                    ' R counts data rows and i restarts for each row. The data starts at row R + 1
                    ' so that it sits below the header.
                    For Each r0 In ds.Tables(0).Rows

                        R += 1
                        i = 0
                        For Each c In ds.Tables(0).Columns
                            i += 1

                            ' Formats each cell by its column type: DateTime columns get a date
                            ' format, Double columns get thousands separators, and every other
                            ' type is forced to text with "@".
                            If c.DataType.Equals(System.Type.GetType("System.DateTime")) Then
                                WSh.Cells(R + 1, i).Style.Numberformat.Format = "yyyy-mm-dd"
                            ElseIf c.DataType.Equals(System.Type.GetType("System.Double")) Then
                                WSh.Cells(R + 1, i).Style.Numberformat.Format = "#,##0.00"
                            Else
                                WSh.Cells(R + 1, i).Style.Numberformat.Format = "@"
                            End If
                            ' Database nulls are written as the literal text "NULL" rather than
                            ' left as empty cells.
                            WSh.Cells(R + 1, i).Value = IIf(IsDBNull(r0(c.ColumnName)), "NULL", r0(c.ColumnName))

                        Next
                    Next

                    ' SaveAs writes to the path chosen in the dialog. A failure here falls through
                    ' to the outer Catch, so the success message is skipped.
                    xlPackage.SaveAs(New FileInfo(SFD.FileName))
                    MsgBox("Create Report Success", MsgBoxStyle.Information)
                    Try
                        ' Opens the saved file in its associated application. Any failure is
                        ' ignored, because the file has already been saved and reported.
                        System.Diagnostics.Process.Start(SFD.FileName)
                    Catch ex As Exception

                    End Try

                End With
                End Using
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearchBranchID_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtSearchBranchID.LostFocus
        ' Looking the ID up again when focus leaves the box keeps the name in step with a typed or
        ' edited ID.
        GetBranchInfo(txtSearchBranchID, txtSearchBranchName)
    End Sub

    Private Sub txtSearchItemID_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtSearchItemID.LostFocus
        GetItemInfo(txtSearchItemID, txtSearchItemName)
    End Sub
End Class
