' Drives the add-item panel of the sales return detail form and appends the entered item to grid
' dg1. Leaving the item ID box calls GetItemDOInfo. The quantity and discount rate boxes filter
' keystrokes through pc_InputNumeric, and Enter moves focus from quantity to discount rate to the
' process button. Leaving either box rebuilds the line discount and subtotal labels through
' InsertTotalPerItem. The process button checks the quantity against lblAdd_QtySisa and rejects an
' item ID already in grid column 1. It then fills grid columns 1 to 9, refreshes totals and clears
' the panel for the next item.
Imports QuadeTo.modProcess

Partial Public Class frmTrn_SalesReturnDetail
    Inherits System.Windows.Forms.Form

    Private Sub txtItemIDAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemIDAdd.LostFocus
        Try
            GetItemDOInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyAdd.KeyPress
        Try
            ' Enter (character code 13) only moves focus; any other key goes through
            ' pc_InputNumeric.
            If Asc(e.KeyChar) = 13 Then
                txtDiscRateAdd.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyAdd.LostFocus
        Dim dAmountDisc, dSubTotal, dQty As Double
        Try
            ' Text that is not numeric leaves dQty at 0, so the box is rewritten as "0" and no
            ' parse error is raised.
            If IsNumeric(txtQtyAdd.Text) = True Then
                dQty = CDbl(txtQtyAdd.Text)
            End If
            ' The "#,##0" format drops decimals, so an entry of 3.6 is rewritten as "4", and 4 is
            ' the quantity used from here on.
            txtQtyAdd.Text = Format(CDbl(dQty), "#,##0")
            ' The discount amount and subtotal left in dAmountDisc and dSubTotal by this call are
            ' what the two labels show.
            InsertTotalPerItem(CDbl(txtQtyAdd.Text), CDbl(lblAdd_Price.Text), CDbl(txtDiscRateAdd.Text), dAmountDisc, dSubTotal)
            lblAdd_DiscAmt.Text = Format(CDbl(dAmountDisc), "#,##0.##")
            lblAdd_SubTotal.Text = Format(CDbl(dSubTotal), "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRateAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRateAdd.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btnProcessAdd.Focus()
            Else
                ' The discount rate passes True where the quantity passes False as the second
                ' pc_InputNumeric argument, so the two boxes can accept different keys.
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRateAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRateAdd.LostFocus
        Dim dAmountDisc, dSubTotal, dDisc As Double
        Try
            If IsNumeric(txtDiscRateAdd.Text) = True Then
                dDisc = CDbl(txtDiscRateAdd.Text)
            End If
            ' The "#,##0.##" format keeps up to two decimals, so a rate of 7.5 is written back as
            ' "7.5".
            txtDiscRateAdd.Text = Format(CDbl(dDisc), "#,##0.##")
            InsertTotalPerItem(CDbl(txtQtyAdd.Text), CDbl(lblAdd_Price.Text), CDbl(txtDiscRateAdd.Text), dAmountDisc, dSubTotal)
            lblAdd_DiscAmt.Text = Format(CDbl(dAmountDisc), "#,##0.##")
            lblAdd_SubTotal.Text = Format(CDbl(dSubTotal), "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnProcessAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessAdd.Click

        Dim i As Integer
        Dim bCek As Boolean
        Dim dAmountDisc, dSubTotal As Double
        Dim sTitle As String = "Add Item Sales Return"

        Try

            ' Blank or non-numeric text makes CDbl throw, and the Catch below reports it, so no
            ' row is added.
            If CDbl(txtQtyAdd.Text) <= 0 Then
                MsgBox("Qty must be higher than 0", MsgBoxStyle.Information, sTitle)
                txtQtyAdd.Focus()
                Exit Sub
            End If

            ' The returned quantity may not exceed the remaining DO quantity; for example, 12
            ' against 10 is refused.
            If CDbl(txtQtyAdd.Text) > CDbl(lblAdd_QtySisa.Text) Then
                MsgBox("Qty cannot higher than DO left qty" + vbCr + "DO left qty = " + Format(CDbl(lblAdd_QtySisa.Text), "#,##0"), MsgBoxStyle.Information, sTitle)
                txtQtyAdd.Focus()
                Exit Sub
            End If

            ' An item ID that matches column 1 of any existing row, after trimming, is treated as
            ' a duplicate.
            If dg1.RowCount > 0 Then
                For i = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, i).Value) = Trim(txtItemIDAdd.Text) Then
                        bCek = True
                        Exit For
                    End If
                Next
            End If

            If Not bCek Then
                ' i is read before Rows.Add, so it indexes the new row; with 3 rows, the new row
                ' is index 3.
                i = dg1.RowCount

                dg1.Rows.Add()

                dg1.Item(1, i).Value = Trim(txtItemIDAdd.Text)
                dg1.Item(2, i).Value = Trim(txtItemNameAdd.Text)
                dg1.Item(3, i).Value = Format(CDbl(lblAdd_QtySisa.Text), "#,##0")
                dg1.Item(4, i).Value = Format(CDbl(txtQtyAdd.Text), "#,##0")
                dg1.Item(5, i).Value = Trim(lblUOMAdd.Text)
                dg1.Item(6, i).Value = Format(CDbl(lblAdd_Price.Text), "#,##0.##")
                dg1.Item(7, i).Value = Format(CDbl(txtDiscRateAdd.Text), "#,##0.##")

                InsertTotalPerItem(CDbl(txtQtyAdd.Text), CDbl(lblAdd_Price.Text), CDbl(txtDiscRateAdd.Text), dAmountDisc, dSubTotal)
                dg1.Item(8, i).Value = Format(CDbl(dAmountDisc), "#,##0.##")
                dg1.Item(9, i).Value = Format(CDbl(dSubTotal), "#,##0.##")

                ' The current-cell handler is called directly so that its logic runs for the new
                ' row.
                dg1_CurrentCellChanged(dg1, Nothing)

                ' InsertTotal runs only after every column of the row has been filled.
                InsertTotal()

                ' The panel is reset to formatted zeros so that the later CDbl calls on these
                ' boxes and labels can still parse them.
                txtItemIDAdd.Text = ""
                txtItemNameAdd.Text = ""
                txtQtyAdd.Text = Format(0, "#,##0")
                txtDiscRateAdd.Text = Format(0, "#,##0.##")

                lblUOMAdd.Text = ""
                lblAdd_QtySisa.Text = Format(0, "#,##0")
                lblAdd_Price.Text = Format(0, "#,##0.##")
                lblAdd_DiscAmt.Text = Format(0, "#,##0.##")
                lblAdd_SubTotal.Text = Format(0, "#,##0.##")

                txtItemIDAdd.Focus()

            Else
                MsgBox("Item : " + Trim(txtItemIDAdd.Text) + "-" + Trim(txtItemNameAdd.Text) + " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
