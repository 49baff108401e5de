' Handles the tax controls of the sales invoice detail form. Toggling the tax-include checkbox
' flags every DO and sales-return grid row, reprices the DO and SRet item tables by a fixed 10%,
' recomputes each item's discount and total through InsertTotalPerItem, re-sums the totals per
' document into dg1 and dg3, then refreshes the item grids and the invoice totals. The tax rate
' and tax amount boxes accept numeric keys only, reformat their text on leaving, and call
' InsertTotal so that the invoice totals follow the edited value.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmTrn_SalesInvDetail
    Inherits System.Windows.Forms.Form

    'Tax Calculation
    Private Sub chkTaxInclude_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTaxInclude.Click
        Dim lngRowCount As Integer
        Dim lngRowCountDataItem As Integer
        Dim dblDiscAmount As Double
        Dim dblAmount As Double
        Try
            ' Nothing runs unless dg1 has rows, so a form with only sales returns in dg3 is left
            ' unchanged.
            If dg1.RowCount > 0 Then
                For lngRowCount = 0 To dg1.RowCount - 1
                    ' Column 14 of dg1 and column 12 of dg3 store the tax-include flag as 1 or 0.
                    dg1.Item(14, lngRowCount).Value = IIf(chkTaxInclude.Checked = True, 1, 0)
                Next
                For lngRowCount = 0 To dg3.RowCount - 1
                    dg3.Item(12, lngRowCount).Value = IIf(chkTaxInclude.Checked = True, 1, 0)
                Next
                'get data item dari DO/SRet
                For lngRowCount = 0 To dsDataItemDO.Tables(0).Rows.Count - 1
                    ' Checked removes a 10% tax from the price and unchecked adds it back. For
                    ' example, 110 * 100 / 110 gives 100, and 100 + 100 * 10 / 100 gives 110, so
                    ' toggling twice restores the price.
                    If chkTaxInclude.Checked = True Then
                        dsDataItemDO.Tables(0).Rows(lngRowCount).Item("Price") = CDbl(dsDataItemDO.Tables(0).Rows(lngRowCount).Item("Price")) * 100 / 110
                    Else
                        dsDataItemDO.Tables(0).Rows(lngRowCount).Item("Price") = CDbl(dsDataItemDO.Tables(0).Rows(lngRowCount).Item("Price") + (dsDataItemDO.Tables(0).Rows(lngRowCount).Item("Price") * 10 / 100))
                    End If
                    'Insert total per item
                    InsertTotalPerItem(dsDataItemDO.Tables(0).Rows(lngRowCount).Item("Qty"), _
                    dsDataItemDO.Tables(0).Rows(lngRowCount).Item("Price"), _
                    dsDataItemDO.Tables(0).Rows(lngRowCount).Item("DiscRate1"), _
                    dsDataItemDO.Tables(0).Rows(lngRowCount).Item("DiscRate2"), _
                    dblDiscAmount, _
                    dblAmount)
                    ' The discount and total left in these variables by InsertTotalPerItem are
                    ' written back to the item row.
                    dsDataItemDO.Tables(0).Rows(lngRowCount).Item("DiscAmount") = dblDiscAmount
                    dsDataItemDO.Tables(0).Rows(lngRowCount).Item("TotalAmount") = dblAmount
                Next
                For lngRowCount = 0 To dsDataItemSRet.Tables(0).Rows.Count - 1
                    If chkTaxInclude.Checked = True Then
                        dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("Price") = CDbl(dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("Price")) * 100 / 110
                    Else
                        dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("Price") = CDbl(dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("Price") + (dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("Price") * 10 / 100))
                    End If
                    'Insert total per item
                    InsertTotalPerItem(dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("Qty"), _
                    dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("Price"), _
                    dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("DiscRate"), _
                    0, _
                    dblDiscAmount, _
                    dblAmount)
                    dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("DiscAmount") = dblDiscAmount
                    dsDataItemSRet.Tables(0).Rows(lngRowCount).Item("TotalAmount") = dblAmount
                Next

                'hitung ulang total
                If dg1.Rows.Count > 0 Then
                    ' Each dg1 row total is the sum of TotalAmount over the DO items whose DONo
                    ' matches column 1. Items of 100 and 250.5 give "350.50" in column 7.
                    For lngRowCount = 0 To dg1.Rows.Count - 1
                        dblAmount = 0
                        For lngRowCountDataItem = 0 To dsDataItemDO.Tables(0).Rows.Count - 1
                            If dsDataItemDO.Tables(0).Rows(lngRowCountDataItem).Item("DONo") = dg1.Item(1, lngRowCount).Value Then
                                dblAmount = dblAmount + dsDataItemDO.Tables(0).Rows(lngRowCountDataItem).Item("TotalAmount")
                            End If
                        Next
                        dg1.Item(7, lngRowCount).Value = Format(dblAmount, "#,##0.00")
                    Next
                End If

                'hitung ulang total
                If dg3.Rows.Count > 0 Then
                    ' The same matching is done for returns, on SRetNo against dg3 column 1, with
                    ' the result written to column 6.
                    For lngRowCount = 0 To dg3.Rows.Count - 1
                        dblAmount = 0
                        For lngRowCountDataItem = 0 To dsDataItemSRet.Tables(0).Rows.Count - 1
                            If dsDataItemSRet.Tables(0).Rows(lngRowCountDataItem).Item("SRetNo") = dg3.Item(1, lngRowCount).Value Then
                                dblAmount = dblAmount + dsDataItemSRet.Tables(0).Rows(lngRowCountDataItem).Item("TotalAmount")
                            End If
                        Next
                        dg3.Item(6, lngRowCount).Value = Format(dblAmount, "#,##0.00")
                    Next
                End If

                'get tax rate dari master supplier
                If chkTaxInclude.Checked = True Then
                    ' The displayed rate is taken from m_dblSupplierTaxRate, while the prices
                    ' above always use 10%.
                    txtTaxRate.Text = Format(m_dblSupplierTaxRate, "0.00")
                Else
                    txtTaxRate.Text = Format(0, "0.00")
                End If
                'isikan data item DO/SRet
                InsertGridDOItem()
                InsertGridSRetItem()

                'sub total, discount total, tax amount, grand total
                InsertTotal(0, 0, 0)
            End If
        Catch ex As Exception
            ' Rows already repriced before an exception keep their new values.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtTaxRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxRate.KeyPress
        Try
            ' Pressing Enter (code 13) moves focus to the save button instead of typing.
            If Asc(e.KeyChar) = 13 Then
                btnSave.Focus()
            Else
                ' The return value of pc_InputNumeric sets Handled, and a True value stops the key
                ' from reaching the box.
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtTaxRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxRate.LostFocus
        Dim dblTaxRate As Double
        Try
            ' Text that is not numeric leaves the rate at 0, so "abc" becomes "0.00".
            If IsNumeric(sender.Text) Then
                dblTaxRate = CDbl(sender.Text)
            End If
            sender.Text = Format(dblTaxRate, "0.00")
            ' The totals are recomputed after each edit of the rate.
            InsertTotal(0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtTaxAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxAmount.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btnSave.Focus()
            Else
                ' This box accepts keys under the same rule as the tax rate box.
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtTaxAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxAmount.LostFocus
        Dim dblTaxAmount As Double
        Try
            If IsNumeric(sender.Text) Then
                dblTaxAmount = CDbl(sender.Text)
            End If
            ' Thousands separators are used here, so "1500" becomes "1,500.00". Text that is not
            ' numeric becomes "0.00".
            sender.Text = Format(dblTaxAmount, "#,##0.00")
            ' Unlike the tax rate handler, this one passes the typed amount as InsertTotal's
            ' second argument.
            InsertTotal(0, dblTaxAmount, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class
