''' <summary>
''' Lists sales returns whose dates fall between dtpDate1 and dtpDate2 and that match the search
''' text, then shows the items of the selected one. InsertGrid fills dg1 from GET_SRET1 and then
''' calls dg1_CurrentCellChanged. That handler copies the selected return number into txtID, reloads
''' dg2 through InsertGridDetail, and sets the Edit/View caption and the Delete button from the
''' posted flag. btnEdit_Click reads that caption to choose the mode for frmTrn_SalesReturnDetail.
''' The date handlers keep the start date no later than the end date before reloading.
''' </summary>
Public Class frmTrn_SalesReturn
    Private Sub frmTrn_SalesReturn_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmTrn_SalesReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtSearch.Text = ""
            ' Builds the first day of the server's current month as text from the day, month name
            ' and year, and assigning it to the picker converts it to a Date.
            dtpDate1.Value = "01" & "-" & MonthName(Month(pc_GetServerDateTime())) & "-" & CStr(Year(pc_GetServerDateTime()))
            ' Gives the last day of the same month by going to the first of the next month and
            ' stepping back one day; in a 30-day month, the 1st goes to the 1st of the next month
            ' and back to the 30th.
            dtpDate2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtpDate1.Value))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Public Sub InsertGrid()
        Dim obj As New clsTransaction
        Dim ds As DataSet
        Dim i As Integer
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Only the two dates and the search text (seventh argument) are passed as filters; the
            ' other filter arguments stay empty.
            ds = obj.GET_SRET1(dtpDate1.Value, dtpDate2.Value, "", "", "", "", Trim(txtSearch.Text), "", "", "")
            ' The grid is emptied first, so grid row i always lines up with table row i in the
            ' loop.
            dg1.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Column 1 is True only when StsPosted is 1, and a null counts as 0 (not
                        ' posted); dg1_CurrentCellChanged reads this cell to lock posted returns.
                        dg1.Item(1, i).Value = IIf(pc_FixNull(.Rows(i)("StsPosted"), 0) = 1, True, False)
                        ' Appending "" turns a DBNull into an empty string before Trim.
                        dg1.Item(2, i).Value = Trim(.Rows(i)("SRetNo") & "")
                        dg1.Item(3, i).Value = Format(.Rows(i)("SRetDate"), "dd-MMM-yyyy")
                        dg1.Item(4, i).Value = Trim(.Rows(i)("DONo") & "")
                        ' A return may have no delivery order date, so the cell is left blank
                        ' instead of formatting a null.
                        If IsDBNull(.Rows(i)("DODate")) = True Then
                            dg1.Item(5, i).Value = ""
                        Else
                            dg1.Item(5, i).Value = Format(.Rows(i)("DODate"), "dd-MMM-yyyy")
                        End If
                        dg1.Item(6, i).Value = Trim(.Rows(i)("BranchID") & "") + "- " + Trim(.Rows(i)("BranchName") & "")
                        dg1.Item(7, i).Value = Trim(.Rows(i)("CustomerID") & "") + "- " + Trim(.Rows(i)("CustomerName") & "")
                        ' "#,##0.##" groups thousands and shows at most two decimals, so 1234.5
                        ' becomes "1,234.5" and 1000 becomes "1,000".
                        dg1.Item(8, i).Value = Format(pc_FixNull(.Rows(i)("FinalAmount"), 0), "#,##0.##")
                        dg1.Item(9, i).Value = Format(pc_FixNull(.Rows(i)("DiscRate"), 0), "0.##")
                        dg1.Item(10, i).Value = Format(pc_FixNull(.Rows(i)("DiscAmount1"), 0), "#,##0.##")
                        dg1.Item(11, i).Value = Trim(.Rows(i)("Remark") & "")
                        ' The audit columns are filled only when a user name is present; otherwise
                        ' they stay empty.
                        If Trim(pc_FixNull(.Rows(i)("EntryUser"), "")) <> "" Then
                            dg1.Item(12, i).Value = Trim(.Rows(i)("EntryUser")) & ", " & Format(.Rows(i)("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(i)("UpdateUser"), "")) <> "" Then
                            dg1.Item(13, i).Value = Trim(.Rows(i)("UpdateUser")) & ", " & Format(.Rows(i)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Trim(pc_FixNull(.Rows(i)("PostedUser"), "")) <> "" Then
                            dg1.Item(14, i).Value = Trim(.Rows(i)("PostedUser")) & ", " & Format(.Rows(i)("PostedDate"), "dd-MMM-yyyy HH:mm")
                        End If
                    Next i
                End If
            End With
            ' Called directly so that txtID, dg2 and the buttons match whatever row is current
            ' after the reload.
            dg1_CurrentCellChanged(dg1, Nothing)

            obj = Nothing
            ds = Nothing

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            obj = Nothing
            ds = Nothing

            ' The cursor is reset on the error path too, so a failed load does not leave the wait
            ' cursor showing.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub InsertGridDetail()
        Dim i As Integer
        Dim obj As New clsTransaction
        Dim ds As DataSet
        Dim _strNo As String

        Try

            ' txtID holds the return number that dg1_CurrentCellChanged copied from the selected
            ' row.
            _strNo = Trim(txtID.Text)

            dg2.Rows.Clear()
            ' dg2 is cleared before the empty check, so having no selection leaves the item grid
            ' empty.
            If _strNo = "" Then Exit Sub

            ds = obj.GET_SRET2(_strNo, "", "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(.Rows(i)("ItemID"))
                        dg2.Item(2, i).Value = Trim(.Rows(i)("ItemName"))
                        ' The quantity is shown without decimals, so any fraction is rounded in
                        ' the display.
                        dg2.Item(3, i).Value = Format(.Rows(i)("Qty"), "#,##0")
                        dg2.Item(4, i).Value = Trim(.Rows(i)("UOM"))

                    Next i
                End If
            End With
            obj = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            obj = Nothing
            ds = Nothing
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frm As New frmTrn_SalesReturnDetail
        Try
            ' Checks the insert right for this form before opening the detail form in Add mode
            ' with no number.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            ' The detail form is shown only when SetFormDetail returns True.
            If frm.SetFormDetail(FormModeEnum.Enum_Add, "", "") = True Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frm As New frmTrn_SalesReturnDetail
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' A "&Edit" caption opens Edit mode; anything else ("&View", which is set for posted
            ' rows) opens View mode. This form's name is passed as the third argument.
            If frm.SetFormDetail(IIf(UCase(Mid(btnEdit.Text, 1, 5)) = "&EDIT", FormModeEnum.Enum_Edit, FormModeEnum.Enum_View), Trim(txtID.Text), Me.Name) = True Then
                frm.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim obj As clsTransaction
        Try
            'Access Validation
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are you sure to Delete This Sales Return : " + Trim(txtID.Text) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Sales Return") = MsgBoxResult.Yes Then
                obj = New clsTransaction
                ' A False result is reported as the return having been posted, and the list is
                ' reloaded only after a successful delete.
                If obj.DELETE_SRET(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    ' ControlChars.Cr splits the message over two lines.
                    MsgBox("Sales Return can not Delete" & ControlChars.Cr & "Sales Return had been posted", MsgBoxStyle.Information)
                End If

                obj = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-clicking goes through the same permission check and mode choice as the Edit
            ' button.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        Dim obj As New clsTransaction
        ' Errors are skipped, for example when the grid has no current row.
        On Error Resume Next
        ' Cleared first, so if the read below fails, txtID stays empty instead of keeping the
        ' previous number.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        ' Refreshes the item grid for the new number; with an empty number it only clears dg2.
        InsertGridDetail()
        ' These are the defaults for an unposted return: editable and deletable.
        btnEdit.Text = "&Edit"
        btnDelete.Enabled = True

        ' A posted row switches the caption to "&View" and disables Delete, which changes what
        ' btnEdit_Click opens.
        If dg1.Item(1, dg1.CurrentRow.Index).Value = True Then
            btnEdit.Text = "&View"
            btnDelete.Enabled = False
        End If
    End Sub
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Column 0 shows the row number (row index 0 shows 1). It is written only when it
                ' differs, so a row is not rewritten on every paint.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter arrives as character 13, the same value as Keys.Enter, so pressing Enter in
            ' the box runs the search.
            If Asc(e.KeyChar) = Keys.Enter Then
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Typing alone does nothing; the list reloads only on Enter or the search button.
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' If the end date is before the start date, the start date is moved to the end
                ' date. For example, a start of the 10th and an end of the 5th both become the
                ' 5th, giving a one-day range.
                If dtpDate2.Value < dtpDate1.Value Then
                    dtpDate1.Value = dtpDate2.Value
                End If
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate1.LostFocus
        Try
            ' Applies the same date rule when focus leaves, without reloading the list.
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
                InsertGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate2.LostFocus
        Try
            If dtpDate2.Value < dtpDate1.Value Then
                dtpDate1.Value = dtpDate2.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchItem.Click
        ' The search button reloads the list the same way Enter does.
        InsertGrid()
    End Sub
End Class
