' Handles the buttons and keyboard input of the sales return detail form. This covers centring the
' edit and add panels, editing or deleting lines in the dg1 grid, saving or abandoning the
' document, and moving focus through the customer, DO, quantity and discount fields. A line edit
' runs through pnlEdit: btnEdit copies the current grid row into the panel, the LostFocus handlers
' recompute that line with InsertTotalPerItem, and btnProcess writes the values back into the grid
' and refreshes the totals with InsertTotal. Each lookup box follows the same pattern: F1, or
' Enter on an empty box, opens a browse, while Enter on a filled box validates through a
' Get...Info call and moves focus on only when that succeeds. Grid cells are read by column
' position (1 item ID, 2 name, 3 maximum returnable qty, 4 qty, 5 UOM, 6 price, 7 discount rate, 8
' discount amount, 9 subtotal), so reordering the grid columns breaks these handlers.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Newtonsoft.Json


Partial Public Class frmTrn_SalesReturnDetail
    Inherits System.Windows.Forms.Form


    Private Sub frmTrn_SalesReturnDetail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Both panels are re-centred whether or not they are visible, so a panel shown later
            ' is already centred. The Double results are converted implicitly to Integer: for
            ' example, a width of 800 and a panel width of 300 give x = 250.
            pnlEdit.Location = New Point((Me.Width - pnlEdit.Width) / 2, (Me.Height - pnlEdit.Height) / 2)
            pnlAdd.Location = New Point((Me.Width - pnlAdd.Width) / 2, (Me.Height - pnlAdd.Height) / 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            ' Returns without opening the panel when the button is disabled or txtID is empty.
            If btnEdit.Enabled = False Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub
            ' Edit mode is switched on before the panel appears, and btnCancelEdit switches it off
            ' again.
            SetEditMode(True)
            pnlEdit.Visible = True
            pnlEdit.BringToFront()
            ' Lets Esc close the edit panel through btnCancelEdit.
            Me.CancelButton = btnCancelEdit

            ' Copies the current row into the panel. The quantity is shown without decimals
            ' ("#,##0"), and the rate with at most two decimals ("0.##", so 12.5 stays "12.5").
            txtItemID.Text = Trim(txtID.Text)
            txtItemName.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
            txtQty.Text = Format(CDbl(dg1.Item(4, dg1.CurrentRow.Index).Value), "#,##0")
            lblUOM.Text = Trim(dg1.Item(5, dg1.CurrentRow.Index).Value)
            lblCapPrice.Text = Format(CDbl(dg1.Item(6, dg1.CurrentRow.Index).Value), "#,##0.##")
            txtDiscRateEdit.Text = Format(CDbl(dg1.Item(7, dg1.CurrentRow.Index).Value), "0.##")
            lblCapDiscEditAmt.Text = Format(CDbl(dg1.Item(8, dg1.CurrentRow.Index).Value), "#,##0.##")
            lblCapSubTotalEdit.Text = Format(CDbl(dg1.Item(9, dg1.CurrentRow.Index).Value), "#,##0.##")

            ' Starts the Enter chain qty → discount rate → btnProcess.
            txtQty.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            If dg1.RowCount <= 0 Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The confirmation names the item by its ID (column 1) and name (column 2) from the
            ' current row.
            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), vbQuestion + vbYesNo, "Delete Detail Item") = vbYes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                ' After the row is removed, the current-row handler is re-run so the fields follow
                ' the new current row, and then the document totals are recalculated.
                dg1_CurrentCellChanged(dg1, Nothing)
                Call InsertTotal()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim xStr As String = "Edit Item Sales Return"
        Dim xAdaKembar As Boolean
        Dim cAmount As Double, cDisc As Double
        Dim i As Integer

        Try
            'CEK QTY
            If txtQty.Text <= 0 Then
                MsgBox("Qty cannot lower than 0", MsgBoxStyle.Information, xStr)
                txtQty.Focus()
                Exit Sub
            End If

            ' Column 3 of the current row is the upper limit: with 10 left, an entry of 12 is
            ' rejected and the limit is shown.
            If txtQty.Text > CDbl(dg1.Item(3, dg1.CurrentRow.Index).Value) Then
                MsgBox("Qty cannot higher than GR left qty" & vbCr & _
                       "DO left qty = " & Format(CDbl(dg1.Item(3, dg1.CurrentRow.Index).Value), "#,##0"), MsgBoxStyle.Information, xStr)
                txtQty.Focus()
                Exit Sub
            End If

            'CEK ITEM SUDAH ADA ATAU BELUM
            If dg1.RowCount > 0 Then
                ' This first pass only records whether the item ID occurs in the grid; the second
                ' pass finds the row again to update it.
                For i = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, i).Value) = Trim(txtItemID.Text) Then
                        xAdaKembar = True
                        Exit For
                    End If
                Next
            End If

            If xAdaKembar = True Then 'ADA ITEM KEMBAR
                ' Only the first row with a matching ID is updated, because of Exit For.
                For i = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, i).Value) = Trim(txtItemID.Text) Then
                        dg1.Item(4, i).Value = Format(CDbl(txtQty.Text), "#,##0")
                        dg1.Item(7, i).Value = Format(CDbl(txtDiscRateEdit.Text), "0.##")
                        ' InsertTotalPerItem works from the new qty, the row's price in column 6
                        ' and the new rate, and fills cDisc and cAmount, which go into columns 8
                        ' and 9.
                        Call InsertTotalPerItem(CDbl(txtQty.Text), CDbl(dg1.Item(6, i).Value), CDbl(txtDiscRateEdit.Text), cDisc, cAmount)
                        dg1.Item(8, i).Value = Format(CDbl(cDisc), "#,##0.##")
                        dg1.Item(9, i).Value = Format(CDbl(cAmount), "#,##0.##")
                        ' Header totals are recalculated after the row has changed.
                        Call InsertTotal()
                        Exit For
                    End If
                Next
                ' Closes the panel and leaves edit mode through the same path as the Cancel
                ' button.
                btnCancelEdit_Click(btnCancelEdit, Nothing)
            Else
                MsgBox("Item : " & Trim(txtItemID.Text) & "-" & Trim(txtItemName.Text) & " not found in grid", MsgBoxStyle.Information, _
                       "Item not Found")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelEdit.Click
        Try
            SetEditMode(False)
            pnlEdit.Visible = False
            dg1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Saving runs only after IsValid passes. On success the form is disposed first, and
            ' then the list on frmTrn_SalesReturn is reloaded so that it shows the saved return.
            If IsValid() = False Then Exit Sub
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                Me.Dispose()
                frmTrn_SalesReturn.InsertGrid()


            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If

           
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' In view mode nothing can have changed, so the form closes without asking.
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
                Exit Sub
            End If

            If MsgBox("Are you sure to exit without save? ", vbQuestion + vbYesNo, "Exit Transaction") = vbYes Then
                Me.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCustID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustID.KeyDown
        Try
            ' F1 opens the customer browse. Focus moves to the DO number only if a customer name
            ' was filled in, and the main form and then this form are brought back to the front
            ' after the browse window.
            If e.KeyCode = Keys.F1 Then
                Call BrowseCustomer()
                If Trim(txtCustName.Text) <> "" Then txtDONo.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCustID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustID.KeyPress
        Try
            ' Keys.Enter has the value 13, the same as the carriage-return character code, so this
            ' tests for the Enter key.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtCustID.Text) <> "" Then
                    ' Focus moves on only when the lookup succeeds; a failed lookup keeps focus in
                    ' the box.
                    If GetCustomerInfo() = True Then txtDONo.Focus()
                Else
                    Call BrowseCustomer()
                    If Trim(txtCustName.Text) <> "" Then txtDONo.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCustID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustID.LostFocus
        Try
            ' The lookup also runs whenever the box loses focus, so a value typed without pressing
            ' Enter is still resolved. After a successful Enter, the focus change makes it run a
            ' second time.
            Call GetCustomerInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub txtDONo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDONo.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' The DO browse counts as successful when txtDODate has been filled, and focus
                ' then moves to btnEdit.
                Call BrowseDO()
                If Trim(txtDODate.Text) <> "" Then btnEdit.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDONo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDONo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtDONo.Text) <> "" Then
                    ' Enter on a filled DO number validates it through GetDOInfo, and focus moves
                    ' to btnEdit only when that returns True.
                    If GetDOInfo() = True Then btnEdit.Focus()
                Else
                    Call BrowseDO()
                    If Trim(txtDODate.Text) <> "" Then btnEdit.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDONo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDONo.LostFocus
        Try
            ' As with the customer box, the DO lookup is repeated on every loss of focus.
            Call GetDOInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpSRetDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpSRetDate.KeyPress
        Try
            ' Enter on the return date moves to the customer ID, starting the header entry chain.
            If Asc(e.KeyChar) = Keys.Enter Then txtCustID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Try
            ' pc_InputNumeric's result becomes e.Handled, and True discards the key. Rate fields
            ' pass True as the second argument, where quantity and amount fields pass False.
            If Asc(e.KeyChar) = Keys.Enter Then txtDiscRateEdit.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Dim xSubTotal As Double, cDisc As Double, cAmount As Double
        Try
            ' Non-numeric text falls back to 0, so "abc" becomes "0" and 1200 becomes "1,200".
            If IsNumeric(txtQty.Text) = True Then xSubTotal = CDbl(txtQty.Text)
            txtQty.Text = Format(CDbl(xSubTotal), "#,##0")

            ' The panel's discount and subtotal are recomputed from the qty, the price label
            ' parsed back from its formatted text, and the rate.
            Call InsertTotalPerItem(CDbl(txtQty.Text), CDbl(lblCapPrice.Text), CDbl(txtDiscRateEdit.Text), cDisc, cAmount)
            lblCapDiscEditAmt.Text = Format(CDbl(cDisc), "#,##0.##")
            lblCapSubTotalEdit.Text = Format(CDbl(cAmount), "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRateEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRateEdit.KeyPress
        Try
            ' Enter on the discount rate moves focus to btnProcess, the last step of the edit
            ' chain.
            If Asc(e.KeyChar) = Keys.Enter Then btnProcess.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRateEdit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRateEdit.LostFocus
        Dim xDiscRate As Double, cAmount As Double, cDisc As Double
        Try
            ' An empty or non-numeric rate becomes 0; 7.5 is shown as "7.5".
            If IsNumeric(txtDiscRateEdit.Text) = True Then xDiscRate = CDbl(txtDiscRateEdit.Text)
            txtDiscRateEdit.Text = Format(CDbl(xDiscRate), "0.##")

            ' Recomputes the panel's discount and subtotal with the corrected rate, in the same
            ' way as the qty handler.
            Call InsertTotalPerItem(CDbl(txtQty.Text), CDbl(lblCapPrice.Text), CDbl(txtDiscRateEdit.Text), cDisc, cAmount)
            lblCapDiscEditAmt.Text = Format(CDbl(cDisc), "#,##0.##")
            lblCapSubTotalEdit.Text = Format(CDbl(cAmount), "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate.KeyPress
        Try
            ' The header discount fields chain by Enter: rate, then amount, then btnSave.
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtDiscAmount.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        Dim xDisc As Double
        Try
            ' Normalises the header discount rate (empty becomes 0) and then recalculates the
            ' document totals.
            If IsNumeric(txtDiscRate.Text) = True Then xDisc = CDbl(txtDiscRate.Text)
            txtDiscRate.Text = Format(CDbl(xDisc), "0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAmount.KeyPress
        Try
            ' Enter on the discount amount moves focus to btnSave, the end of the header entry
            ' chain.
            If Asc(e.KeyChar) = Keys.Enter Then Me.btnSave.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAmount.LostFocus
        Dim xDiscAmt As Double
        Try
            ' Normalises the header discount amount with thousand separators and at most two
            ' decimals (1500 becomes "1,500"), and then recalculates the totals.
            If IsNumeric(txtDiscAmount.Text) = True Then xDiscAmt = CDbl(txtDiscAmount.Text)
            txtDiscAmount.Text = Format(CDbl(xDiscAmt), "#,##0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------------
    ' PENAMBAHAN ITEM BARU
    '---------------------------------------------------------------------------------------------------
    Private Sub btnCancelAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelAdd.Click
        Try
            ' Closes the add panel and re-runs the current-row handler so the form fields match
            ' the selected grid row again.
            SetEditMode(False)
            pnlAdd.Visible = False
            dg1_CurrentCellChanged(dg1, Nothing)
            dg1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        Try
            ' Adding items requires a loaded DO, which is detected by a filled DO date.
            If btnAddItem.Enabled = False Then Exit Sub
            If Trim(txtDODate.Text) = "" Then Exit Sub
            SetEditMode(True)
            pnlAdd.Visible = True
            pnlAdd.BringToFront()
            Me.CancelButton = btnCancelAdd

            ' Resets every input in the add panel so that nothing from a previous item remains.
            ' The rate is formatted with "#,##0.##", so it shows "0".
            txtItemIDAdd.Text = ""
            txtItemNameAdd.Text = ""
            txtQtyAdd.Text = Format(0, "#,##0")

            txtDiscRateAdd.Text = Format(0, "#,##0.##")

            lblUOMAdd.Text = ""

            lblAdd_QtySisa.Text = Format(0, "#,##0")
            txtItemIDAdd.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Item ID lookups follow the customer and DO pattern and use the items of the selected DO.
    ''' </summary>
    Private Sub txtItemIDAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemIDAdd.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' F1 opens the DO item browse, focus moves to the qty only when an item name came
                ' back, and the main form and this form are then brought back to the front.
                Call BrowseItemDO()
                If Trim(txtItemNameAdd.Text) <> "" Then txtQtyAdd.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemIDAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemIDAdd.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtItemIDAdd.Text) <> "" Then
                    ' Enter on a filled item ID validates it through GetItemDOInfo, and focus
                    ' moves to txtQtyAdd only on success.
                    If GetItemDOInfo() = True Then txtQtyAdd.Focus()
                Else
                    Call BrowseItemDO()
                    If Trim(txtItemNameAdd.Text) <> "" Then txtQtyAdd.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
