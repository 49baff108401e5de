' Lists debit notes for a date range and search text in the grid dg1, and opens a detail form to
' add, edit or view one, or deletes the selected one. The date pickers, search box and search
' button all call InsertGrid, which reloads the grid from clsTransaction.GET_DN1. It then calls
' dg1_CurrentCellChanged so that txtID and the button states match the current row. txtID holds
' the selected note number that the edit and delete handlers read, and a posted row turns Edit
' into View and disables Delete.
Option Explicit On

Public Class frmTrn_DebitNote
    Private Sub frmTrn_DebitNote_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmTrn_DebitNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtSearch.Text = ""
            ' Builds the text "01-<month name>-<year>" from the server time, so the start date is
            ' the first day of the server's current month; the text is converted to a date by the
            ' picker's Value setter.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime), False) & "-" & Year(pc_GetServerDateTime)
            ' Adds one month to the first day and then goes back one day to get the month's last
            ' day, e.g. the first of February gives the first of March, minus one day, which is
            ' the last day of February.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, (DateAdd(DateInterval.Month, 1, dtpDate1.Value)))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub InsertGrid()
        Dim objCls As New clsTransaction
        Dim dt As DataSet
        Dim i As Integer
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Only the date range and the trimmed search text are passed; the three empty strings
            ' leave those filters unset.
            dt = objCls.GET_DN1(dtpDate1.Value, dtpDate2.Value, "", "", "", Trim(txtSearch.Text))

            ' The grid is cleared before the rebuild, so index i always matches the row just
            ' added.
            dg1.Rows.Clear()

            If dt.Tables(0).Rows.Count > 0 Then
                For i = 0 To dt.Tables(0).Rows.Count - 1
                    dg1.Rows.Add()
                    ' A null StsPosted counts as 0, so only a value of 1 ticks the Post column;
                    ' dg1_CurrentCellChanged reads this tick.
                    dg1.Item(dg1_Post.Index, i).Value = IIf(pc_FixNull(dt.Tables(0).Rows(i).Item("StsPosted"), 0) = 1, True, False)
                    ' Concatenating "" turns a DBNull into an empty string before Trim.
                    dg1.Item(dg1_DNNo.Index, i).Value = Trim(dt.Tables(0).Rows(i).Item("DNNo") & "")
                    dg1.Item(dg1_DNDate.Index, i).Value = Format(dt.Tables(0).Rows(i).Item("DNDate"), "dd-MMM-yyyy")
                    dg1.Item(dg1_Supplier.Index, i).Value = Trim(dt.Tables(0).Rows(i).Item("SupplierID") & "") & "- " & Trim(dt.Tables(0).Rows(i).Item("SupplierName") & "")
                    dg1.Item(dg1_PurInvNo.Index, i).Value = Trim(dt.Tables(0).Rows(i).Item("PInvNo") & "")
                    dg1.Item(dg1_PurInvDate.Index, i).Value = Format(dt.Tables(0).Rows(i).Item("PInvDate"), "dd-MMM-yyyy")
                    ' Rounds to whole units with thousands separators, e.g. 1234567.6 shows as
                    ' "1,234,568".
                    dg1.Item(dg1_Amount.Index, i).Value = Format(dt.Tables(0).Rows(i).Item("Amount"), "#,##0")
                    dg1.Item(dg1_Remark.Index, i).Value = Trim(dt.Tables(0).Rows(i).Item("Remark") & "")
                    ' An audit cell is filled only when its user name is present, so rows without
                    ' that action leave the cell blank.
                    If Trim(pc_FixNull(dt.Tables(0).Rows(i).Item("EntryUser"), "")) <> "" Then dg1.Item(dg1_Entry.Index, i).Value = Trim(dt.Tables(0).Rows(i).Item("EntryUser")) & ", " & Format(dt.Tables(0).Rows(i).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(dt.Tables(0).Rows(i).Item("UpdateUser"), "")) <> "" Then dg1.Item(dg1_Update.Index, i).Value = Trim(dt.Tables(0).Rows(i).Item("UpdateUser")) & ", " & Format(dt.Tables(0).Rows(i).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(dt.Tables(0).Rows(i).Item("PostedUser"), "")) <> "" Then dg1.Item(dg1_PostedBy.Index, i).Value = Trim(dt.Tables(0).Rows(i).Item("PostedUser")) & ", " & Format(dt.Tables(0).Rows(i).Item("PostedDate"), "dd-MMM-yyyy HH:mm")
                Next
            End If

            ' Called directly so txtID and the Edit/Delete buttons reflect the current row after
            ' the reload; on an empty grid txtID stays empty, so edit and delete exit early.
            Call dg1_CurrentCellChanged(dg1, Nothing)

            objCls = Nothing
            dt = Nothing

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objCls = Nothing
            dt = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim obForm As New frmTrn_DebitNoteDetail
        Try
            ' Stops before opening the detail form if the user lacks insert rights.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            ' The form is shown only when SetFormDetail succeeds; add mode passes no note number.
            If obForm.SetFormDetail(FormModeEnum.Enum_Add, "", "") = True Then obForm.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim obForm As New frmTrn_DebitNoteDetail
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The mode comes from the button caption set in dg1_CurrentCellChanged: "&Edit"
            ' upper-cased to "&EDIT" gives Edit mode, and "&View" gives View mode for posted
            ' notes.
            If obForm.SetFormDetail(CInt(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View)), Trim(txtID.Text), Me.Name) = True Then
                obForm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim obj As clsTransaction
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are you sure to Delete This Debit Note : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Debit Note") = vbYes Then
                obj = New clsTransaction
                ' A False result is reported as a posted note; the grid reloads only after a
                ' successful delete.
                If obj.DELETE_DN(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    Call InsertGrid()
                Else
                    MsgBox("Debit Note can not Delete" & vbCr & "Debit Note had been posted", MsgBoxStyle.Information)
                End If
                obj = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Reuses the edit path, so a double-click gets the same permission check and the same
            ' Edit or View choice.
            Call btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim objCls As New clsTransaction
        ' Errors are ignored, e.g. when there is no current row.
        On Error Resume Next
        ' Cleared first so that a failed read leaves no stale number from an earlier row.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(dg1_DNNo.Index, dg1.CurrentRow.Index).Value)

        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        ' A ticked Post cell makes the note view-only and blocks deletion.
        If dg1.Item(dg1_Post.Index, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Keeps the row-number column equal to the row position plus one; it is written only
            ' when it differs, so an unchanged row is not set again on every paint.
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(dg1_No.Index).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(dg1_No.Index).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter reloads the grid with the current search text.
            If Asc(e.KeyChar) = Keys.Enter Then
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' An end date earlier than the start pulls the start back to it, e.g. a start on
                ' the 10th and an end on the 5th become both the 5th, so GET_DN1 never gets an
                ' inverted range.
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Applies the same range rule when focus leaves the picker, without reloading.
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' The start date is the one moved here as well, even though the end date was the one
            ' edited.
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearchItem.Click
        ' Reloads with the current dates and search text.
        Call InsertGrid()
    End Sub

End Class
