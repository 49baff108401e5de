' Keeps the payment grid dg1 and the form's total labels in step while the cashier records cash
' and other payments. Grid_Add appends a non-cash payment built from a one-row DataSet and rejects
' duplicate card or reference numbers. The add-cash handler merges all cash into a single CASH
' row, and the delete handler removes the current row. InsertAmount runs after each change and
' rebuilds every total from three sources: the original item data, dg2 column 5 and dg1 columns 2
' and 11. Function keys in the cash box and the three grids route to the same button handlers, so
' each shortcut behaves the same wherever focus sits.
Imports ADODB
Imports System.Drawing.Printing

Partial Public Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

#Region " Function "
    ''' <summary>
    ''' Rebuilds every amount label from scratch, so it can run after any grid change. Example: dg2
    ''' column 5 sums to 100,000 with service rate 5 and PB1 rate 10, giving 5,000 and 10,000. With
    ''' 2,000 of extra charges the total is 117,000, and 120,000 paid leaves a change of 3,000.
    ''' </summary>
    Private Sub InsertAmount()
        Try
            Dim dblAmount As Double
            Dim dblRoundAmount As Double
            Dim dblTotalExtraCharge As Double

            Dim dblTotalAmount As Double
            Dim dblTotalChange As Double

            '=== re init value
            dblRoundAmount = 0
            ' These form-level totals must be reset here because the tax total accumulates inside
            ' the loop and repeated calls would otherwise keep adding to it.
            m_dblTotTaxAmt = 0
            m_dblTotDiscAmt = 0

            dblTotalExtraCharge = 0
            dblTotalChange = 0

            '=== compute amount per item
            With m_dsDataOriginal.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dblAmount += CDbl(.Rows(i)("Subtotal"))
                        ' A nonzero G_dblFreeTax forces the tax total to zero on every row.
                        ' Otherwise tax is the per-unit TaxAmount multiplied by Qty for each row.
                        If G_dblFreeTax = 0 Then
                            m_dblTotTaxAmt += CDbl(.Rows(i)("TaxAmount")) * CDbl(.Rows(i)("Qty"))
                        Else
                            m_dblTotTaxAmt = 0
                        End If
                    Next
                End If
            End With

            '=== compute discount
            For i As Integer = 0 To dg2.Rows.Count - 1
                ' Any shortfall of the dg2 column 5 sum against the Subtotal sum is recorded as
                ' discount. For example, subtotals of 110,000 against a dg2 sum of 100,000 give a
                ' discount of 10,000.
                dblRoundAmount += CDbl(dg2.Item(5, i).Value)
            Next
            m_dblTotDiscAmt = dblAmount - dblRoundAmount

            lblSubTotalAmt.Text = Format(dblRoundAmount, "#,##0")

            ' Both rates are percentages applied to the same base, so PB1 is not charged on the
            ' service charge.
            Dim dblServiceChargeAmt As Double = dblRoundAmount * m_dblServiceChargeRate / 100
            Dim dblPB1Amt As Double = dblRoundAmount * m_dblPB1Rate / 100

            lblServiceChargeAmt.Text = Format(dblServiceChargeAmt, "#,##0")
            lblPB1Amt.Text = Format(dblPB1Amt, "#,##0")

            ' This is a local variable despite its m_ prefix. It sums column 2 (the total of each
            ' payment row), while column 11 supplies extra charges. CDbl reads the "#,##0" strings
            ' back using the current culture's separators.
            Dim m_dblTotalCardAmt As Double = 0
            ' dg1 - 11 / Extra charge

            For i As Integer = 0 To dg1.RowCount - 1
                dblTotalExtraCharge += CDbl(dg1.Item(11, i).Value)
                m_dblTotalCardAmt += CDbl(dg1.Item(2, i).Value)
            Next

            lblExtraChargeAmt.Text = Format(dblTotalExtraCharge, "#,##0")

            dblTotalAmount = dblRoundAmount + dblServiceChargeAmt + dblPB1Amt + dblTotalExtraCharge
            lblTotalAmt.Text = Format(dblTotalAmount, "#,##0")

            '======= total payment ========================
            lblTotalPaymentAmt.Text = Format(m_dblTotalCardAmt, "#,##0")


            ' The change caption and value stay hidden until at least one payment amount is
            ' recorded.
            lblCapChange.Visible = False
            lblChange.Visible = False

            If m_dblTotalCardAmt > 0 Then
                lblCapChange.Visible = True
                lblChange.Visible = True
            End If

            '=== Compute Change
            dblTotalChange = m_dblTotalCardAmt - dblTotalAmount
            lblChange.Text = Format(dblTotalChange, "#,##0")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Appends one payment row from the first row of the first table. It returns True only when a
    ''' row was added. An empty table, a duplicate or an exception all return False.
    ''' </summary>
    Public Function Grid_Add(ByVal pi_dsData As DataSet) As Boolean
        Try
            Dim blnData As Boolean = False
            Dim intRow As Integer

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    If dg1.RowCount > 0 Then
                        For intRow = 0 To dg1.RowCount - 1
                            ' A row is a duplicate if its card number matches, or failing that its
                            ' reference number. A blank incoming value never counts as a match.
                            If Trim(.Rows(0)("CardNo")) <> "" And Trim(dg1.Item(6, intRow).Value) = Trim(.Rows(0)("CardNo")) Then
                                blnData = True
                                Exit For
                            ElseIf Trim(.Rows(0)("RefNo")) <> "" And Trim(dg1.Item(3, intRow).Value) = Trim(.Rows(0)("RefNo")) Then
                                blnData = True
                                Exit For
                            End If
                        Next
                    End If

                    If blnData = False Then
                        ' The new row's index equals the old row count because Rows.Add appends at
                        ' the end.
                        intRow = dg1.RowCount
                        dg1.Rows.Add()

                        dg1.Item(1, intRow).Value = Trim(.Rows(0)("Method"))
                        ' Column 2 holds the payment's full total, which InsertAmount sums as
                        ' paid. Column 9 holds the base amount and column 11 the extra charge.
                        dg1.Item(2, intRow).Value = Format(.Rows(0)("TotalAmount"), "#,##0")
                        dg1.Item(3, intRow).Value = Trim(.Rows(0)("RefNo"))
                        dg1.Item(4, intRow).Value = Trim(.Rows(0)("EDCId"))
                        dg1.Item(5, intRow).Value = Trim(.Rows(0)("EDCName"))
                        dg1.Item(6, intRow).Value = Trim(.Rows(0)("CardNo"))
                        dg1.Item(7, intRow).Value = Trim(.Rows(0)("CardType"))
                        dg1.Item(8, intRow).Value = Trim(.Rows(0)("VerifyNo"))
                        dg1.Item(9, intRow).Value = Format(.Rows(0)("Amount"), "#,##0")

                        dg1.Item(10, intRow).Value = Format(.Rows(0)("ExraChargeRate"), "0.##")
                        dg1.Item(11, intRow).Value = Format(.Rows(0)("ExraChargeAmt"), "#,##0")

                        Return True
                    Else
                        ' The message names the card number whenever one was supplied, and the
                        ' reference number otherwise.
                        If Trim(.Rows(0)("CardNo")) <> "" Then
                            MsgBox("CardNo : " & Trim(.Rows(0)("CardNo")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        Else
                            MsgBox("RefNo : " & Trim(.Rows(0)("RefNo")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        End If
                    End If

                    Return False
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
        End Try
        ' This line is reached for an empty table or after a caught exception.
        Return False
    End Function

#End Region

#Region " Event "

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Selecting the whole text means a typed amount replaces the old one instead of appending to
    ''' it.
    ''' </summary>
    Private Sub txtCashAmt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCashAmt.GotFocus
        txtCashAmt.SelectionStart = 0
        txtCashAmt.SelectionLength = Len(txtCashAmt.Text)

        dg1.ClearSelection()
        dg2.ClearSelection()
        dg3.ClearSelection()
    End Sub

    ''' <summary>
    ''' F5 pays the outstanding balance in cash. For example, a total of 117,000 with 100,000 paid
    ''' puts 17,000 in the box and adds it. Nothing happens once the payment reaches the total. The
    ''' CDbl calls depend on the labels InsertAmount has formatted.
    ''' </summary>
    Private Sub txtCashAmt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCashAmt.KeyDown
        Try
            With e
                Select Case .KeyCode

                    Case Keys.F1 : btnSave_Click(btnSave, Nothing)
                    Case Keys.F2 : btnAddCash_Click(btnAddCash, Nothing)
                    Case Keys.F3 : btnOtherPayment_Click(btnOtherPayment, Nothing)
                    Case Keys.F4 : btnDelete_Click(btnDelete, Nothing)
                    Case Keys.F5
                        If CDbl(lblTotalPaymentAmt.Text) < CDbl(lblTotalAmt.Text) Then
                            txtCashAmt.Text = Format(CDbl(lblTotalAmt.Text) - CDbl(lblTotalPaymentAmt.Text), "#,##0")
                            btnAddCash_Click(btnAddCash, Nothing)
                        End If
                End Select
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCashAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCashAmt.KeyPress
        ' Enter (character 13) only moves focus to the add-cash button and does not add the cash
        ' itself.
        If Asc(e.KeyChar) = 13 Then
            btnAddCash.Focus()
            Exit Sub
        End If

        ' Setting Handled to True discards the keystroke, so pc_InputNumeric's result decides
        ' which characters reach the box.
        e.Handled = pc_InputNumeric(e.KeyChar, False, False)
    End Sub

    Private Sub txtCashAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCashAmt.LostFocus

    End Sub

    ''' <summary>
    ''' Adds the typed amount to the single CASH row, creating that row if it is missing, and then
    ''' recomputes the totals.
    ''' </summary>
    Private Sub btnAddCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCash.Click
        Dim strHeader As String = "Input Cash Payment"
        Dim blnFound As Boolean
        Dim intRow As Integer
        Dim intCashRow As Integer
        Dim dblTotalPayment As Double = 0

        Try
            ' Zero and negative amounts are rejected. Non-numeric text makes CDbl throw, and the
            ' catch below reports it.
            If CDbl(txtCashAmt.Text) <= 0 Then
                MsgBox("Cash Amount must not be lower than 0", MsgBoxStyle.Information, strHeader)
                txtCashAmt.Focus()
                Exit Sub
            End If

            ' The loop sums every payment row and remembers the first CASH row. Only that first
            ' CASH row ever receives later cash.
            If dg1.RowCount > 0 Then
                ' dblTotalPayment sums every payment row, and intRow is left pointing at the
                ' first CASH row.
                For intRow = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, intRow).Value) = "CASH" And Not blnFound Then
                        blnFound = True
                        intCashRow = intRow
                    End If

                    dblTotalPayment += CDbl(dg1.Item(2, intRow).Value)
                Next
                intRow = intCashRow
            End If

            ' When payments already equal the total exactly, the entered cash is dropped and focus
            ' goes to save. An overpaid total falls through, so the cash is still added.
            If dblTotalPayment > 0 Then
                If dblTotalPayment = CDbl(lblTotalAmt.Text) Then
                    txtCashAmt.Text = CStr(0)
                    btnSave.Focus()
                    Exit Sub
                End If
            End If

            If blnFound = True Then
                ' Both the base amount (column 9) and the payment total (column 2) grow by the
                ' entry. For example, a row holding "50,000" plus an entry of 20,000 becomes
                ' "70,000".
                dg1.Item(9, intRow).Value = Format(dg1.Item(9, intRow).Value + CDbl(txtCashAmt.Text), "#,##0")
                dg1.Item(2, intRow).Value = Format(dg1.Item(2, intRow).Value + CDbl(txtCashAmt.Text), "#,##0")
            Else
                intRow = dg1.RowCount
                dg1.Rows.Add()

                dg1.Item(1, intRow).Value = "CASH"
                dg1.Item(2, intRow).Value = Format(CDbl(txtCashAmt.Text), "#,##0")
                dg1.Item(3, intRow).Value = ""
                dg1.Item(4, intRow).Value = ""
                dg1.Item(5, intRow).Value = ""
                dg1.Item(6, intRow).Value = ""
                dg1.Item(7, intRow).Value = ""
                dg1.Item(8, intRow).Value = ""
                dg1.Item(9, intRow).Value = Format(CDbl(txtCashAmt.Text), "#,##0")

                ' Cash carries a zero extra-charge rate and amount, so InsertAmount adds no extra
                ' charge for it.
                dg1.Item(10, intRow).Value = Format(0, "0.##")
                dg1.Item(11, intRow).Value = Format(0, "#,##0")

            End If

            txtCashAmt.Text = Format(0, "#,##0")
            InsertAmount()

            dg1.ClearSelection()
            dg2.ClearSelection()
            dg3.ClearSelection()

            txtCashAmt.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes whichever dg1 row is current after asking for confirmation. Rows with a blank method
    ''' are left alone.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Dim strMethod As String
            Dim dblAmount As Double

            If dg1.RowCount <= 0 Then Exit Sub
            strMethod = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
            dblAmount = CDbl(Trim(dg1.Item(9, dg1.CurrentRow.Index).Value))

            If Trim(strMethod) = "" Then Exit Sub

            If MsgBox("Are You Sure To Delete Payment : " & Trim(strMethod) & " - " & Format(dblAmount, "#,##0"), vbQuestion + vbYesNo, "Delete Payment") = vbYes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
            End If

            ' The totals are recomputed even when the user answers No, which does no harm because
            ' they are rebuilt from the grids.
            InsertAmount()

            dg1.ClearSelection()
            dg2.ClearSelection()
            dg3.ClearSelection()
            txtCashAmt.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#Region "============ dg1 =============="
    ''' <summary>
    ''' These shortcuts mirror the cash box, except that F5 only returns focus to the cash box and
    ''' F4 is not mapped.
    ''' </summary>
    Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
        Try
            With e
                Select Case .KeyCode

                    Case Keys.F1 : btnSave_Click(btnSave, Nothing)
                    Case Keys.F2 : btnAddCash_Click(btnAddCash, Nothing)
                    Case Keys.F3 : btnOtherPayment_Click(btnOtherPayment, Nothing)
                    Case Keys.F5 : txtCashAmt.Focus()

                End Select
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.LostFocus
        Try
            dg1.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 shows the 1-based row number, written during painting so numbers close up after a
    ''' deletion. The value is written only when it differs, which avoids rewriting unchanged rows
    ''' on every paint.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "============ dg2 =============="
    ''' <summary>
    ''' dg2 uses the same shortcuts as dg1.
    ''' </summary>
    Private Sub dg2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg2.KeyDown
        Try
            With e
                Select Case .KeyCode

                    Case Keys.F1 : btnSave_Click(btnSave, Nothing)
                    Case Keys.F2 : btnAddCash_Click(btnAddCash, Nothing)
                    Case Keys.F3 : btnOtherPayment_Click(btnOtherPayment, Nothing)
                    Case Keys.F5 : txtCashAmt.Focus()

                End Select
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg2.LostFocus
        Try
            dg2.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' dg2 keeps its column 0 numbering the same way as dg1.
    ''' </summary>
    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "============ dg3 =============="
    ''' <summary>
    ''' dg3 uses the same shortcuts as dg1.
    ''' </summary>
    Private Sub dg3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg3.KeyDown
        Try
            With e
                Select Case .KeyCode

                    Case Keys.F1 : btnSave_Click(btnSave, Nothing)
                    Case Keys.F2 : btnAddCash_Click(btnAddCash, Nothing)
                    Case Keys.F3 : btnOtherPayment_Click(btnOtherPayment, Nothing)
                    Case Keys.F5 : txtCashAmt.Focus()

                End Select
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg3.LostFocus
        Try
            dg3.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' dg3 keeps its column 0 numbering the same way as dg1.
    ''' </summary>
    Private Sub dg3_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg3.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg3.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg3.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#End Region

End Class
