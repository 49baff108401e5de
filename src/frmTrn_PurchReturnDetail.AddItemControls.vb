' Handles keyboard entry and recalculation for item lines on a purchase return form: the quantity
' and rate boxes for an existing row, the header discount rate and amount, and an add panel that
' appends rows to grid dg1. Enter moves focus along a fixed chain in each group (quantity, rate,
' then a process or save button), and other keys pass through pc_InputNumeric. Leaving a box turns
' its text into a number and recomputes totals, per row through InsertTotalPerItem or for the
' whole form through InsertTotal. btnAddItem opens the add panel and btnCancelAdd closes it, and
' both toggle SetEditMode; item lookup goes through GetItemGRInfo or BrowseItemGR. Every handler
' catches exceptions and shows their message in a critical box.
Partial Public Class frmTrn_PurchReturnDetail
    Inherits System.Windows.Forms.Form

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Try
            '-----allow only numeric
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscRateEdit.Focus()
            Else
                ' The second argument is False here and in the other quantity and amount boxes. It
                ' is True only in the rate boxes, which are later formatted with decimals.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Try
            Dim dDiscAmt As Double, dsubttl As Double, dprice As Double
            ' Text that is not numeric leaves the local at 0, so "abc" becomes "0". "#,##0" rounds
            ' and groups digits, so 1234.6 becomes "1,235".
            If IsNumeric(txtQty.Text) Then dprice = CDbl(txtQty.Text)
            txtQty.Text = Format(dprice, "#,##0")
            ' InsertTotalPerItem receives the formatted quantity text, not the raw entry, together
            ' with the row's price label and rate. The last two variables start at 0 and are only
            ' read back after the call, as the discount amount and the subtotal.
            InsertTotalPerItem(txtQty.Text, lblCapPrice.Text, txtDiscRateEdit.Text, dDiscAmt, dsubttl)
            lblCapDiscEditAmt.Text = Format(dDiscAmt, "#,##0")
            lblCapSubTotalEdit.Text = Format(dsubttl, "#,##0")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRateEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRateEdit.KeyPress
        Try
            '-----allow only numeric
            If Asc(e.KeyChar) = Keys.Enter Then
                btnProcess.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRateEdit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRateEdit.LostFocus
        Try
            Dim dDiscAmt As Double, dsubttl As Double, dprice As Double
            ' This follows the quantity handler, but the rate keeps up to two decimals, so "7.5"
            ' stays "7.5" and "abc" becomes "0".
            If IsNumeric(txtDiscRateEdit.Text) Then dprice = CDbl(txtDiscRateEdit.Text)
            txtDiscRateEdit.Text = Format(dprice, "0.##")
            InsertTotalPerItem(txtQty.Text, lblCapPrice.Text, txtDiscRateEdit.Text, dDiscAmt, dsubttl)
            lblCapDiscEditAmt.Text = Format(dDiscAmt, "#,##0")
            lblCapSubTotalEdit.Text = Format(dsubttl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate.KeyPress
        Try
            '-----allow only numeric
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscAmount.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        Try
            Dim dDiscRate As Double
            ' The header discount rate feeds InsertTotal, which takes no arguments, instead of the
            ' per-row calculation.
            If IsNumeric(txtDiscRate.Text) Then dDiscRate = CDbl(txtDiscRate.Text)
            txtDiscRate.Text = Format(dDiscRate, "0.##")
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAmount.KeyPress
        Try
            '-----allow only numeric
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAmount.LostFocus
        Try
            Dim dDiscAmount As Double
            ' The amount is rounded to whole units before the totals are recomputed: 250.4 becomes
            ' "250".
            If IsNumeric(txtDiscAmount.Text) Then dDiscAmount = CDbl(txtDiscAmount.Text)
            txtDiscAmount.Text = Format(dDiscAmount, "#,##0")
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAdd.Click
        Try

            ' Edit mode is switched off before the panel hides. Then the grid's current-cell
            ' handler is called directly, with Nothing as event args, so its work for the selected
            ' row runs again.
            SetEditMode(False)
            pnlAdd.Visible = False

            dg1_CurrentCellChanged(dg1, Nothing)
            dg1.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        Try
            ' Returns at once when adding is disabled, so the panel never opens in that state.
            If Not btnAddItem.Enabled Then Exit Sub

            SetEditMode(True)
            pnlAdd.Visible = True
            pnlAdd.BringToFront()
            ' While the panel is open, Esc triggers btnCancelAdd. Nothing in this file sets
            ' CancelButton back.
            Me.CancelButton = btnCancelAdd

            ' The price, discount and subtotal labels are not cleared here. They are zeroed only
            ' after a successful add.
            txtItemIDAdd.Text = ""
            txtItemNameAdd.Text = ""
            txtQtyAdd.Text = Format(0, "#,##0")
            txtDiscRateAdd.Text = Format(0, "#,##0")
            lblUOMAdd.Text = ""
            lblAdd_QtySisa.Text = Format(0, "#,##0")

            txtItemIDAdd.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemIDAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemIDAdd.KeyDown
        Try
            ' F1 opens the browser. Focus jumps to quantity only when the browser filled in an
            ' item name. The main form is raised first and this form second, so this form ends on
            ' top.
            If e.KeyCode = Keys.F1 Then
                BrowseItemGR()
                If Trim(txtItemNameAdd.Text) <> "" Then txtQtyAdd.Focus()
                My.Forms.MainForm.BringToFront()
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
                    ' With an ID typed, focus advances only when GetItemGRInfo returns True. An
                    ' empty box opens the browser instead.
                    If GetItemGRInfo() Then
                        txtQtyAdd.Focus()
                    End If
                Else
                    BrowseItemGR()
                    If Trim(txtItemNameAdd.Text) <> "" Then txtQtyAdd.Focus()
                    My.Forms.MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemIDAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemIDAdd.LostFocus
        Try
            ' The lookup also runs when the box loses focus, and its result is ignored here. After
            ' Enter with a valid ID, the focus move fires this handler, so the lookup runs twice.
            GetItemGRInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyAdd.KeyPress
        Try
            '-----allow only numeric
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscRateAdd.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyAdd.LostFocus
        Try
            Dim dDiscAmt As Double, dsubttl As Double, dprice As Double
            ' Same rounding as the edit-row quantity, but the calculation uses the add panel's
            ' price and rate.
            If IsNumeric(txtQtyAdd.Text) Then dprice = CDbl(txtQtyAdd.Text)
            txtQtyAdd.Text = Format(dprice, "#,##0")
            InsertTotalPerItem(txtQtyAdd.Text, lblAdd_Price.Text, txtDiscRateAdd.Text, dDiscAmt, dsubttl)
            lblAdd_DiscAmt.Text = Format(dDiscAmt, "#,##0")
            lblAdd_SubTotal.Text = Format(dsubttl, "#,##0")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRateAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRateAdd.KeyPress
        Try
            '-----allow only numeric
            If Asc(e.KeyChar) = Keys.Enter Then
                btnProcessAdd.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRateAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRateAdd.LostFocus
        Try
            Dim dDiscAmt As Double, dsubttl As Double, dprice As Double
            If IsNumeric(txtDiscRateAdd.Text) Then dprice = CDbl(txtDiscRateAdd.Text)
            ' As in the edit box, up to two decimals are kept, e.g. 12.345 becomes 12.35.
            ' That text is what InsertTotalPerItem and the grid receive.
            txtDiscRateAdd.Text = Format(dprice, "0.##")
            InsertTotalPerItem(txtQtyAdd.Text, lblAdd_Price.Text, txtDiscRateAdd.Text, dDiscAmt, dsubttl)
            lblAdd_DiscAmt.Text = Format(dDiscAmt, "#,##0")
            lblAdd_SubTotal.Text = Format(dsubttl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnProcessAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcessAdd.Click
        Try
            Dim dSubtotal As Double, dDiscAmount As Double
            Const pTitle As String = "Add Item Purchase Return"

            ' CDbl throws on non-numeric text, which sends control to the Catch block. The
            ' LostFocus handlers normally leave numeric text behind.
            If CDbl(txtQtyAdd.Text) <= 0 Then
                MsgBox("Qty must be higher than 0", MsgBoxStyle.Information, pTitle)
                txtQtyAdd.Focus()
                Exit Sub
            ElseIf Trim(txtGRNo.Text) <> "" And CDbl(txtQtyAdd.Text) > CDbl(lblAdd_QtySisa.Text) Then
                MsgBox("Qty cannot higher than GR left qty" & vbCr & "GR left qty = " & Format(CDbl(lblAdd_QtySisa.Text), "#,##0"), MsgBoxStyle.Information, pTitle)
                txtQtyAdd.Focus()
                Exit Sub
            End If

            Dim LastRow As Integer, Row As Integer, isDuplicate As Boolean
            ' Duplicates are judged only by the trimmed item ID in column 1, and the scan stops at
            ' the first match.
            If dg1.RowCount > 0 Then
                For Row = 0 To dg1.RowCount - 1
                    If Trim(dg1(1, Row).Value) = Trim(txtItemIDAdd.Text) Then
                        isDuplicate = True
                        Exit For
                    End If
                Next
            End If

            If Not isDuplicate Then
                ' RowCount is read before Rows.Add, so it is the index of the appended row: with 3
                ' rows, the new row is index 3.
                LastRow = dg1.RowCount
                dg1.Rows.Add()
                ' Columns are 1 ID, 2 name, 3 GR remaining quantity, 4 quantity, 5 UOM, 6 price, 7
                ' rate, 8 discount amount and 9 subtotal. Column 0 is not written here.
                dg1(1, LastRow).Value = Trim(txtItemIDAdd.Text)
                dg1(2, LastRow).Value = Trim(txtItemNameAdd.Text)
                dg1(3, LastRow).Value = Format(CDbl(lblAdd_QtySisa.Text), "#,##0")
                dg1(4, LastRow).Value = Format(CDbl(txtQtyAdd.Text), "#,##0")
                dg1(5, LastRow).Value = Trim(lblUOMAdd.Text)
                dg1(6, LastRow).Value = Format(CDbl(lblAdd_Price.Text), "#,##0")
                ' The rate is stored with up to two decimals, the same as the panel shows.
                dg1(7, LastRow).Value = Format(CDbl(txtDiscRateAdd.Text), "0.##")

                ' Discount and subtotal are recomputed from the panel's current text rather than
                ' copied from its labels, so the row matches the inputs as they are now.
                InsertTotalPerItem(txtQtyAdd.Text, lblAdd_Price.Text, txtDiscRateAdd.Text, dDiscAmount, dSubtotal)
                dg1(8, LastRow).Value = Format(dDiscAmount, "#,##0")
                dg1(9, LastRow).Value = Format(dSubtotal, "#,##0")

                ' The grid handler runs first and InsertTotal second, so the form total includes
                ' the new row.
                dg1_CurrentCellChanged(dg1, Nothing)
                InsertTotal()

                ' The panel stays open and is fully reset for the next item, with focus back on
                ' the ID box.
                txtItemIDAdd.Text = ""
                txtItemNameAdd.Text = ""
                txtQtyAdd.Text = Format(0, "#,##0")
                txtDiscRateAdd.Text = Format(0, "#,##0")
                lblUOMAdd.Text = ""
                lblAdd_QtySisa.Text = Format(0, "#,##0")
                lblAdd_Price.Text = Format(0, "#,##0")
                lblAdd_DiscAmt.Text = Format(0, "#,##0")
                lblAdd_SubTotal.Text = Format(0, "#,##0")

                txtItemIDAdd.Focus()
            Else
                ' On a duplicate, the existing row is left unchanged and the panel keeps its
                ' entries so the user can correct them.
                MsgBox("Item : " & Trim(txtItemIDAdd.Text) & "-" & Trim(txtItemNameAdd.Text) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
