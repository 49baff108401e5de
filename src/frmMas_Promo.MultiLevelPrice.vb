' Manages a form's multi-level price list and its item-entry text boxes. Item rows sit in dg4,
' with the item ID in column 1, and their quantity-price tiers are kept in the shared
' dsDataMultiLevelPrice table. Selecting a dg4 row copies its ID into txtIDMultiLevel, and
' InsertGridMultiLevelPrice then lists that item's tiers in dg5. Adding and editing open
' frmMas_PromoDetMultiLevelPrice, while GridMultiLevel_Add and GridMultiLevel_Edit take a header
' dataset and a tier dataset and update dg4 and the tier table. The item, quantity and discount
' boxes move focus on Enter and reformat their numbers when focus leaves.
Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    'MultiLevel

    Private Sub btnDA_CancelEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDA_CancelEditItem.Click
        ' Leaves edit mode by undoing the lockout used while an item is edited: input panels, tabs
        ' and pnlData2's text boxes, labels and date pickers are enabled again, and the edit panel
        ' is hidden.
        Try
            pnlSave.Enabled = True
            pnlDA_Input.Enabled = True : pnlDA_Input.Visible = True
            m_blnOnlySelectTabDisc = False
            TabPBranch.Enabled = True
            TabPMemberGroup.Enabled = True
            Dim ctrl As Object
            For Each ctrl In pnlData2.Controls
                ' ctrl is typed Object, so the Enabled assignment is late-bound and only runs for
                ' the three listed control types.
                If TypeOf ctrl Is TextBox Or TypeOf ctrl Is Label Or TypeOf ctrl Is DateTimePicker Then ctrl.Enabled = True
            Next
            pnlDays.Enabled = True : pnlDA_Edit.Enabled = False : pnlDA_Edit.Visible = False
            ' Escape maps to btnCancel again once the edit panel is closed.
            Me.CancelButton = btnCancel
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDA_IDItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDA_IDItem.KeyDown
        Try
            ' F1 opens the item browser, and focus moves on to quantity only if a name came back.
            If e.KeyCode = Keys.F1 Then
                BrowseItem(txtDA_IDItem, txtDA_NameItem, lblDA_UOM)
                If Trim(txtDA_NameItem.Text) <> "" Then txtDA_Qty.Focus()
            End If
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDA_IDItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDA_IDItem.KeyPress
        Try
            ' Enter (character code 13) browses when the ID box is empty. Otherwise it looks up
            ' the typed ID, and focus moves on only when GetItemInfo returns True.
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtDA_IDItem.Text) = "" Then
                    BrowseItem(txtDA_IDItem, txtDA_NameItem, lblDA_UOM)
                    If Trim(txtDA_NameItem.Text) <> "" Then txtDA_Qty.Focus()
                Else
                    If GetItemInfo(txtDA_IDItem, txtDA_NameItem, lblDA_UOM) Then txtDA_Qty.Focus()
                End If
            End If
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDA_Qty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDA_Qty.KeyPress
        Try
            ' Enter moves to the discount box. Any other key is suppressed when pc_InputNumeric
            ' returns True, because e.Handled = True drops the character.
            If Asc(e.KeyChar) = 13 Then txtDA_Disc.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDA_Qty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDA_Qty.LostFocus
        Dim varqty As Double
        Try
            ' Text that is not numeric leaves varqty at 0, so "abc" becomes "0". Numeric text is
            ' rounded for display, so "1234.6" becomes "1,235".
            If IsNumeric(txtDA_Qty.Text) Then varqty = CDbl(txtDA_Qty.Text)
            txtDA_Qty.Text = Format(varqty, "#,##0")
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDA_Disc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDA_Disc.KeyPress
        Try
            ' Same Enter chain as quantity, ending at the add button. This box passes True as the
            ' second argument to pc_InputNumeric, where the quantity boxes pass False.
            If Asc(e.KeyChar) = 13 Then btnDA_AddItem.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDA_Disc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDA_Disc.LostFocus
        Dim varDisc As Double
        Try
            ' Non-numeric text becomes "0.00", and "12.5" becomes "12.50".
            If IsNumeric(txtDA_Disc.Text) Then varDisc = CDbl(txtDA_Disc.Text)
            txtDA_Disc.Text = Format(varDisc, "#,##0.00")
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDA_IDItem_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDA_IDItem.LostFocus
        Try
            ' Looks the item up again whenever focus leaves, so typing an ID and tabbing away also
            ' fills the name and unit of measure.
            GetItemInfo(txtDA_IDItem, txtDA_NameItem, lblDA_UOM)
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDA_QtyEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDA_QtyEdit.KeyPress
        Try
            ' The edit-panel copy of the quantity handler: Enter goes to the edit discount box.
            If Asc(e.KeyChar) = 13 Then txtDA_DiscEdit.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDA_QtyEdit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDA_QtyEdit.LostFocus
        Dim varqty As Double
        Try
            If IsNumeric(txtDA_QtyEdit.Text) Then varqty = CDbl(txtDA_QtyEdit.Text)
            ' Same rounding as txtDA_Qty_LostFocus: non-numeric text shows as "0".
            txtDA_QtyEdit.Text = Format(varqty, "#,##0")
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDA_DiscEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDA_DiscEdit.KeyPress
        Try
            ' Enter moves to the edit button instead of the add button.
            If Asc(e.KeyChar) = 13 Then btnDA_EditItem.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDA_DiscEdit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDA_DiscEdit.LostFocus
        Dim dblDisc As Double
        Try
            ' Same two-decimal formatting as the add-panel discount box.
            If IsNumeric(txtDA_DiscEdit.Text) Then dblDisc = CDbl(txtDA_DiscEdit.Text)
            txtDA_DiscEdit.Text = Format(dblDisc, "#,##0.00")
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDA_IDItemEdit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDA_IDItemEdit.KeyPress
        Try
            ' The ID box in the edit panel only forwards Enter to quantity. It does no lookup.
            If Asc(e.KeyChar) = 13 Then txtDA_QtyEdit.Focus()
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#Region "MultiLevelPrice"

    ''' <summary>
    ''' Rebuilds dg5 from scratch for the item whose ID is in txtIDMultiLevel. An empty ID leaves
    ''' dg5 empty.
    ''' </summary>
    Private Sub InsertGridMultiLevelPrice()
        Dim i As Integer
        Try
            dg5.Rows.Clear()
            If Trim(txtIDMultiLevel.Text) = "" Then Exit Sub
            ' DataTable.Select with only a filter returns current rows, so tiers marked Deleted by
            ' the delete or edit code are not shown.
            Dim cekData() As DataRow = dsDataMultiLevelPrice.Tables(0).Select("ItemID=" & pc_StrToSQL(Trim(txtIDMultiLevel.Text)))
            If cekData.Length > 0 Then
                For i = 0 To cekData.Length - 1
                    dg5.Rows.Add()
                    dg5.Item(0, i).Value = Format(cekData(i).Item("Qty"), "#,##0")
                    ' Price is shown with no decimals, so a stored 1500.75 displays as "1,501".
                    dg5.Item(1, i).Value = Format(cekData(i).Item("Price"), "#,##0")
                Next
            End If
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn2_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2_Add.Click
        Try
            ' Mode 1 with no ID or data opens the detail form for a new item, and the dialog is
            ' shown only if SetFormMultiLevelPrice returns True.
            If frmMas_PromoDetMultiLevelPrice.SetFormMultiLevelPrice(1, "", Nothing) = True Then
                frmMas_PromoDetMultiLevelPrice.ShowDialog()
            End If
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn2_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2_Edit.Click
        Try
            Dim prmID As String
            If btn2_Edit.Enabled = False Then Exit Sub
            ' An empty txtIDMultiLevel means no dg4 row has been selected, so there is nothing to
            ' edit.
            If Trim(txtIDMultiLevel.Text) = "" Then Exit Sub

            ' The ID is read from the current dg4 row, and the whole tier dataset is passed along
            ' with mode 2.
            prmID = Trim(dg4.Item(1, dg4.CurrentRow.Index).Value)
            With frmMas_PromoDetMultiLevelPrice
                If .SetFormMultiLevelPrice(2, prmID, dsDataMultiLevelPrice) = True Then
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn2_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2_Del.Click
        Try
            If dg4.RowCount <= 0 Then Exit Sub
            ' Column 1 holds the item ID and column 2 its name. Both are used in the confirmation
            ' text.
            Dim prmID As String = Trim(dg4.Item(1, dg4.CurrentRow.Index).Value)
            Dim prmDesc As String = Trim(dg4.Item(2, dg4.CurrentRow.Index).Value)

            If Trim(prmID) = "" Then Exit Sub
            If MsgBox("Are you sure To delete this Item = " & Trim(prmID) & " - " & Trim(prmDesc), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Item from multi level price list") = vbYes Then
                ' The grid row is removed before the tier rows are deleted. The
                ' InsertGridMultiLevelPrice call at the end then redraws dg5 for whatever ID
                ' txtIDMultiLevel holds afterwards.
                dg4.Rows.RemoveAt(dg4.CurrentRow.Index)
                With dsDataMultiLevelPrice.Tables(0)
                    If .Rows.Count > 0 Then
                        ' Loops backwards because Delete on a row still in Added state removes it
                        ' from the collection at once, which would shift later indexes. Reading a
                        ' column of a row already marked Deleted throws, hence the RowState check.
                        For i As Integer = .Rows.Count - 1 To 0 Step -1
                            If .Rows(i).RowState <> DataRowState.Deleted AndAlso .Rows(i).Item("ItemID") = prmID Then .Rows(i).Delete()
                        Next
                    End If
                End With
                InsertGridMultiLevelPrice()
            End If
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Adds one item from pi_dsData row 0 to dg4 and appends its tiers from pi_dsData2 to
    ''' dsDataMultiLevelPrice. Returns True on success and False on a duplicate or an error. If
    ''' pi_dsData has no rows, no branch returns and the result is False.
    ''' </summary>
    Function GridMultiLevel_Add(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        '* Function Tambah Item Multi-Level-Price
        Dim varItem As Boolean
        Dim i As Integer
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    If dg4.RowCount > 0 Then
                        For i = 0 To dg4.RowCount - 1
                            ' Duplicates are detected by a trimmed comparison against column 1 of
                            ' every dg4 row.
                            If Trim(dg4(1, i).Value) = Trim(.Rows(0).Item("ItemID")) Then varItem = True : Exit For
                        Next
                    End If
                    If varItem = False Then
                        Dim intRow As Integer
                        Dim i2 As Integer
                        ' RowCount before Rows.Add is the index of the new row, since this grid
                        ' shows no new-row placeholder here.
                        intRow = dg4.RowCount
                        dg4.Rows.Add()
                        dg4.Item(1, intRow).Value = Trim(.Rows(0).Item("ItemID"))
                        dg4.Item(2, intRow).Value = Trim(.Rows(0).Item("ItemName"))
                        dg4.Item(3, intRow).Value = Trim(.Rows(0).Item("UOM"))

                        With pi_dsData2.Tables(0)
                            If .Rows.Count > 0 Then
                                ' Rows.Count still includes rows marked Deleted, so it is the
                                ' index a no-argument Rows.Add will fill. For example, with 3
                                ' existing rows and new tiers of Qty 10 and 5, the view sorts them
                                ' to 5 then 10, written at indexes 3 and 4.
                                i2 = dsDataMultiLevelPrice.Tables(0).Rows.Count
                                Dim dv As New DataView(pi_dsData2.Tables(0))
                                dv.Sort = "ItemID,Qty"
                                For i = 0 To dv.Count - 1
                                    dsDataMultiLevelPrice.Tables(0).Rows.Add()
                                    dsDataMultiLevelPrice.Tables(0).Rows(i2).Item("ItemID") = Trim(dv.Item(i).Item("ItemID"))
                                    dsDataMultiLevelPrice.Tables(0).Rows(i2).Item("Qty") = CDbl(dv.Item(i).Item("Qty"))
                                    dsDataMultiLevelPrice.Tables(0).Rows(i2).Item("Price") = CDbl(dv.Item(i).Item("Price"))
                                    i2 = i2 + 1
                                Next
                            End If
                        End With
                        ' Calling the selection handler directly refreshes txtIDMultiLevel and dg5
                        ' for the current row.
                        Call dg4_CurrentCellChanged(dg4, Nothing)

                        Return True
                    Else
                        MsgBox("Item : " & Trim(.Rows(0).Item("ItemID")) & " - " & Trim(.Rows(0).Item("ItemName")) & "Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                End If
            End With
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR") : pi_dsData = Nothing : pi_dsData2 = Nothing : Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces every tier row for the item in pi_dsData row 0 with the rows of pi_dsData2. The
    ''' item must already be in dg4, or a not-found message is shown and the function returns False.
    ''' </summary>
    Function GridMultiLevel_Edit(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        '* Function Save Edit Item Multi-Level-Price
        Dim varSaveEditBrg As Boolean
        Dim varItemFound As Boolean
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' varSaveEditBrg is never set in this method, so this test always takes the
                    ' first branch.
                    If Not varSaveEditBrg Then
                        varItemFound = False
                        For i2 As Integer = 0 To dg4.Rows.Count - 1
                            If Trim(dg4.Item(1, i2).Value) = Trim(.Rows(0).Item("ItemID")) Then
                                With dsDataMultiLevelPrice.Tables(0)
                                    If .Rows.Count > 0 Then
                                        For i As Integer = .Rows.Count - 1 To 0 Step -1
                                            ' Old tiers are marked Deleted in reverse order, for
                                            ' the same index reason as in btn2_Del_Click, before
                                            ' the new set is appended.
                                            If .Rows(i).RowState <> DataRowState.Deleted AndAlso .Rows(i).Item("ItemID") = pi_dsData.Tables(0).Rows(0).Item("ItemID") Then .Rows(i).Delete()
                                        Next
                                    End If
                                End With
                                With pi_dsData2.Tables(0)
                                    If .Rows.Count > 0 Then
                                        ' The append index starts at Rows.Count, which includes
                                        ' the rows just marked Deleted. Rows that were still in
                                        ' Added state are gone from the collection at this point.
                                        Dim varCrtBaris As Integer = dsDataMultiLevelPrice.Tables(0).Rows.Count
                                        Dim dv As New DataView(pi_dsData2.Tables(0))
                                        dv.Sort = "ItemID,Qty"
                                        For j As Integer = 0 To dv.Count - 1
                                            dsDataMultiLevelPrice.Tables(0).Rows.Add()
                                            dsDataMultiLevelPrice.Tables(0).Rows(varCrtBaris).Item("ItemID") = Trim(dv.Item(j).Item("ItemID"))
                                            dsDataMultiLevelPrice.Tables(0).Rows(varCrtBaris).Item("Qty") = CDbl(dv.Item(j).Item("Qty"))
                                            dsDataMultiLevelPrice.Tables(0).Rows(varCrtBaris).Item("Price") = CDbl(dv.Item(j).Item("Price"))
                                            varCrtBaris += 1
                                        Next
                                    End If
                                End With
                                varItemFound = True
                                Call dg4_CurrentCellChanged(dg4, Nothing)
                                ' Returns on the first matching dg4 row, so only one grid entry is
                                ' ever treated per call.
                                Return True
                            End If
                        Next
                        If varItemFound = False Then
                            MsgBox("Item : " & Trim(.Rows(0).Item("ItemID")) & " - " & Trim(.Rows(0).Item("ItemName")) & " not found", MsgBoxStyle.Information, "Update data not found")
                            Return False
                        End If
                    Else
                        MsgBox("Item : " & Trim(.Rows(0).Item("ItemID")) & " - " & Trim(.Rows(0).Item("ItemName")) & "Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                End If
            End With
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR") : pi_dsData = Nothing : pi_dsData2 = Nothing : Return False
        End Try
    End Function

    Private Sub dg4_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg4.CurrentCellChanged
        ' With no current row, dg4.CurrentRow is Nothing and the next line raises an error. Resume
        ' Next skips it, and the cleared ID makes InsertGridMultiLevelPrice leave dg5 empty.
        On Error Resume Next
        txtIDMultiLevel.Text = ""
        txtIDMultiLevel.Text = Trim(dg4.Item(1, dg4.CurrentRow.Index).Value)
        Call InsertGridMultiLevelPrice()
    End Sub

#End Region

    Private Sub dg4_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg4.RowPrePaint
        Try
            ' Writes the 1-based row number into column 0 only when it differs, so rows renumber
            ' after a delete without rewriting the cell on every paint.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg4.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg4.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn3_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn3_Add.Click
        Try
            ' Opens the buy-get detail form in mode 1 with no data, in the same way as
            ' btn2_Add_Click.
            If frmMas_PromoDetBuyGet.SetFormBuyGet(1, Nothing, Nothing) = True Then
                frmMas_PromoDetBuyGet.ShowDialog()
            End If
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
