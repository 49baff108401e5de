''' <summary>
''' Lists own-use transactions for a date range and search text, showing their headers in dg1 and
''' the selected transaction's item lines in dg2. InsertGrid loads the headers through
''' clsTransaction.GET_OWNUSE1 and then runs dg1_CurrentCellChanged. That handler copies the
''' selected number into txtID, reloads dg2 through InsertGridDetail, and sets the edit and delete
''' buttons from the row's posted flag. Add, Edit/View and Delete each call pc_IsUserValid first.
''' Edit and Delete act on txtID, so they rely on the selection handler having run. The date
''' handlers keep the start date no later than the end date.
''' </summary>
Public Class frmTrn_OwnUse
    Private Sub frmTrn_OwnUse_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmTrn_OwnUse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' Builds the text "01-<month name>-<year>" from the server clock and assigns it to a
            ' date value, so it depends on a string-to-date conversion that can read the month
            ' name. For example, a server date of the 17th of March gives the 1st of March.
            dtpDate1.Value = "01-" & MonthName(Month(pc_GetServerDateTime)) & "-" & Year(pc_GetServerDateTime)
            ' Finds the last day of the start month by adding one month and taking away one day.
            ' For example, the 1st of February becomes the 1st of March and then the last day of
            ' February, which also covers leap years.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Public Sub InsertGrid()
        Dim objTrn As New clsTransaction
        Dim dsTrn As DataSet
        Dim dtTrn As DataTable
        Dim iCount As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first makes each search replace the grid instead of appending. Rows are
            ' added one per loop step, so iCount always matches the new row's index.
            dg1.Rows.Clear()
            ' The third filter argument is always passed empty, and the search text is trimmed
            ' before it is sent.
            dsTrn = objTrn.GET_OWNUSE1(dtpDate1.Value, dtpDate2.Value, "", Trim(txtSearch.Text))
            dtTrn = dsTrn.Tables(0)
            If dtTrn.Rows.Count > 0 Then
                For iCount = 0 To dtTrn.Rows.Count - 1
                    dg1.Rows.Add()
                    ' Column 0 is left for the row number painted in dg1_RowPrePaint. Column 1
                    ' holds the posted flag: a StsPosted value of 1 gives True, and anything else,
                    ' including a null mapped to 0 by pc_FixNull, gives False.
                    dg1.Item(1, iCount).Value = IIf(pc_FixNull(dtTrn.Rows(iCount).Item("StsPosted"), 0) = 1, True, False)
                    dg1.Item(2, iCount).Value = Trim(dtTrn.Rows(iCount).Item("OwnUseNo") & "")
                    dg1.Item(3, iCount).Value = Format(dtTrn.Rows(iCount).Item("OwnUseDate"), "dd-MMM-yyyy")
                    dg1.Item(4, iCount).Value = Trim(dtTrn.Rows(iCount).Item("BranchID") & "") & "- " & Trim(dtTrn.Rows(iCount).Item("BranchName") & "")
                    dg1.Item(5, iCount).Value = Format(dtTrn.Rows(iCount).Item("Total"), "#,##0")
                    dg1.Item(6, iCount).Value = Trim(dtTrn.Rows(iCount).Item("Remark") & "")
                    ' Each audit column is filled only when its user field is non-blank, so a
                    ' record never updated or posted keeps those cells empty.
                    If Trim(pc_FixNull(dtTrn.Rows(iCount).Item("EntryUser"), "")) <> "" Then dg1.Item(7, iCount).Value = Trim(dtTrn.Rows(iCount).Item("EntryUser")) & ", " & Format(dtTrn.Rows(iCount).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(dtTrn.Rows(iCount).Item("UpdateUser"), "")) <> "" Then dg1.Item(8, iCount).Value = Trim(dtTrn.Rows(iCount).Item("UpdateUser")) & ", " & Format(dtTrn.Rows(iCount).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(dtTrn.Rows(iCount).Item("PostedUser"), "")) <> "" Then dg1.Item(9, iCount).Value = Trim(dtTrn.Rows(iCount).Item("PostedUser")) & ", " & Format(dtTrn.Rows(iCount).Item("PostedDate"), "dd-MMM-yyyy HH:mm")
                Next
            End If
            dtTrn = Nothing
            ' Runs the selection handler by hand so that txtID, dg2 and the buttons match the
            ' reloaded grid. When the grid is empty, the handler leaves txtID blank.
            Call dg1_CurrentCellChanged(dg1, Nothing)
            objTrn = Nothing
            dsTrn = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objTrn = Nothing
            dsTrn = Nothing
            Me.Cursor = Cursors.Default
        End Try


    End Sub
    Private Sub InsertGridDetail()
        Dim objTrn As New clsTransaction
        Dim dsTrn As DataSet
        Dim dtTrn As DataTable
        Dim iCount As Integer
        Dim strID As String
        Try
            strID = Trim(txtID.Text)
            dg2.Rows.Clear()
            ' A blank ID leaves dg2 empty and skips the query. This is what happens when dg1 has
            ' no current row.
            If strID = "" Then Exit Sub
            dsTrn = objTrn.GET_OWNUSE2(strID, "")
            dtTrn = dsTrn.Tables(0)
            If dtTrn.Rows.Count > 0 Then
                For iCount = 0 To dtTrn.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2.Item(1, iCount).Value = Trim(dtTrn.Rows(iCount).Item("ItemID"))
                    dg2.Item(2, iCount).Value = Trim(dtTrn.Rows(iCount).Item("ItemName"))
                    ' Quantity, cost and subtotal are shown as whole numbers with thousands
                    ' separators. For example, 1234.6 is shown as 1,235.
                    dg2.Item(3, iCount).Value = Format(dtTrn.Rows(iCount).Item("Qty"), "#,##0")
                    dg2.Item(4, iCount).Value = Trim(dtTrn.Rows(iCount).Item("UOM"))
                    dg2.Item(5, iCount).Value = Format(dtTrn.Rows(iCount).Item("COGS"), "#,##0")
                    dg2.Item(6, iCount).Value = Format(dtTrn.Rows(iCount).Item("SubTotal"), "#,##0")
                Next
            End If
            dtTrn = Nothing
            objTrn = Nothing
            dsTrn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objTrn = Nothing
            dsTrn = Nothing
        End Try

    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frmTrnOwnUseDetail As New frmTrn_OwnUseDetail
        Try
            ' Insert rights are checked before the detail form is opened. The final True argument
            ' goes to pc_IsUserValid as is.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            ' Mode 1 with an empty ID and caller opens a blank entry. The detail form is shown
            ' only when SetFormDetail returns True.
            If frmTrnOwnUseDetail.SetFormDetail(1, "", "") = True Then frmTrnOwnUseDetail.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frmTrnOwnUseDetail As New frmTrn_OwnUseDetail
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The mode is read from the button caption, which dg1_CurrentCellChanged sets to
            ' "&View" for posted rows. So a posted transaction opens in view mode, and any other
            ' row opens in edit mode.
            If frmTrnOwnUseDetail.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) = True Then frmTrnOwnUseDetail.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objTrn As clsTransaction
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are you sure to Delete This Own Use Transaction : " & Trim(txtID.Text) & " ?", vbYesNo Or vbQuestion, "Delete Own Use Transaction") = vbYes Then
                objTrn = New clsTransaction
                ' Any False result from DELETE_OWNUSE is reported to the user as the transaction
                ' having been posted. On success, InsertGrid reloads the list and, through it, the
                ' selection and detail grid.
                If objTrn.DELETE_OWNUSE(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", vbInformation)
                    Call InsertGrid()
                Else
                    MsgBox("Own Use Transaction can not Delete" & vbCr & "" & ("Own Use Transaction had been posted"), MsgBoxStyle.Information)
                End If
                objTrn = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-clicking goes through the same path as the button, so it passes the same
            ' rights check and the same Edit/View choice.
            Call btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim objTrn As New clsTransaction

        ' When dg1 has no current row, reading CurrentRow.Index raises an error. Execution then
        ' resumes at the next statement, so txtID stays as the blank set just before, and
        ' InsertGridDetail clears dg2.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        Call InsertGridDetail()
        ' The buttons are reset to their unposted state first and changed only when column 1 holds
        ' True.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True
        If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Writes the 1-based row number into column 0 only when it differs from what is shown,
            ' so a repaint with correct numbers does not set cell values again. For example, row
            ' index 0 shows 1.
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString((e.RowIndex + 1)) Then dg1.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Numbers the detail rows the same way as dg1.
            If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString((e.RowIndex + 1)) Then dg2.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is the Enter key, which runs the search.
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
                ' If the end date is earlier than the start date, the start date is pulled back to
                ' it before searching, which leaves a one-day range. For example, a start of the
                ' 10th and an end of the 5th both become the 5th.
                If DateTime.Compare(dtpDate2.Value, dtpDate1.Value) < 0 Then dtpDate1.Value = dtpDate2.Value
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' The same clamp is applied on leaving the field, but the grid is not reloaded.
            If DateTime.Compare(dtpDate2.Value, dtpDate1.Value) < 0 Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If DateTime.Compare(dtpDate2.Value, dtpDate1.Value) < 0 Then dtpDate1.Value = dtpDate2.Value
                Call InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            ' Moves the start date rather than the end date, whichever picker was edited.
            If DateTime.Compare(dtpDate2.Value, dtpDate1.Value) < 0 Then dtpDate1.Value = dtpDate2.Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' The search button performs the same reload as pressing Enter.
        Call InsertGrid()
    End Sub
End Class
