' Manages item-level discount lines on the promotion form through two grids: dg3, whose discounts
' are formatted with up to two decimals and validated as a "Disc rate", and dgDA, whose discounts
' are amounts. Entry boxes look items up by ID or through a browse dialog, filter keystrokes with
' pc_InputNumeric and reformat numbers when they lose focus. The dgDA add button appends a row
' only if the item ID is not already in the grid. Double-clicking a dgDA row disables the rest of
' the form, sets m_blnOnlySelectTabDisc to True and opens an edit panel filled from that row. Each
' edit button writes back to the row whose ID matches and then calls its cancel handler, which
' re-enables the form. In both grids, column 0 holds a 1-based line number that is refreshed from
' the row position on every paint.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps column 0 equal to the row's position plus one, so numbering stays in order after
    ''' deletes. For example, when row 2 of 3 is removed, the old third row paints at index 1 and
    ''' becomes 2. The cell is written only when it differs, so an ordinary repaint does not assign
    ''' it again.
    ''' </summary>
    Private Sub dg3_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg3.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                Dim row As DataGridViewRow = dg3.Rows(e.RowIndex)
                If Convert.ToString(row.Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then row.Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the dg3 edit panel back into the grid. The row is chosen by matching column 1 with the
    ''' ID box when the button is clicked. Only UOM, qty and discount are overwritten; the name in
    ''' column 2 keeps its old value.
    ''' </summary>
    Private Sub btn1_EditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1_EditItem.Click
        Dim mIsFound As Boolean
        Dim mRow As Integer
        Dim mTitleMsg As String = "Edit Item Discount"

        Try
            ' The Text is converted to a number implicitly for the comparison, so zero and
            ' negatives are rejected here. Text that cannot be converted raises an exception,
            ' which the Catch below reports.
            If txt1_QtyEdit.Text <= 0 Then
                MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, mTitleMsg)
                txt1_QtyEdit.Focus()
                Exit Sub
            End If

            If txt1_DiscEdit.Text <= 0 Then
                MsgBox("Disc rate must not be lower than 0", MsgBoxStyle.Information, mTitleMsg)
                txt1_DiscEdit.Focus()
                Exit Sub
            End If

            '--Find Item Line No--
            If dg3.RowCount > 0 Then
                ' The first pass only decides whether the ID exists; the second pass below finds
                ' the same row again and updates it. Both passes compare trimmed text, so "A1 "
                ' matches "A1".
                For mRow = 0 To dg3.RowCount - 1
                    If Trim(dg3.Item(1, mRow).Value) = Trim(txt1_IDItemEdit.Text) Then
                        mIsFound = True
                        Exit For
                    End If
                Next
            End If

            If mIsFound = True Then
                For mRow = 0 To dg3.RowCount - 1
                    If Trim(dg3.Item(1, mRow).Value) = Trim(txt1_IDItemEdit.Text) Then
                        dg3.Item(3, mRow).Value = Trim(lbl1_UOMEdit.Text)
                        ' Qty is stored with a thousands separator and no decimals, so 1234.6
                        ' becomes "1,235".
                        dg3.Item(4, mRow).Value = Format(CDbl(txt1_QtyEdit.Text), "#,##0")
                        dg3.Item(5, mRow).Value = Format(CDbl(txt1_DiscEdit.Text), "0.##")
                        Exit For
                    End If
                Next
                ' Reuses the cancel handler to undo the edit-mode lock, so a successful save ends
                ' in the same form state as pressing Cancel.
                btn1_CancelEditItem_Click(btn1_CancelEditItem, Nothing)
                txt1_IDItem.Focus()
            Else
                MsgBox("Item : " & Trim(txt1_IDItemEdit.Text) & "-" & Trim(txt1_NameItemEdit.Text) & " not found in grid", MsgBoxStyle.Information, "Item not Found")
                txt1_IDItemEdit.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Undoes edit mode: it re-enables the save and input panels, the tabs, the text boxes, labels
    ''' and pickers directly inside pnlData2, and pnlDays. It then hides the edit panel and makes
    ''' btnCancel the Esc target again.
    ''' </summary>
    Private Sub btn1_CancelEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1_CancelEditItem.Click
        Try
            pnlSave.Enabled = True
            pnl1_Input.Enabled = True
            pnl1_Input.Visible = True

            ' Cleared here, and set to True again when the dgDA edit panel opens.
            m_blnOnlySelectTabDisc = False
            TabPBranch.Enabled = True
            TabPMemberGroup.Enabled = True

            ' Only direct children of pnlData2 are changed; controls nested inside other
            ' containers there are left as they are.
            For Each ctl In pnlData2.Controls
                If TypeOf ctl Is TextBox Or TypeOf ctl Is Label Or TypeOf ctl Is DateTimePicker Then
                    ctl.Enabled = True
                End If
            Next
            pnlDays.Enabled = True
            pnl1_Edit.Enabled = False
            pnl1_Edit.Visible = False
            Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' F1 opens the item browser, which fills the ID, name and UOM controls. Focus moves to qty
    ''' only when a name came back, so cancelling the browser leaves focus on the ID box.
    ''' </summary>
    Private Sub txt1_IDItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt1_IDItem.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                BrowseItem(Me.txt1_IDItem, Me.txt1_NameItem, Me.lbl1_UOM)
                If Trim(txt1_NameItem.Text) <> "" Then
                    txt1_Qty.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    Private Sub txt1_IDItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt1_IDItem.KeyPress
        Try
            ' Enter with an ID typed looks the item up and moves on only when GetItemInfo returns
            ' True. Enter on a blank ID opens the browser instead.
            If Asc(e.KeyChar) = 13 Then
                If Trim(txt1_IDItem.Text) <> "" Then
                    If GetItemInfo(txt1_IDItem, txt1_NameItem, lbl1_UOM) Then
                        txt1_Qty.Focus()
                    End If
                Else
                    BrowseItem(Me.txt1_IDItem, Me.txt1_NameItem, Me.lbl1_UOM)
                    If Trim(txt1_NameItem.Text) <> "" Then
                        txt1_Qty.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Enter moves focus on to the discount box. Any other key is swallowed when pc_InputNumeric
    ''' returns True, because setting Handled stops the character from reaching the box.
    ''' </summary>
    Private Sub txt1_Qty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt1_Qty.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txt1_Disc.Focus()
            Else
                ' The qty boxes pass False as the second argument, while the discount boxes pass
                ' True.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Normalises the box on exit: text that is not numeric, including an empty box, becomes 0 and
    ''' is shown as "0". A value such as 2500 is shown as "2,500".
    ''' </summary>
    Private Sub txt1_Qty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt1_Qty.LostFocus
        Dim mDec As Double
        Try
            If IsNumeric(txt1_Qty.Text) Then
                mDec = CDbl(txt1_Qty.Text)
            End If
            txt1_Qty.Text = Format(CDbl(mDec), "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txt1_Disc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt1_Disc.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btn1_AddItem.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Keeps at most two decimals and drops trailing zeros, so 7.50 shows as "7.5", 10 as "10" and
    ''' blank input as "0".
    ''' </summary>
    Private Sub txt1_Disc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt1_Disc.LostFocus
        Dim mDec As Double
        Try
            If IsNumeric(txt1_Disc.Text) Then
                mDec = CDbl(txt1_Disc.Text)
            End If
            txt1_Disc.Text = Format(CDbl(mDec), "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Looks the item up again every time the ID box loses focus, so name and UOM follow whatever
    ''' ID was left typed. The Boolean result is ignored here.
    ''' </summary>
    Private Sub txt1_IDItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt1_IDItem.LostFocus
        Try
            GetItemInfo(Me.txt1_IDItem, Me.txt1_NameItem, Me.lbl1_UOM)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Edit-panel copy of the qty keystroke rules: Enter moves on to the discount edit box, and
    ''' other keys are filtered as integers are for txt1_Qty.
    ''' </summary>
    Private Sub txt1_QtyEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt1_QtyEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txt1_DiscEdit.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Same normalisation as txt1_Qty on exit: non-numeric text becomes 0, and the value is shown
    ''' with thousands separators and no decimals.
    ''' </summary>
    Private Sub txt1_QtyEdit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt1_QtyEdit.LostFocus
        Dim mDec As Double
        Try
            If IsNumeric(txt1_QtyEdit.Text) Then
                mDec = CDbl(txt1_QtyEdit.Text)
            End If
            txt1_QtyEdit.Text = Format(CDbl(mDec), "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Enter here jumps to the edit button, so the user can confirm with a second Enter.
    ''' </summary>
    Private Sub txt1_DiscEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt1_DiscEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btn1_EditItem.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Same two-decimal normalisation as txt1_Disc, so the edit value matches the "0.##" form
    ''' written back to column 5.
    ''' </summary>
    Private Sub txt1_DiscEdit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt1_DiscEdit.LostFocus
        Dim mDec As Double
        Try
            If IsNumeric(txt1_DiscEdit.Text) Then
                mDec = CDbl(txt1_DiscEdit.Text)
            End If
            txt1_DiscEdit.Text = Format(CDbl(mDec), "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter only moves focus on; no lookup runs here, so a changed ID is not checked until the
    ''' edit button searches the grid.
    ''' </summary>
    Private Sub txt1_IDItemEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt1_IDItemEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txt1_QtyEdit.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Validates the entry boxes and appends one dgDA row per distinct item ID. The duplicate check
    ''' compares trimmed column-1 text, and a duplicate is reported and leaves the grid unchanged.
    ''' </summary>
    Private Sub btnDA_AddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDA_AddItem.Click
        Dim mIsFound As Boolean
        Dim mTitleMsg As String = "Add Item Discount"
        Dim mRow As Integer

        Try
            ' Both ID and name are required, so an ID whose lookup did not fill the name is
            ' rejected.
            If Trim(txtDA_IDItem.Text) = "" Or Trim(txtDA_NameItem.Text) = "" Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, mTitleMsg)
                txtDA_IDItem.Focus()
                Exit Sub
            End If

            If txtDA_Qty.Text <= 0 Then
                MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, mTitleMsg)
                txtDA_Qty.Focus()
                Exit Sub
            End If

            If txtDA_Disc.Text <= 0 Then
                MsgBox("Disc Amount must not be lower than 0", MsgBoxStyle.Information, mTitleMsg)
                txtDA_Disc.Focus()
                Exit Sub
            End If

            If dgDA.RowCount > 0 Then
                For mRow = 0 To dgDA.RowCount - 1
                    If Trim(dgDA.Item(1, mRow).Value) = Trim(txtDA_IDItem.Text) Then
                        mIsFound = True
                        ' Jumping to the label leaves the loop on the first match with mIsFound
                        ' already True.
                        GoTo Dapat
                    End If
                Next
            End If
Dapat:
            If mIsFound = False Then
                ' RowCount is read before Rows.Add, so it gives the index of the row being added,
                ' for example 3 when three rows exist.
                mRow = dgDA.RowCount
                dgDA.Rows.Add()
                dgDA.Item(1, mRow).Value = Trim(txtDA_IDItem.Text)
                dgDA.Item(2, mRow).Value = Trim(txtDA_NameItem.Text)
                dgDA.Item(3, mRow).Value = Trim(lblDA_UOM.Text)
                dgDA.Item(4, mRow).Value = Format(CDbl(txtDA_Qty.Text), "#,##0")
                ' Amounts are stored with two fixed decimals here, for example 1500 as "1,500.00".
                ' The edit path writes "0.##" instead, which stores "1500".
                dgDA.Item(5, mRow).Value = Format(CDbl(txtDA_Disc.Text), "#,##0.00")

                InsertBlankTabDisc()
            Else
                MsgBox("Item : " & Trim(txtDA_IDItem.Text) & "-" & Trim(txtDA_NameItem.Text) & " duplicate input", MsgBoxStyle.Information, "Duplicate Inputed")
                Exit Sub
            End If

            txtDA_IDItem.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the current dgDA row after a Yes/No confirmation. The line numbers in column 0 are
    ''' refreshed by dgDA_RowPrePaint on the next paint.
    ''' </summary>
    Private Sub btnDA_DelItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDA_DelItem.Click
        Dim mIDItem As String
        Dim mNameItem As String
        Try
            If dgDA.RowCount <= 0 Then Exit Sub

            mIDItem = Trim(dgDA.Item(1, dgDA.CurrentRow.Index).Value)
            mNameItem = Trim(dgDA.Item(2, dgDA.CurrentRow.Index).Value)

            ' Trim of an empty cell gives "", so rows without an ID are never offered for
            ' deletion.
            If Trim(mIDItem) = "" Then Exit Sub

            If MsgBox("Are You Sure To Delete Item : " & Trim(mIDItem) & " - " & mNameItem, MsgBoxStyle.Question + vbYesNo, "Delete Item ") = vbYes Then
                dgDA.Rows.RemoveAt(dgDA.CurrentRow.Index)
                txtDA_IDItem.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the dgDA edit panel for the double-clicked row, unless the grid is empty, the row has
    ''' no ID, or txtSearch is enabled. While the panel is open, saving, the input panel, pnlDays
    ''' and the simple controls in pnlData2 are disabled, so only the edit panel can change the
    ''' grid.
    ''' </summary>
    Private Sub dgDA_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDA.CellDoubleClick
        Dim clsMst As New clsMaster
        Dim mDs As DataSet

        Try
            If dgDA.RowCount <= 0 Then
                Exit Sub
            End If

            If Trim(dgDA.Item(1, dgDA.CurrentRow.Index).Value) = "" Then
                Exit Sub
            End If

            If txtSearch.Enabled = True Then
                Exit Sub
            End If

            pnlSave.Enabled = False
            pnlDA_Input.Enabled = False
            pnlDA_Input.Visible = False

            m_blnOnlySelectTabDisc = True

            For Each ctl As Windows.Forms.Control In pnlData2.Controls
                If TypeOf ctl Is TextBox Or TypeOf ctl Is Label Or TypeOf ctl Is DateTimePicker Then
                    ctl.Enabled = False
                End If
            Next


            pnlDays.Enabled = False

            pnlDA_Edit.Enabled = True
            pnlDA_Edit.Visible = True
            txtDA_IDItemEdit.Text = Trim(dgDA.Item(1, dgDA.CurrentRow.Index).Value)
            txtDA_NameItemEdit.Text = Trim(dgDA.Item(2, dgDA.CurrentRow.Index).Value)
            ' Qty and discount cells are parsed back with CDbl, so their stored formatted text,
            ' such as "1,500.00", must convert under the current culture. A failed conversion ends
            ' in the Catch, after the form has already been partly locked.
            txtDA_QtyEdit.Text = Format(CDbl(dgDA.Item(4, dgDA.CurrentRow.Index).Value), "#,##0")
            lblDA_UOMEdit.Text = Trim(dgDA.Item(3, dgDA.CurrentRow.Index).Value)
            txtDA_DiscEdit.Text = Format(CDbl(dgDA.Item(5, dgDA.CurrentRow.Index).Value), "0.##")
            ' Esc now triggers the dgDA edit cancel button instead of the form's own cancel
            ' button.
            Me.CancelButton = btnDA_CancelEditItem

            txtDA_QtyEdit.Focus()

            clsMst = Nothing
            mDs = Nothing

        Catch ex As Exception
            clsMst = Nothing
            mDs = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same line-number upkeep as dg3_RowPrePaint, applied to dgDA.
    ''' </summary>
    Private Sub dgDA_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgDA.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                Dim row As DataGridViewRow = dgDA.Rows(e.RowIndex)
                If Convert.ToString(row.Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then row.Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' dgDA version of the edit save. It applies the same zero-or-negative checks, matches the row
    ''' by the ID box and overwrites UOM, qty and amount, then calls btnDA_CancelEditItem_Click.
    ''' </summary>
    Private Sub btnDA_EditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDA_EditItem.Click
        Dim mIsFound As Boolean
        Dim mRow As Integer
        Dim mTitleMsg As String = "Edit Item Discount"

        Try
            If txtDA_QtyEdit.Text <= 0 Then
                MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, mTitleMsg)
                txtDA_QtyEdit.Focus()
                Exit Sub
            End If

            If txtDA_DiscEdit.Text <= 0 Then
                MsgBox("Disc rate must not be lower than 0", MsgBoxStyle.Information, mTitleMsg)
                txtDA_DiscEdit.Focus()
                Exit Sub
            End If

            '--Find Item Line No--
            If dgDA.RowCount > 0 Then
                For mRow = 0 To dgDA.RowCount - 1
                    If Trim(dgDA.Item(1, mRow).Value) = Trim(txtDA_IDItemEdit.Text) Then
                        mIsFound = True
                        Exit For
                    End If
                Next
            End If

            If mIsFound = True Then
                For mRow = 0 To dgDA.RowCount - 1
                    If Trim(dgDA.Item(1, mRow).Value) = Trim(txtDA_IDItemEdit.Text) Then
                        dgDA.Item(3, mRow).Value = Trim(lblDA_UOMEdit.Text)
                        dgDA.Item(4, mRow).Value = Format(CDbl(txtDA_QtyEdit.Text), "#,##0")
                        ' Written as "0.##", so an amount entered as 1500.00 through add and
                        ' edited to 1500 is stored as "1500" rather than "1,500.00".
                        dgDA.Item(5, mRow).Value = Format(CDbl(txtDA_DiscEdit.Text), "0.##")
                        Exit For
                    End If
                Next
                ' Closes the edit panel through its cancel handler, then returns focus to the
                ' add-item ID box for the next entry.
                btnDA_CancelEditItem_Click(btnDA_CancelEditItem, Nothing)
                txtDA_IDItem.Focus()
            Else
                MsgBox("Item : " & Trim(txtDA_IDItemEdit.Text) & "-" & Trim(txtDA_NameItemEdit.Text) & " not found in grid", MsgBoxStyle.Information, "Item not Found")
                txtDA_IDItemEdit.Focus()
                Exit Sub
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
