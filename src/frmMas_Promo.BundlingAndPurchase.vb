' Manages the bundling tab's item grid dg8 and the purchase grids dg9 and dg10 on the promo form.
' Columns 1 to 4 of dg8 hold item ID, name, UOM and quantity, and column 0 holds a row number kept
' current while painting. Items are checked in the input panel and appended as new rows. A
' double-click switches the form into an edit mode that locks the input panel, save panel, other
' tabs and the pnlData2 fields, and sets m_blnOnlySelectTabDisc until the cancel handler undoes
' each of those changes. For purchase, dg9 and dg10 are copied into two DataSets and handed to
' frmMas_PromoDetPurchase, while delete clears both grids.
Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    Private Sub btn4_AddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4_AddItem.Click
        Dim strCaption As String = "Add Item Bundling"

        ' An empty or non-numeric quantity makes CDbl throw here, so the catch block reports it
        ' and no row is added.
        Try
            Dim blnDupRow As Boolean
            Dim intMaxRow, intRow As Integer

            If Trim(txt4_ItemID.Text) = "" Or Trim(txt4_ItemName.Text) = "" Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, strCaption)
                txt4_ItemID.Focus()
                Exit Sub
            End If

            If CDbl(txt4_Qty.Text) = 0 Then
                MsgBox("Qty cannot be 0", MsgBoxStyle.Information, strCaption)
                txt4_Qty.Focus()
                Exit Sub
            End If

            ' Linear scan over column 1 comparing trimmed item IDs; the first match stops the
            ' loop, so one existing copy is enough to reject the input.
            If dg8.RowCount > 0 Then
                For intRow = 0 To dg8.RowCount - 1
                    If Trim(dg8.Item(1, intRow).Value) = Trim(txt4_ItemID.Text) Then
                        blnDupRow = True
                        Exit For
                    End If
                Next
            End If

            'Body
            If blnDupRow = False Then
                ' RowCount taken before Rows.Add is the index of the new row, e.g. with 3 rows
                ' (indexes 0 to 2) the new row lands at index 3.
                intMaxRow = dg8.RowCount
                dg8.Rows.Add()
                dg8.Item(1, intMaxRow).Value = Trim(txt4_ItemID.Text)
                dg8.Item(2, intMaxRow).Value = Trim(txt4_ItemName.Text)
                dg8.Item(3, intMaxRow).Value = Trim(lbl4_UOM.Text)
                ' Quantity is stored as formatted text rounded to whole units, e.g. 1234.6 becomes
                ' "1,235"; later readers convert it back with CDbl.
                dg8.Item(4, intMaxRow).Value = Format(CDbl(txt4_Qty.Text), "#,##0")
                InsertBlankTabBundling()
            Else
                MsgBox("Item : " & Trim(txt4_ItemID.Text) & "-" & Trim(txt4_ItemName.Text) & " duplicate input", MsgBoxStyle.Information, "Duplicate Inputed")
                Exit Sub
            End If
            txt4_ItemID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn4_DelItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4_DelItem.Click
        Try
            ' Removal needs a current row; a row with a blank item ID is treated as nothing to
            ' delete.
            If dg8.RowCount <= 0 Then Exit Sub

            Dim strItemID, strItemName As String
            strItemID = Trim(dg8.Item(1, dg8.CurrentRow.Index).Value)
            strItemName = Trim(dg8.Item(2, dg8.CurrentRow.Index).Value)
            If Trim(strItemID) = "" Then
                Exit Sub
            End If

            If MsgBox("Are You Sure To Delete Item : " & Trim(strItemID) & " - " & strItemName, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Item ") = vbYes Then
                ' Row numbers in column 0 are not rewritten here; the RowPrePaint handler
                ' renumbers the remaining rows on the next paint.
                dg8.Rows.RemoveAt(dg8.CurrentRow.Index)
                txt4_ItemID.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg8_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg8.CellDoubleClick
        Dim _clsMaster As New clsMaster
        Dim _dtsMaster As DataSet

        Dim ctrl As System.Windows.Forms.Control

        Try
            ' Edit mode opens only for a row with an item ID and only while txtSearch is disabled.
            If dg8.RowCount <= 0 Then Exit Sub
            If Trim(dg8.Item(1, dg8.CurrentRow.Index).Value) = "" Then Exit Sub
            If txtSearch.Enabled Then Exit Sub

            With Me
                ' Locks every other way of changing the promo (save, item input, branch and member
                ' group tabs, pnlData2 fields, days panel) so only the selected row can be edited;
                ' btn4_CancelEditItem_Click reverses each of these steps.
                pnlSave.Enabled = False
                pnl4_Input.Enabled = False
                pnl4_Input.Visible = False

                TabPBranch.Enabled = False
                TabPMemberGroup.Enabled = False
                m_blnOnlySelectTabDisc = True
                'Panel 2
                For Each ctrl In pnlData2.Controls
                    If TypeOf ctrl Is TextBox Or TypeOf ctrl Is Label Or TypeOf ctrl Is DateTimePicker Then
                        ctrl.Enabled = False
                    End If
                Next

                Me.pnlDays.Enabled = False

                pnl4_Edit.Enabled = True
                pnl4_Edit.Visible = True

                ' Loads the current row into the edit panel; item ID and name are shown for
                ' reference, since the edit handler writes back only UOM and quantity.
                .txt4_ItemIDEdit.Text = Trim(.dg8.Item(1, .dg8.CurrentRow.Index).Value)
                .txt4_ItemNameEdit.Text = Trim(.dg8.Item(2, .dg8.CurrentRow.Index).Value)
                .txt4_QtyEdit.Text = Format(CDbl(.dg8.Item(4, .dg8.CurrentRow.Index).Value), "#,##0")
                .lbl4_UOMEdit.Text = Trim(.dg8.Item(3, .dg8.CurrentRow.Index).Value)

                ' Esc now triggers the edit cancel button instead of the form's normal cancel; the
                ' cancel handler restores btnCancel.
                CancelButton = btn4_CancelEditItem


                .txt4_QtyEdit.Focus()
                _clsMaster = Nothing
                _dtsMaster = Nothing

            End With
        Catch ex As Exception
            _clsMaster = Nothing
            _dtsMaster = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps column 0 as a 1-based row number, e.g. row index 2 shows 3.
    ''' </summary>
    Private Sub dg8_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg8.RowPrePaint
        Try
            With Me
                If e.RowIndex >= 0 Then
                    ' The value is written only when it differs, which limits writes during
                    ' painting to rows whose number changed, such as rows after a deleted one.
                    If Convert.ToString(.dg8.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then .dg8.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn4_EditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4_EditItem.Click
        Dim strCaption As String = "Edit Item Bundling"
        Try
            Dim blnExistRow As Boolean
            Dim intRow, intRow2 As Integer

            ' As with adding, an unparseable quantity throws in CDbl and is reported by the catch
            ' block.
            If CDbl(txt4_QtyEdit.Text) = 0 Then
                MsgBox("Qty cannot be 0", MsgBoxStyle.Information, strCaption)
                txt4_QtyEdit.Focus()
                Exit Sub
            End If

            ' The first loop only decides whether the item ID still exists in the grid; the second
            ' loop finds that same first matching row and updates it.
            If dg8.RowCount > 0 Then
                For intRow = 0 To dg8.RowCount - 1
                    If Trim(dg8.Item(1, intRow).Value) = Trim(txt4_ItemIDEdit.Text) Then
                        blnExistRow = True
                        Exit For
                    End If
                Next
            End If

            If blnExistRow Then
                For intRow2 = 0 To dg8.RowCount - 1
                    If Trim(dg8.Item(1, intRow2).Value) = Trim(txt4_ItemIDEdit.Text) Then
                        ' Only UOM and quantity change; ID and name of the row stay as they were.
                        dg8.Item(3, intRow2).Value = Trim(lbl4_UOMEdit.Text)
                        dg8.Item(4, intRow2).Value = Format(CDbl(txt4_QtyEdit.Text), "#,##0")
                        Exit For
                    End If
                Next
                ' Reuses the cancel handler to leave edit mode and re-enable the panels and tabs
                ' after a successful update.
                btn4_CancelEditItem_Click(btn1_CancelEditItem, Nothing)
                txt4_ItemID.Focus()
            Else
                MsgBox("Item : " & Trim(txt4_ItemIDEdit.Text) & "-" & Trim(txt4_ItemNameEdit.Text) & " not found in grid", MsgBoxStyle.Information, "Item not Found")
                txt4_ItemIDEdit.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn4_CancelEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4_CancelEditItem.Click
        ' Restores exactly what dg8_CellDoubleClick disabled, in the same groups, so both handlers
        ' must be changed together.
        Dim ctrl As Object

        Try
            With Me
                pnlSave.Enabled = True
                pnl4_Input.Enabled = True
                pnl4_Input.Visible = True

                m_blnOnlySelectTabDisc = False
                TabPBranch.Enabled = True
                TabPMemberGroup.Enabled = True
                'Panel 2
                For Each ctrl In pnlData2.Controls
                    If TypeOf ctrl Is TextBox Or TypeOf ctrl Is Label Or TypeOf ctrl Is DateTimePicker Then
                        ctrl.Enabled = True
                    End If
                Next
                .pnlDays.Enabled = True
                .pnl4_Edit.Enabled = False
                .pnl4_Edit.Visible = False
                CancelButton = btnCancel
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txt4_ItemID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt4_ItemID.KeyDown
        With Me
            Try
                ' F1 opens the item browser; focus moves to quantity only when a name was filled
                ' in by the browse.
                If e.KeyCode = Keys.F1 Then
                    BrowseItem((.txt4_ItemID), (.txt4_ItemName), (.lbl4_UOM))
                    If Trim(.txt4_ItemName.Text) <> "" Then .txt4_Qty.Focus()
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            End Try
        End With
    End Sub

    Private Sub txt4_ItemID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4_ItemID.KeyPress
        With Me
            Try
                ' Enter (character 13) looks up the typed ID through GetItemInfo and moves to
                ' quantity only when it returns True; with an empty ID it falls back to the
                ' browser.
                If Asc(e.KeyChar) = 13 Then
                    If Trim(.txt4_ItemID.Text) <> "" Then
                        If GetItemInfo((.txt4_ItemID), (.txt4_ItemName), (.lbl4_UOM)) Then .txt4_Qty.Focus()

                    Else
                        BrowseItem((.txt4_ItemID), (.txt4_ItemName), (.lbl4_UOM))
                        If Trim(.txt4_ItemName.Text) <> "" Then .txt4_Qty.Focus()

                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            End Try
        End With
    End Sub

    Private Sub txt4_Qty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4_Qty.KeyPress
        Try
            ' Enter jumps to the add button; every other key is passed to pc_InputNumeric, whose
            ' result is assigned to e.Handled, and a True result suppresses the key.
            If Asc(e.KeyChar) = 13 Then
                btn4_AddItem.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txt4_Qty_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4_Qty.LostFocus
        Dim decNum As Double
        Try
            ' Text that is not numeric leaves decNum at its default 0, so e.g. "abc" becomes "0"
            ' and "1500.4" becomes "1,500".
            If IsNumeric(txt4_Qty.Text) Then decNum = txt4_Qty.Text
            txt4_Qty.Text = Format(decNum, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txt4_ItemID_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4_ItemID.LostFocus
        With Me
            Try
                ' Runs the lookup every time focus leaves the ID box; the True/False result is not
                ' used here.
                GetItemInfo((.txt4_ItemID), (.txt4_ItemName), (.lbl4_UOM))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            End Try
        End With
    End Sub

    Private Sub txt4_QtyEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4_QtyEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btn4_EditItem.Focus()
            Else
                ' Same filter as the add quantity box, called with the same arguments.
                e.Handled = pc_InputNumeric(e.KeyChar, False, True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txt4_QtyEdit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4_QtyEdit.LostFocus
        Dim decNum As Double
        Try
            ' Same normalization as the add quantity: non-numeric text becomes "0", numbers are
            ' rounded to whole units with thousands separators.
            If IsNumeric(txt4_QtyEdit.Text) Then decNum = txt4_QtyEdit.Text
            txt4_QtyEdit.Text = Format(decNum, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txt4_ItemIDEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4_ItemIDEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txt4_QtyEdit.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves on to the item ID box; the price box calls pc_InputNumeric with a different last
    ''' argument than the quantity boxes.
    ''' </summary>
    Private Sub txt4_BundlingPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4_BundlingPrice.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txt4_ItemID.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txt4_BundlingPrice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4_BundlingPrice.LostFocus
        Dim decNum As Double
        Try
            ' Price is also rounded to a whole number on leaving the box, e.g. "2500.5" is
            ' formatted with "#,##0" before it is shown again.
            If IsNumeric(txt4_BundlingPrice.Text) Then decNum = txt4_BundlingPrice.Text
            txt4_BundlingPrice.Text = Format(decNum, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn5_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5_Edit.Click
        Dim dtsGrid1, dtsGrid2 As New DataSet

        Try
            ' Proceeds only while btn3_Edit is enabled.
            If Not btn3_Edit.Enabled Then Exit Sub
            Dim dtbSaveData As DataTable
            Dim intMaxRow, i As Integer

            ' The first DataSet mirrors dg9 columns 1 to 4 row for row; index i is shared between
            ' the new DataRow and the grid row.
            dtsGrid1.Tables.Add(0)
            dtbSaveData = dtsGrid1.Tables(0)
            dtbSaveData.Columns.Add("ItemIDPur", GetType(String))
            dtbSaveData.Columns.Add("ItemNamePur", GetType(String))
            dtbSaveData.Columns.Add("UOMPur", GetType(String))
            dtbSaveData.Columns.Add("QtyPur", GetType(Double))

            intMaxRow = dg9.RowCount - 1
            For i = 0 To intMaxRow
                dtbSaveData.Rows.Add()
                dtbSaveData.Rows(i)("ItemIDPur") = Trim(dg9.Item(1, i).Value)
                dtbSaveData.Rows(i)("ItemNamePur") = Trim(dg9.Item(2, i).Value)
                dtbSaveData.Rows(i)("UOMPur") = Trim(dg9.Item(3, i).Value)
                ' An empty or non-numeric quantity cell makes CDbl throw, which aborts the whole
                ' copy before the dialog opens.
                dtbSaveData.Rows(i)("QtyPur") = CDbl(dg9.Item(4, i).Value)
            Next
            dtbSaveData = Nothing

            ' The second DataSet mirrors dg10 columns 1 to 5, adding a price column to the same
            ' item layout.
            dtsGrid2.Tables.Add(0)
            dtbSaveData = dtsGrid2.Tables(0)
            dtbSaveData.Columns.Add("ItemIDSpecPur", GetType(String))
            dtbSaveData.Columns.Add("ItemNameSpecPur", GetType(String))
            dtbSaveData.Columns.Add("UOMSpecPur", GetType(String))
            dtbSaveData.Columns.Add("QtySpecPur", GetType(Double))
            dtbSaveData.Columns.Add("PriceSpecPur", GetType(Double))

            intMaxRow = dg10.RowCount - 1
            For i = 0 To intMaxRow
                dtbSaveData.Rows.Add()
                dtbSaveData.Rows(i)("ItemIDSpecPur") = Trim(dg10.Item(1, i).Value)
                dtbSaveData.Rows(i)("ItemNameSpecPur") = Trim(dg10.Item(2, i).Value)
                dtbSaveData.Rows(i)("UOMSpecPur") = Trim(dg10.Item(3, i).Value)
                dtbSaveData.Rows(i)("QtySpecPur") = CDbl(dg10.Item(4, i).Value)
                dtbSaveData.Rows(i)("PriceSpecPur") = CDbl(dg10.Item(5, i).Value)
            Next
            dtbSaveData = Nothing

            With frmMas_PromoDetPurchase
                ' The dialog is shown only when SetFormPurchase accepts mode 2 and the two
                ' DataSets and returns True.
                If .SetFormPurchase(2, dtsGrid1, dtsGrid2) Then
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn5_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5_Del.Click
        Try
            ' The current row is read only to check that it has an item ID; the deletion itself
            ' does not depend on which row is selected.
            If dg9.RowCount <= 0 Then Exit Sub

            Dim strItemID, strItemName As String
            strItemID = Trim(dg9.Item(1, dg9.CurrentRow.Index).Value)
            strItemName = Trim(dg9.Item(2, dg9.CurrentRow.Index).Value)
            If Trim(strItemID) = "" Then
                Exit Sub
            End If

            If MsgBox("Are you sure To delete this special price item with purchase ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete special price item with purchase") = vbYes Then
                ' Confirming clears all rows of both dg9 and dg10 together, not just the current
                ' row.
                dg9.Rows.Clear()
                dg10.Rows.Clear()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class
