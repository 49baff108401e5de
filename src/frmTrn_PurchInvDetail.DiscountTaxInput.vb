' Handles the tax-inclusion toggle, the header discount, tax and PPH textboxes, and picking
' several purchase returns for the purchase invoice detail form. Ticking or unticking the tax
' checkbox rewrites the Price of every row in dsDataItemGR and dsDataItemPRet using
' m_dblSupplierTaxRate. It then recomputes each row's discount and total through
' InsertTotalPerItem, sums them per voucher into dg1 and dg3, and refreshes the item grids and
' header totals. Each header textbox pairs a keystroke filter with a LostFocus handler that turns
' its text into a number, reformats it and calls InsertTotal. The multi-return button needs a
' supplier first and passes the chosen returns to GetPRetInfoMultiple.
Partial Public Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

    'dataset for edit GR

    'dataset for edit PRet

#Region "Grid"

    ''' <summary>
    ''' Click fires after Checked has already flipped, so every branch below reads the new state of
    ''' the box.
    ''' </summary>
    Private Sub chkTaxInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTaxInclude.Click
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim l As Integer
            Dim m As Integer
            Dim dblDiscAmount As Double
            Dim dblTotalAmount As Double

            ' The whole recalculation, including the purchase-return rows, runs only when the GR
            ' grid has at least one row.
            If dg1.RowCount > 0 Then
                For i = 0 To dg1.RowCount - 1
                    ' Column 17 of dg1 and column 15 of dg3 hold the flag as 1 or 0, so each
                    ' voucher row records the same tax setting as the checkbox.
                    dg1.Item(17, i).Value = IIf(chkTaxInclude.Checked = True, 1, 0)
                Next i

                For j = 0 To dg3.RowCount - 1
                    dg3.Item(15, j).Value = IIf(chkTaxInclude.Checked = True, 1, 0)
                Next j

                'update price in dataset
                For k = 0 To dsDataItemGR.Tables(0).Rows.Count - 1
                    If chkTaxInclude.Checked = True Then
                        ' Checking strips the supplier's rate, e.g. at 10 percent 110 * 100 / 110 = 100.
                        ' Unchecking adds it back, 100 + 10 = 110, so the two branches undo each
                        ' other on repeated clicks.
                        dsDataItemGR.Tables(0).Rows(k)("Price") = CDbl(dsDataItemGR.Tables(0).Rows(k)("Price")) * 100 / (100 + m_dblSupplierTaxRate)
                    Else
                        dsDataItemGR.Tables(0).Rows(k)("Price") = CDbl(dsDataItemGR.Tables(0).Rows(k)("Price") + ((dsDataItemGR.Tables(0).Rows(k)("Price") * m_dblSupplierTaxRate) / 100))
                    End If

                    ' The last two arguments come back holding the row's discount and line total,
                    ' which are then written to DiscAmount and TotalAmount. Without this, totals
                    ' would still reflect the old price.
                    InsertTotalPerItem(CDbl(dsDataItemGR.Tables(0).Rows(k)("Qty")), CDbl(dsDataItemGR.Tables(0).Rows(k)("Price")), CDbl(dsDataItemGR.Tables(0).Rows(k)("DiscRate1")), CDbl(dsDataItemGR.Tables(0).Rows(k)("DiscRate2")), dblDiscAmount, dblTotalAmount)

                    dsDataItemGR.Tables(0).Rows(k)("DiscAmount") = dblDiscAmount
                    dsDataItemGR.Tables(0).Rows(k)("TotalAmount") = dblTotalAmount
                Next

                ' Return rows get the same price conversion, but they carry a single DiscRate, so
                ' 0 is passed as the second discount rate.
                For l = 0 To dsDataItemPRet.Tables(0).Rows.Count - 1
                    If chkTaxInclude.Checked = True Then
                        dsDataItemPRet.Tables(0).Rows(l)("Price") = CDbl(dsDataItemPRet.Tables(0).Rows(l)("Price")) * 100 / (100 + m_dblSupplierTaxRate)
                    Else
                        dsDataItemPRet.Tables(0).Rows(l)("Price") = CDbl(dsDataItemPRet.Tables(0).Rows(l)("Price") + ((dsDataItemPRet.Tables(0).Rows(l)("Price") * m_dblSupplierTaxRate) / 100))
                    End If

                    InsertTotalPerItem(CDbl(dsDataItemPRet.Tables(0).Rows(l)("Qty")), CDbl(dsDataItemPRet.Tables(0).Rows(l)("Price")), CDbl(dsDataItemPRet.Tables(0).Rows(l)("DiscRate")), 0, dblDiscAmount, dblTotalAmount)
                    dsDataItemPRet.Tables(0).Rows(l)("DiscAmount") = dblDiscAmount
                    dsDataItemPRet.Tables(0).Rows(l)("TotalAmount") = dblTotalAmount
                Next

                'update total per voucher in GR grid
                If dg1.Rows.Count > 0 Then
                    ' For each GR voucher row, this adds up TotalAmount over the item rows whose
                    ' GRNo equals the voucher number in column 1. A voucher with no matching items
                    ' shows 0.00.
                    For j = 0 To dg1.Rows.Count - 1
                        dblTotalAmount = 0
                        For k = 0 To dsDataItemGR.Tables(0).Rows.Count - 1
                            If dsDataItemGR.Tables(0).Rows(k)("GRNo") = dg1.Item(1, j).Value Then dblTotalAmount += dsDataItemGR.Tables(0).Rows(k)("TotalAmount")
                        Next
                        ' For example, item totals of 1000 and 234.5 give "1,234.50" in column 10.
                        dg1.Item(10, j).Value = Format(dblTotalAmount, "#,##0.00")
                    Next
                End If

                'update total per voucher in PRet grid
                If dg3.Rows.Count > 0 Then
                    ' Same per-voucher sum for returns, matching PRetNo against column 1 of dg3
                    ' and writing the result to column 8.
                    For l = 0 To dg3.Rows.Count - 1
                        dblTotalAmount = 0
                        For m = 0 To dsDataItemPRet.Tables(0).Rows.Count - 1
                            If dsDataItemPRet.Tables(0).Rows(m)("PRetNo") = dg3.Item(1, l).Value Then dblTotalAmount += dsDataItemPRet.Tables(0).Rows(m)("TotalAmount")
                        Next
                        dg3.Item(8, l).Value = Format(dblTotalAmount, "#,##0.00")
                    Next
                End If

                'update tax rate header
                If chkTaxInclude.Checked = True Then
                    ' The header rate follows the checkbox: the supplier rate when ticked, "0.00"
                    ' when not, so the later InsertTotal call picks up the matching rate.
                    txtTaxRate.Text = Format(m_dblSupplierTaxRate, "0.00")
                Else
                    txtTaxRate.Text = Format(0, "0.00")
                End If

                ' These run only after both datasets hold the new prices and totals, so the item
                ' grids and header totals are built from the updated values.
                InsertGridGRItem()
                InsertGridPRetItem()

                InsertTotal(0, 0, 0)
            End If
        Catch ex As Exception
            ' Any failure just shows the message. Prices already changed in the datasets before
            ' the failure stay changed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Validation"

