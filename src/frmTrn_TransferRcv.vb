''' <summary>
''' Lists stock-transfer headers for the current branch within a date range and optional search
''' text, and shows the item lines of whichever header row is current. Loading sets the range to the
''' server's current month. Pressing Enter in the search box or either date picker, or clicking the
''' search button, calls InsertGrid, which refills dg1 and then calls dg1_CurrentCellChanged itself.
''' That handler copies the selected transfer number into txtID, which InsertGridDetail reads to
''' fill dg2, so txtID is the state the two grids share. In both grids, column 0 holds a row number
''' set during painting, and data starts at column 1.
''' </summary>
Public Class frmTrn_TransferRcv

    Private Sub frmTrn_TransferRcv_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub frmTrn_TransferRcv_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            txtSearch.Text = ""
            ' Sets the start of the range to day 1 of the server's current month by building a
            ' "01-<month name>-<year>" string and parsing it.
            dtpDate1.Value = CDate("01-" & MonthName(Month(pc_GetServerDateTime()), False) & "-" & Year(pc_GetServerDateTime()))
            ' End of range is the start plus one month minus one day, so 1 Feb becomes 1 Mar and
            ' then 29 Feb in a leap year.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub InsertGrid()
        Dim mdt As DataTable
        Dim mds As DataSet
        Dim moTranx As New clsTransaction
        Dim i As Integer

        Try

            Cursor = Cursors.WaitCursor
            dg1.Rows.Clear()

            ' Only the date range, the session branch G_strBranchID and the trimmed search text
            ' vary here; every other argument is a fixed empty string or False.
            mds = moTranx.GET_TRANSFER1("", "", dtpDate1.Value, dtpDate2.Value, "", "", "", G_strBranchID, Trim(txtSearch.Text), "", False, False, "", False, False)
            mdt = mds.Tables(0)
            If mdt.Rows.Count > 0 Then
                For i = 0 To mdt.Rows.Count - 1
                    ' Rows are added and then filled by index i, which matches the row index only
                    ' because dg1 was cleared above; column 0 is left for the row number from
                    ' dg1_RowPrePaint.
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(mdt.Rows(i).Item("TransNo") & "")
                    dg1.Item(2, i).Value = Format(mdt.Rows(i).Item("TransDate"), "dd-MMM-yyyy")
                    dg1.Item(3, i).Value = Format(mdt.Rows(i).Item("TransTerimaDate"), "dd-MMM-yyyy")
                    ' Appending "" turns a DBNull field into an empty string before Trim, and the
                    ' branch is shown as "ID- Name".
                    dg1.Item(4, i).Value = Trim(mdt.Rows(i).Item("BranchIDKirim") & "") & "- " & Trim(mdt.Rows(i).Item("BranchNameKirim") & "")
                    dg1.Item(5, i).Value = Trim(mdt.Rows(i).Item("BranchIDTerima") & "") & "- " & Trim(mdt.Rows(i).Item("BranchNameTerima") & "")
                    dg1.Item(6, i).Value = Trim(mdt.Rows(i).Item("ReceiveBy") & "")
                    dg1.Item(7, i).Value = Format(mdt.Rows(i).Item("Amount"), "#,##0")
                    dg1.Item(8, i).Value = Trim(mdt.Rows(i).Item("Remark") & "")
                    ' The audit column is filled only when a user is recorded; otherwise the cell
                    ' stays blank and the date field is not formatted.
                    If Trim(pc_FixNull(mdt.Rows(i).Item("EntryUser"), "")) <> "" Then
                        dg1.Item(9, i).Value = Trim(mdt.Rows(i).Item("EntryUser")) & ", " & Format(mdt.Rows(i).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(mdt.Rows(i).Item("UpdateUser"), "")) <> "" Then
                        dg1.Item(10, i).Value = Trim(mdt.Rows(i).Item("UpdateUser")) & ", " & Format(mdt.Rows(i).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                Next
            End If
            mdt = Nothing

            ' Refreshes the detail grid for the current row after reloading. If no rows were
            ' found, CurrentRow is Nothing, so txtID stays empty and dg2 ends up cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            moTranx = Nothing
            mds = Nothing

            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
            moTranx = Nothing
            mds = Nothing
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub InsertGridDetail()
        Dim mdt As DataTable
        Dim mds As DataSet
        Dim moTranx As New clsTransaction
        Dim strID As String
        Dim i As Integer

        Try

            strID = Trim(txtID.Text)
            dg2.Rows.Clear()

            ' With no transfer selected, dg2 is left empty and no query is made.
            If strID = "" Then Exit Sub

            mds = moTranx.GET_TRANSFER2(strID, "")
            mdt = mds.Tables(0)
            If mdt.Rows.Count > 0 Then
                For i = 0 To mdt.Rows.Count - 1
                    dg2.Rows.Add()

                    ' Fills columns 1 to 6 of dg2 with item, name, quantity, unit, cost and
                    ' subtotal, with numbers formatted without decimals.
                    dg2.Item(1, i).Value = Trim(mdt.Rows(i).Item("ItemID"))
                    dg2.Item(2, i).Value = Trim(mdt.Rows(i).Item("ItemName"))
                    dg2.Item(3, i).Value = Format(mdt.Rows(i).Item("Qty"), "#,##0")
                    dg2.Item(4, i).Value = Trim(mdt.Rows(i).Item("UOM"))
                    dg2.Item(5, i).Value = Format(mdt.Rows(i).Item("COGS"), "#,##0")
                    dg2.Item(6, i).Value = Format(mdt.Rows(i).Item("SubTotal"), "#,##0")
                Next
            End If
            mdt = Nothing

            moTranx = Nothing
            mds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
            moTranx = Nothing
            mds = Nothing
        End Try

    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            ' The caller must pass the permission check for inserting on this form, or the entry
            ' dialog is not opened.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub
            ' Opens modally; the list is not reloaded when the dialog closes, so a new transfer
            ' appears only after the next search.
            My.Forms.frmTrn_TransferRcvDetail.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged
        ' Errors are ignored so that an empty grid (CurrentRow Nothing) just leaves txtID blank
        ' and still reaches InsertGridDetail.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertGridDetail()
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number only when it differs, so painting does not rewrite
                ' an unchanged cell; row index 0 shows 1.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Same row numbering as dg1, applied to the detail grid.
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is Enter; any other key just types into the box without querying.
            If Asc(e.KeyChar) = 13 Then
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' If the end date is before the start, the start is pulled back to the end, so a
                ' start on the 10th and an end on the 5th become a single-day range on the 5th
                ' before querying.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(sender As Object, e As EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Same range correction on leaving the picker, but without running the query.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(sender As Object, e As EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(sender As Object, e As EventArgs) Handles btnSearchItem.Click
        ' Runs the same query that Enter triggers in the filter fields.
        InsertGrid()
    End Sub
End Class
