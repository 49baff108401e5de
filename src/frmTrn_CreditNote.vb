''' <summary>
''' Lists credit notes between two dates, filtered by the search text, and lets the user add, edit,
''' view or delete them. InsertGrid loads the rows from clsTransaction.GET_CN1 into dg1, then calls
''' dg1_CurrentCellChanged so that txtID holds the selected credit note number and the Edit/Delete
''' buttons match that row's posted status. Add, Edit and Delete first check the user's rights
''' through pc_IsUserValid, then open frmTrn_CreditNoteDetail or delete and reload. The grid is
''' filled only when Enter is pressed in the search box or a date picker, or when the search button
''' is clicked, not on load.
''' </summary>
Public Class frmTrn_CreditNote

    Private Sub frmTrn_CreditNote_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmTrn_CreditNote_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            txtSearch.Text = ""
            ' Builds the first day of the current server month: a server time in mid-March gives
            ' "01-March-<year>", which CDate parses.
            dtpDate1.Value = CDate("01" & "-" & MonthName(Month(pc_GetServerDateTime), False) & "-" & Year(pc_GetServerDateTime))
            ' Adds one month and then subtracts one day to get the last day of that month, so 1
            ' February becomes 1 March and then 28 or 29 February.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Sub InsertGrid()
        Dim ds As DataSet, clsT As New clsTransaction, I As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The search text is trimmed before it is passed; the three empty arguments are passed
            ' as they stand.
            ds = clsT.GET_CN1(dtpDate1.Value, dtpDate2.Value, "", "", "", Trim(txtSearch.Text))
            dg1.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Column 1 is the posted flag. pc_FixNull defaults to 0, so a null
                        ' StsPosted shows as unposted. Column 0 is left for the row number that
                        ' RowPrePaint writes.
                        dg1(1, I).Value = IIf(pc_FixNull(.Rows(I)("StsPosted"), 0) = 1, True, False)
                        ' Column 2 holds the credit note number that dg1_CurrentCellChanged copies
                        ' into txtID. Appending "" turns DBNull into an empty string before Trim.
                        dg1(2, I).Value = Trim(.Rows(I)("CNNo") & "")
                        dg1(3, I).Value = Format(.Rows(I)("CNDate"), "dd-MMM-yyyy")
                        dg1(4, I).Value = Trim(.Rows(I)("CustomerID") & "") & "- " & Trim(.Rows(I)("CustomerName") & "")
                        dg1(5, I).Value = Trim(.Rows(I)("SInvNo") & "")
                        dg1(6, I).Value = Format(.Rows(I)("SInvDate"), "dd-MMM-yyyy")
                        ' The format has thousands separators and no decimals, so 1234567.6 shows
                        ' as "1,234,568".
                        dg1(7, I).Value = Format(.Rows(I)("Amount"), "#,##0")
                        dg1(8, I).Value = Trim(.Rows(I)("Remark") & "")
                        ' The audit columns 9 to 11 are filled as "user, dd-MMM-yyyy HH:mm" only
                        ' when that user name is present; otherwise the cell stays blank.
                        If Trim(pc_FixNull(.Rows(I)("EntryUser"), "")) <> "" Then
                            dg1(9, I).Value = Trim(.Rows(I)("EntryUser")) & ", " & Format(.Rows(I)("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(I)("UpdateUser"), "")) <> "" Then
                            dg1(10, I).Value = Trim(.Rows(I)("UpdateUser")) & ", " & Format(.Rows(I)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(I)("PostedUser"), "")) <> "" Then
                            dg1(11, I).Value = Trim(.Rows(I)("PostedUser")) & ", " & Format(.Rows(I)("PostedDate"), "dd-MMM-yyyy HH:mm")
                        End If
                    Next
                End If
            End With
            ' Syncs txtID and the Edit/Delete buttons with the current row after the reload. With
            ' no rows, that handler's errors are ignored and txtID stays empty.
            dg1_CurrentCellChanged(dg1, Nothing)
            clsT = Nothing
            ds = Nothing
            ' The cursor is restored on both the success and the error path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsT = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        Dim frm As New frmTrn_CreditNoteDetail
        Try
            'Check User Previleges
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            ' Add mode passes empty ID and form-name arguments; the detail form is shown only if
            ' SetFormDetail returns True.
            If frm.SetFormDetail(FormModeEnum.Enum_Add, "", "") = True Then frm.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit.Click
        Dim frm As New frmTrn_CreditNoteDetail
        Try
            'Check User Previleges
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            ' An empty txtID means no row is selected, so nothing is opened.
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The mode follows the button caption: if its first five characters, upper-cased,
            ' equal "&EDIT", the form opens in Edit mode; otherwise, as with the "&View" caption
            ' set for posted rows, it opens in View mode.
            If frm.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) = True Then frm.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        Dim clsT As clsTransaction
        Try
            'Check User Previleges
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are you sure to Delete This Credit Note : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Credit Note") = MsgBoxResult.Yes Then
                clsT = New clsTransaction()
                ' On True the grid is reloaded; on False only a message is shown and the grid is
                ' left unchanged.
                If clsT.DELETE_CN(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Credit Note can not Delete" & vbCr & "Credit Note had been posted", MsgBoxStyle.Information)
                End If
                clsT = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click reuses the Edit handler, so the same rights check and mode choice
            ' apply.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim clsT As New clsTransaction
        ' Errors are ignored from here on, such as when dg1 has no current row.
        On Error Resume Next
        ' txtID is cleared first, so if reading the row fails it stays empty and Edit/Delete exit
        ' early.
        txtID.Text = ""
        txtID.Text = Trim(dg1(2, dg1.CurrentRow.Index).Value)
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        ' Posted rows become view-only: the caption changes to "&View", which btnEdit_Click reads
        ' to choose View mode, and Delete is disabled.
        If dg1(1, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If
        clsT = Nothing
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Writes one-based row numbers into column 0, so row index 0 shows 1. The cell is
            ' written only when its value differs, which avoids rewriting it on every repaint.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Key code 13 is Enter, which reloads the grid.
            If Asc(e.KeyChar) = 13 Then
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.TextChanged
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                ' If To is earlier than From, From is pulled down to To before the reload; for
                ' example, From on the 20th and To on the 10th both become the 10th.
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value 'The To Date cannot less than From Date
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(sender As Object, e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Applies the same From/To adjustment when focus leaves the picker, without reloading.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value 'The To Date cannot less than From Date
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value 'The To Date cannot less than From Date
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_LostFocus(sender As Object, e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' Keeps From no later than To when focus leaves the To picker; this handler does not
            ' reload the grid.
            If dtpDate2.Value < dtpDate1.Value Then dtpDate1.Value = dtpDate2.Value 'The To Date cannot less than From Date
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchItem.Click
        ' Reloads the grid with the current dates and search text.
        InsertGrid()
    End Sub

End Class