#Region "DiscRate"

    ''' <summary>
    ''' The same pattern repeats for every header textbox below. Enter moves focus to the save
    ''' button, which fires this box's LostFocus and its recalculation. Any other key goes through
    ''' pc_InputNumeric.
    ''' </summary>
    Private Sub txtDiscRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                ' The function's result becomes Handled, so a True result swallows the keystroke
                ' and the character never reaches the box.
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        Try
            Dim dblValue As Double

            ' Empty or non-numeric text leaves dblValue at 0, so the box ends up showing "0.00"
            ' instead of an error.
            If IsNumeric(sender.Text) Then
                dblValue = CDbl(sender.Text)
            End If
            sender.Text = Format(dblValue, "0.00")

            ' The discount rate is the only value passed in the first argument of InsertTotal.
            ' Most of the other boxes pass 0, 0, 0.
            InsertTotal(dblValue, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "DiscAmount"

    Private Sub txtDiscAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAmount.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAmount.LostFocus
        Try
            Dim dblValue As Double

            If IsNumeric(sender.Text) Then
                dblValue = CDbl(sender.Text)
            End If
            ' Amount boxes use a thousands separator, so 1234.5 becomes "1,234.50", while rate
            ' boxes show plain "0.00" style.
            sender.Text = Format(dblValue, "#,##0.00")

            ' The typed discount amount is not passed in, only its reformatted text is left in the
            ' box before the totals are recalculated.
            InsertTotal(0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "TaxRate"

    Private Sub txtTaxRate_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxRate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtTaxRate_LostFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtTaxRate.LostFocus
        Try
            Dim dblValue As Double

            If IsNumeric(sender.Text) Then
                dblValue = CDbl(sender.Text)
            End If
            ' A tax rate of 11 is shown as "11.00", which is the same format the checkbox handler
            ' writes into this box.
            sender.Text = Format(dblValue, "0.00")

            InsertTotal(0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "TaxAmount"
    Private Sub txtTaxAmount_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxAmount.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtTaxAmount_LostFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtTaxAmount.LostFocus
        Try
            Dim dblValue As Double

            If IsNumeric(sender.Text) Then
                dblValue = CDbl(sender.Text)
            End If
            sender.Text = Format(dblValue, "#,##0.00")

            ' The tax amount is the one value passed in the second argument of InsertTotal.
            InsertTotal(0, dblValue, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "PPHRate"

    Private Sub txtPPHRate_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPPHRate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPPHRate_LostFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtPPHRate.LostFocus
        Try
            Dim dblValue As Double

            If IsNumeric(sender.Text) Then
                dblValue = CDbl(sender.Text)
            End If
            ' PPH rate edits are only reformatted and trigger a plain InsertTotal(0, 0, 0)
            ' recalculation.
            sender.Text = Format(dblValue, "0.00")

            InsertTotal(0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "PPHAmount"
    Private Sub txtPPHAmount_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPPHAmount.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPPHAmount_LostFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtPPHAmount.LostFocus
        Try
            Dim dblValue As Double

            If IsNumeric(sender.Text) Then
                dblValue = CDbl(sender.Text)
            End If
            ' Unlike the other amount boxes, this one uses "0.00", so 1234.5 shows as "1234.50"
            ' with no grouping.
            sender.Text = Format(dblValue, "0.00")

            ' No value is passed, so InsertTotal sees only the reformatted text left in the box.
            InsertTotal(0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#End Region

    Private Sub btnSelectMultiPRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectMultiPRet.Click
        Try
            ' A blank or all-space supplier name stops the lookup and sends focus to the supplier
            ' ID box, because the search needs the supplier ID.
            If Trim(txtSuppName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Insert GR")
                txtSuppID.Focus()
                Exit Sub
            End If

            With frmSearch_PRetMulti
                ' The dialog opens only when setting up the search with the supplier ID returns
                ' True. Otherwise nothing is shown.
                If .SetFormSearchPRet(Trim(txtSuppID.Text), "", "", True) = True Then
                    .ShowDialog()
                    ' Closing the dialog with nothing selected leaves p_dsPRetSelected empty, so
                    ' the form keeps its current returns unchanged.
                    If .p_dsPRetSelected.Tables(0).Rows.Count > 0 Then
                        Call GetPRetInfoMultiple(.p_dsPRetSelected)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
