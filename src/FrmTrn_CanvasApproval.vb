''' <summary>
''' Lists canvassing headers for a date range and search text in dg1, and shows the item lines of
''' the selected header in dg2. Loading sets the range to the current server month. Pressing Enter
''' in the search box or a date picker, or clicking the search button, calls InsertGrid, which
''' refills dg1 and then runs the current-cell handler, so txtID and dg2 follow the selected row.
''' InsertGridDetail reads the header number only from txtID, so txtID must be set before dg2 is
''' filled. Row numbers in column 0 of both grids are written while rows paint, not while they are
''' filled.
''' </summary>
Public Class FrmTrn_CanvasApproval

    Private Sub FrmTrn_CanvasApproval_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub FrmTrn_CanvasApproval_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtSearch.Text = ""
            ' Builds a text such as "01-March-" plus the year from the server time and parses it
            ' with CDate, so the result depends on the current culture accepting month names.
            dtpDate1.Value = CDate("01-" & MonthName(Month(pc_GetServerDateTime)) & "-" & CStr(Year(pc_GetServerDateTime)))
            ' Adds one month and then subtracts one day to reach the month's last day, so the
            ' first of February becomes 1 March and then 28 or 29 February.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertGrid()
        Dim I As Integer
        Dim ObjTrans As New clsTransaction
        Dim DS As DataSet

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing is required because each new row is addressed by the loop index I, which
            ' equals the new row's index only when the grid starts empty.
            dg1.Rows.Clear()

            ' Only the two dates and the trimmed search text are passed; every other argument is
            ' empty or False.
            DS = ObjTrans.GET_CANVAS1("", "", dtpDate1.Value, dtpDate2.Value, "", "", "", "", Trim(txtSearch.Text), "", False, False, "", False, "")

            With DS.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        ' Column 0 is left unset here and is numbered in dg1_RowPrePaint.
                        dg1.Rows.Add()
                        dg1.Item(1, I).Value = Trim(.Rows(I)("CanvassingNo") & "")
                        dg1.Item(2, I).Value = Format(.Rows(I)("CanvassingDate"), "dd-MMM-yyyy")
                        dg1.Item(3, I).Value = Format(.Rows(I)("CanvassingSendDate"), "dd-MMM-yyyy")
                        ' Appending "" turns DBNull into an empty string before Trim, so missing
                        ' branch IDs or names give "- " instead of an error.
                        dg1.Item(4, I).Value = Trim(.Rows(I)("BranchIDSend") & "") & "- " & Trim(.Rows(I)("BranchNameSend") & "")
                        dg1.Item(5, I).Value = Trim(.Rows(I)("BranchIDReceive") & "") & "- " & Trim(.Rows(I)("BranchNameReceive") & "")
                        ' The posted column is filled only when PostedUser is non-blank; otherwise
                        ' it stays empty. Entry and update columns follow the same rule.
                        If Trim(pc_FixNull(.Rows(I)("PostedUser"), "")) <> "" Then
                            dg1.Item(6, I).Value = Trim(.Rows(I)("PostedUser") & "") & ", " & Format(.Rows(I)("PostedDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        ' "#,##0" rounds to a whole number with group separators, so 1234567.6
                        ' shows as "1,234,568".
                        dg1.Item(7, I).Value = Format(.Rows(I)("Amount"), "#,##0")
                        dg1.Item(8, I).Value = Trim(.Rows(I)("Remark") & "")
                        If Trim(pc_FixNull(.Rows(I)("EntryUser"), "")) <> "" Then
                            dg1.Item(9, I).Value = Trim(.Rows(I)("EntryUser")) & ", " & Format(.Rows(I)("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(I)("UpdateUser"), "")) <> "" Then
                            dg1.Item(10, I).Value = Trim(.Rows(I)("UpdateUser")) & ", " & Format(.Rows(I)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If
                    Next
                End If
            End With
            ' Called directly so txtID and dg2 match the current row after the refill; with an
            ' empty result there is no current row, txtID stays blank and dg2 is cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            ObjTrans = Nothing
            DS = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
            ObjTrans = Nothing
            DS = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the item lines of the header whose number is in txtID into dg2.
    ''' </summary>
    Private Sub InsertGridDetail()
        Dim I As Integer
        Dim ObjTrans As New clsTransaction
        Dim DS As DataSet
        Dim ImportNo As String

        Try
            ImportNo = Trim(txtID.Text)
            ' Cleared before the blank check so lines from a previously selected header do not
            ' remain when no header is selected.
            dg2.Rows.Clear()

            If ImportNo = "" Then
                Exit Sub
            End If

            DS = ObjTrans.GET_CANVAS2(ImportNo, "")

            With DS.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        ' Unlike InsertGrid these fields have no & "", so a DBNull value makes
                        ' Trim throw and the error is shown by the Catch below.
                        dg2.Item(1, I).Value = Trim(.Rows(I)("ItemID"))
                        dg2.Item(2, I).Value = Trim(.Rows(I)("ItemName"))
                        dg2.Item(3, I).Value = Format(.Rows(I)("Qty"), "#,##0")
                        dg2.Item(4, I).Value = Trim(.Rows(I)("UOM"))
                        dg2.Item(5, I).Value = Format(.Rows(I)("COGS"), "#,##0")
                        dg2.Item(6, I).Value = Format(.Rows(I)("SubTotal"), "#,##0")
                    Next
                End If
            End With

            ObjTrans = Nothing
            DS = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
            ObjTrans = Nothing
            DS = Nothing
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' The insert permission check must pass before the detail form opens; on failure
            ' nothing else happens.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            ' Opened modally; this form's grids keep their contents until the next search.
            FrmTrn_CanvasApprovalDtl.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next

        ' Blanked first so txtID stays empty if reading the current row fails, which makes
        ' InsertGridDetail clear dg2 and exit.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)

        Call InsertGridDetail()
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Each painted row shows its index plus one, so row index 4 shows 5. The cell is
                ' written only when it differs, so repeated paints do not write the value again.
                If Convert.ToString(Me.dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString((e.RowIndex + 1)) Then Me.dg1.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(Me.dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString((e.RowIndex + 1)) Then Me.dg2.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is Enter; other keys are ignored.
            If Asc(e.KeyChar) = 13 Then
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' If the end date is before the start date, the start is pulled back to the end,
                ' so a start on the 20th with an end on the 10th becomes the 10th for both before
                ' searching.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Same clamp as on Enter, but without searching.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' Even when the end date is the one edited, the start date is the value that moves.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearchItem.Click
        ' Searches with the dates as they stand, without the start/end clamp used by the key
        ' handlers.
        Call InsertGrid()
    End Sub


End Class
