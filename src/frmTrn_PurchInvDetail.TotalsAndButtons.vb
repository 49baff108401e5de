' Computes and shows the purchase invoice totals and runs the buttons and grid events of its
' detail form. Four grids work in pairs: dg1 (goods receipts) with its items in dg2, and dg3
' (purchase returns) with its items in dg4. Selecting a row in dg1 or dg3 copies its key into a
' hidden text box and reloads the matching item grid. Editing an item opens pnlEdit and locks the
' rest of the form until btnProcess_Click or btnCancelEdit_Click ends the edit. btnProcess_Click
' writes the new price and quantity into dsDataItemGR or dsDataItemPRet, rolls the sum up into the
' header grid, and calls InsertTotal to rebuild every figure.
Partial Public Class frmTrn_PurchInvDetail
    Inherits Form

    ''' <summary>
    ''' Rebuilds all computed columns in dg1 and dg3 and the invoice summary boxes. A nonzero
    ''' optional argument overrides that figure, and zero means use the value already in the form.
    ''' With a received-minus-returns base of 750 and a discount rate of 2, the discount is 15. If
    ''' the tax and PPH rates are both 10, each is 73.5 on the remaining 735. With no mailer or bank
    ''' charge, the invoice total is 750 - 15 + 73.5 + 73.5 = 882.
    ''' </summary>
    Private Sub InsertTotal(Optional ByVal pi_dblDiscRate As Double = 0, Optional ByVal pi_dblTaxAmount As Double = 0, Optional ByVal pi_dblPPHAmount As Double = 0)

        Dim dblSubTotalBefDisc As Double
        Dim dblSubTotalAftDisc As Double
        Dim dblSubTotalBefDiscPRet As Double
        Dim dblSubTotalAftDiscPRet As Double
        Dim intLoop As Integer
        Dim intLoopI As Integer

        Dim dblTax1 As Double
        Dim dblTax2 As Double

        Dim dblTTL As Double
        Dim dblNTTL As Double

        Dim dblDisc As Double
        Dim dblTax As Double
        Dim dblPPH As Double
        Dim dblMailer As Double
        Dim dblBank As Double

        Try
            dblSubTotalBefDisc = 0
            dblSubTotalBefDiscPRet = 0
            dblSubTotalAftDisc = 0
            For intLoop = 0 To dg1.RowCount - 1
                ' Column 10 is the row amount and column 11 a percentage of it, rounded to a whole
                ' number. Math.Round rounds halves to even, so 12.5 becomes 12. With 1000 and 10
                ' this gives 100; less column 13 of 50 leaves 850; column 14 at 10 percent adds
                ' 85, so column 16 shows 935.
                dblTax1 = Math.Round(CDbl(dg1.Item(10, intLoop).Value) * (CDbl(dg1.Item(11, intLoop).Value) / 100))
                dblSubTotalAftDisc = (CDbl(dg1.Item(10, intLoop).Value) - dblTax1) - dg1.Item(13, intLoop).Value
                dblTax2 = dblSubTotalAftDisc * (CDbl(dg1.Item(14, intLoop).Value) / 100)
                dblTTL = dblSubTotalAftDisc + dblTax2
                dg1.Item(12, intLoop).Value = Format(dblTax1, "#,##0.00")
                dg1.Item(15, intLoop).Value = Format(dblTax2, "#,##0.00")
                dg1.Item(16, intLoop).Value = Format(dblTTL, "#,##0.00")

                ' The running sum takes the amount after columns 11 and 13 are taken off, not the
                ' column 16 total, so the column 14 percentage never reaches the invoice base.
                dblSubTotalBefDisc = dblSubTotalBefDisc + dblSubTotalAftDisc
            Next

            ' Runs the same steps over returns, with columns 8, 9, 11 and 12 as inputs and 10, 13
            ' and 14 as outputs.
            For intLoopI = 0 To dg3.RowCount - 1
                dblTax1 = Math.Round(CDbl(dg3.Item(8, intLoopI).Value) * (CDbl(dg3.Item(9, intLoopI).Value) / 100))
                dblSubTotalAftDiscPRet = (CDbl(dg3.Item(8, intLoopI).Value) - dblTax1) - dg3.Item(11, intLoopI).Value
                dblTax2 = dblSubTotalAftDiscPRet * (CDbl(dg3.Item(12, intLoopI).Value) / 100)
                dblNTTL = dblSubTotalAftDiscPRet + dblTax2
                dg3.Item(10, intLoopI).Value = Format(dblTax1, "#,##0.00")
                dg3.Item(13, intLoopI).Value = Format(dblTax2, "#,##0.00")
                dg3.Item(14, intLoopI).Value = Format(dblNTTL, "#,##0.00")

                dblSubTotalBefDiscPRet = dblSubTotalBefDiscPRet + dblSubTotalAftDiscPRet
            Next

            ' A rate argument wins over the typed amount; otherwise txtDiscAmount must hold a
            ' number, or CDbl throws and the Catch shows the message.
            If pi_dblDiscRate <> 0 Then
                dblDisc = (dblSubTotalBefDisc - dblSubTotalBefDiscPRet) * (pi_dblDiscRate / 100)
            Else
                dblDisc = CDbl(txtDiscAmount.Text)
            End If
            ' The rate is derived back from the amount so both boxes agree. When received minus
            ' returns is zero, the entered rate is kept rather than replaced with NaN.
            If (dblSubTotalBefDisc - dblSubTotalBefDiscPRet) <> 0 Then txtDiscRate.Text = Format((dblDisc / (dblSubTotalBefDisc - dblSubTotalBefDiscPRet)) * 100, "0.00")
            txtDiscAmount.Text = Format(dblDisc, "#,##0.00")

            ' Tax and PPH use the base after the discount. A given amount is used as is, and the
            ' rate box is then filled from it.
            If pi_dblTaxAmount <> 0 Then
                dblTax = pi_dblTaxAmount
            Else
                dblTax = ((dblSubTotalBefDisc - dblSubTotalBefDiscPRet - dblDisc) * (CDbl(txtTaxRate.Text) / 100))
            End If
            ' Skipping this when the base is zero keeps the typed rate, the same as the discount
            ' rate rule above.
            If (dblSubTotalBefDisc - dblSubTotalBefDiscPRet - dblDisc) <> 0 Then txtTaxRate.Text = Format((dblTax / (dblSubTotalBefDisc - dblSubTotalBefDiscPRet - dblDisc)) * 100, "0.00")
            txtTaxAmount.Text = Format(dblTax, "#,##0.00")

            If pi_dblPPHAmount <> 0 Then
                dblPPH = pi_dblPPHAmount
            Else
                dblPPH = ((dblSubTotalBefDisc - dblSubTotalBefDiscPRet - dblDisc) * (CDbl(txtPPHRate.Text) / 100))
            End If
            If (dblSubTotalBefDisc - dblSubTotalBefDiscPRet - dblDisc) <> 0 Then txtPPHRate.Text = Format((dblPPH / (dblSubTotalBefDisc - dblSubTotalBefDiscPRet - dblDisc)) * 100, "0.00")
            txtPPHAmount.Text = Format(dblPPH, "#,##0.00")

            dblMailer = CDbl(txtMailerCharge.Text)
            dblBank = CDbl(txtBankCharge.Text)

            lblCapTotalGR.Text = Format(dblSubTotalBefDisc, "#,##0.00")
            ' Returns are shown as a negative figure, while the invoice total subtracts them
            ' directly.
            lblCapTotalPRet.Text = Format(dblSubTotalBefDiscPRet * -1, "#,##0.00")
            ' PPH is added to the total like tax, while the mailer and bank charges are
            ' subtracted.
            lblCapTotalPInv.Text = Format((dblSubTotalBefDisc - dblSubTotalBefDiscPRet) - dblDisc + dblTax + dblPPH - dblMailer - dblBank, "#,##0.00")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try

            ' Nothing is saved unless IsValid passes. On success the form is disposed first, and
            ' only then is the list on frmTrn_PurchInv refreshed, so the list reads the data after
            ' it is saved.
            If IsValid() = True Then
                If SaveData() = True Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Me.Dispose()
                    frmTrn_PurchInv.InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try

            ' View mode has nothing to lose, so it closes without asking; any other mode asks for
            ' confirmation first.
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
            Else
                If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Title:="Exit Transaction") = MsgBoxResult.Yes Then
                    Me.Dispose()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg2.CellDoubleClick
        Try

            ' Sends the double-click through btnEdit_Click, whose Enabled check ignores it while
            ' an edit is already open.
            btnEdit_Click(btnEdit, Nothing)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg3_DoubleClick(sender As Object, e As EventArgs) Handles dg3.DoubleClick
        Try

            btnEditRet_Click(btnEditRet, Nothing)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged
        ' When the grid has no current row, the read throws and is skipped. Because the box was
        ' cleared first, txtIDdg1 stays empty instead of keeping the old key.
        On Error Resume Next
        txtIDdg1.Text = ""
        txtIDdg1.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        ' Runs after txtIDdg1 is updated, so the item reload uses the newly selected receipt.
        InsertGridGRItem()

        chkTaxInclude.Enabled = True
        ' The tax-include box is only editable for a selected receipt. It is ticked when column 17
        ' of that row equals 1.
        If txtIDdg1.Text = "" Then
            chkTaxInclude.Checked = False
            chkTaxInclude.Enabled = False
        Else
            chkTaxInclude.Checked = IIf(dg1.Item(17, dg1.CurrentRow.Index).Value = 1, True, False)
        End If
    End Sub

    Private Sub dg2_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg2.CurrentCellChanged
        On Error Resume Next
        txtIDdg2.Text = ""
        ' The dg2 item key is kept in txtIDdg2, which btnEdit_Click checks before it opens an
        ' edit.
        txtIDdg2.Text = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
    End Sub

    Private Sub dg3_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg3.CurrentCellChanged
        On Error Resume Next

        txtIDdg3.Text = ""
        txtIDdg3.Text = Trim(dg3.Item(1, dg3.CurrentRow.Index).Value)
        ' Like the dg1 handler, reloads the return items after txtIDdg3 changes.
        InsertGridPRetItem()
    End Sub

    Private Sub dg4_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg4.CurrentCellChanged
        On Error Resume Next

        txtIDdg4.Text = ""
        ' Keeps the selected return item key in txtIDdg4, which btnEditRet_Click requires to be
        ' non-empty.
        txtIDdg4.Text = Trim(dg4.Item(1, dg4.CurrentRow.Index).Value)
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try

            If e.RowIndex >= 0 Then
                ' Keeps column 0 as a 1-based row number. Writing only when the text differs
                ' avoids setting the cell again on every repaint.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try

            If e.RowIndex >= 0 Then
                ' The same row numbering as dg1, applied to dg2.
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg3_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg3.RowPrePaint
        Try

            If e.RowIndex >= 0 Then
                ' The same row numbering as dg1, applied to dg3.
                If Convert.ToString(dg3.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg3.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg4_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg4.RowPrePaint
        Try

            If e.RowIndex >= 0 Then
                ' The same row numbering as dg1, applied to dg4.
                If Convert.ToString(dg4.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg4.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens pnlEdit for the selected receipt item and disables everything that could change the
    ''' selection or the totals while editing. The return tab is disabled so only this receipt's
    ''' data can change.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            ' This handler is also called directly from dg2_CellDoubleClick, so the disabled
            ' state, not the click, is what blocks a second edit.
            If btnEdit.Enabled = False Then
                Exit Sub
            End If

            If Trim(txtIDdg2.Text) = "" Then Exit Sub

            dg1.Enabled = False
            dg2.Enabled = False

            pnlData.Enabled = False
            pnlAmount.Enabled = False
            pnlMailerAndBank.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            TabPPRet.Enabled = False

            m_blnOnlySelectTab = True

            btnEdit.Enabled = False
            txtGRNo.Enabled = False
            btnAddGR.Enabled = False
            btnDeleteGR.Enabled = False
            txtRemark.Enabled = False

            ' True sends btnProcess_Click to dsDataItemGR, keyed by txtIDdg1; btnEditRet_Click
            ' sets it False for returns.
            m_blnEditGR = True
            pnlEdit.Enabled = True
            pnlEdit.Visible = True
            txtItemID.Text = Trim(txtIDdg2.Text)
            txtItemName.Text = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)
            ' Reads the name from column 2, quantity from column 3 and price from column 5 of dg2.
            ' Quantity is shown with no decimals and price with two.
            txtQty.Text = Format(CDbl(dg2.Item(3, dg2.CurrentRow.Index).Value), "#,##0")
            txtPrice.Text = Format(CDbl(dg2.Item(5, dg2.CurrentRow.Index).Value), "#,##0.00")
            txtPrice.Focus()
            ' Pressing Esc during an edit now runs btnCancelEdit_Click instead of the form's
            ' cancel button.
            Me.CancelButton = btnCancelEdit

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors btnEdit_Click for a return item in dg4. It locks the goods receipt tab instead and
    ''' clears m_blnEditGR.
    ''' </summary>
    Private Sub btnEditRet_Click(sender As Object, e As EventArgs) Handles btnEditRet.Click
        Try

            If btnEditRet.Enabled = False Then
                Exit Sub
            End If

            If Trim(txtIDdg4.Text) = "" Then Exit Sub

            dg3.Enabled = False
            dg4.Enabled = False

            pnlData.Enabled = False
            pnlAmount.Enabled = False
            pnlMailerAndBank.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            TabPGR.Enabled = False

            m_blnOnlySelectTab = True

            btnEditRet.Enabled = False
            txtPurRetNo.Enabled = False
            btnAddPRet.Enabled = False
            btnDeletePRet.Enabled = False
            txtRemark.Enabled = False

            m_blnEditGR = False
            pnlEdit.Enabled = True
            pnlEdit.Visible = True
            txtItemID.Text = Trim(txtIDdg4.Text)
            txtItemName.Text = Trim(dg4.Item(2, dg4.CurrentRow.Index).Value)
            txtQty.Text = Format(CDbl(dg4.Item(3, dg4.CurrentRow.Index).Value), "#,##0")
            txtPrice.Text = Format(CDbl(dg4.Item(5, dg4.CurrentRow.Index).Value), "#,##0.00")
            txtPrice.Focus()
            Me.CancelButton = btnCancelEdit

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the edited price and quantity into the item dataset for the selected header and
    ''' recomputes the row totals. It rolls the sum up into the header grid and rebuilds the invoice
    ''' totals. The edit panel closes only on success; on rejection or a missing item it stays open.
    ''' </summary>
    Private Sub btnProcess_Click(sender As Object, e As EventArgs) Handles btnProcess.Click
        Dim blnFound As Boolean
        Dim dblDiscAmount As Double
        Dim dblTotalAmount As Double
        Dim intLoop As Integer
        Dim strMsg_Jdl As String = "Edit Item Purchase Invoice"
        Dim intR As Integer
        Dim intRT As Integer
        Try

            ' A price of zero or less is rejected. Text that is not a number makes CDbl throw, and
            ' the Catch reports it.
            If CDbl(txtPrice.Text) <= 0 Then
                MsgBox("Price must not be lower than 0", MsgBoxStyle.Information, strMsg_Jdl)
                txtPrice.Focus()
                Exit Sub
            End If

            If m_blnEditGR = True Then
                If dsDataItemGR.Tables(0).Rows.Count > 0 Then
                    For intLoop = 0 To dsDataItemGR.Tables(0).Rows.Count - 1
                        ' An item row matches only on both the receipt number from txtIDdg1 and
                        ' the item ID. blnFound starts False, so no match means the else branch
                        ' runs.
                        If dsDataItemGR.Tables(0).Rows(intLoop).Item("GRNo") = Trim(txtIDdg1.Text) And _
                        dsDataItemGR.Tables(0).Rows(intLoop).Item("ItemID") = Trim(txtItemID.Text) Then
                            blnFound = True
                            Exit For
                        End If
                    Next
                End If

                If blnFound = True Then

                    For intLoop = 0 To dsDataItemGR.Tables(0).Rows.Count - 1
                        If dsDataItemGR.Tables(0).Rows(intLoop).Item("GRNo") = Trim(txtIDdg1.Text) And _
                        dsDataItemGR.Tables(0).Rows(intLoop).Item("ItemID") = Trim(txtItemID.Text) Then

                            dsDataItemGR.Tables(0).Rows(intLoop).Item("Price") = CDbl(txtPrice.Text)
                            dsDataItemGR.Tables(0).Rows(intLoop).Item("Qty") = CDbl(txtQty.Text)

                            ' Receipt items pass both DiscRate1 and DiscRate2. The dblDiscAmount
                            ' and dblTotalAmount passed here are what get stored in the row next.
                            InsertTotalPerItem(dsDataItemGR.Tables(0).Rows(intLoop).Item("Qty"), _
                                              dsDataItemGR.Tables(0).Rows(intLoop).Item("Price"), _
                                              dsDataItemGR.Tables(0).Rows(intLoop).Item("DiscRate1"), _
                                              dsDataItemGR.Tables(0).Rows(intLoop).Item("DiscRate2"), _
                                              dblDiscAmount, dblTotalAmount)

                            dsDataItemGR.Tables(0).Rows(intLoop).Item("DiscAmount") = dblDiscAmount
                            dsDataItemGR.Tables(0).Rows(intLoop).Item("TotalAmount") = dblTotalAmount

                            Exit For

                        End If
                    Next

                    ' dblTotalAmount is reused: reset here, it becomes the sum of TotalAmount over
                    ' every item of this receipt. For items of 500 and 300, column 10 of the
                    ' matching dg1 row becomes 800.
                    dblTotalAmount = 0
                    For intLoop = 0 To dsDataItemGR.Tables(0).Rows.Count - 1
                        If dsDataItemGR.Tables(0).Rows(intLoop).Item("GRNo") = Trim(txtIDdg1.Text) Then
                            dblTotalAmount = dblTotalAmount + dsDataItemGR.Tables(0).Rows(intLoop).Item("TotalAmount")
                        End If
                    Next

                    If dg1.Rows.Count > 0 Then
                        For intR = 0 To dg1.Rows.Count - 1
                            If dg1.Item(1, intR).Value = Trim(txtIDdg1.Text) Then
                                ' Column 10 is the amount InsertTotal reads for each receipt row,
                                ' so updating it lets the next call carry the edit into the
                                ' invoice totals.
                                dg1.Item(10, intR).Value = Format(dblTotalAmount, "#,##0.00")
                                Exit For
                            End If
                        Next
                    End If

                    ' The item grid is reloaded before InsertTotal so both grids show the updated
                    ' figures.
                    InsertGridGRItem()
                    InsertTotal()

                Else
                    MsgBox("Item : " & Trim(txtItemID.Text) & "-" & Trim(txtItemName.Text) & " not found in grid", MsgBoxStyle.Information, Title:="Item not Found")
                    Exit Sub
                End If
            Else
                If dsDataItemPRet.Tables(0).Rows.Count > 0 Then
                    For intLoop = 0 To dsDataItemPRet.Tables(0).Rows.Count - 1
                        If dsDataItemPRet.Tables(0).Rows(intLoop).Item("PRetNo") = Trim(txtIDdg3.Text) And _
                        dsDataItemPRet.Tables(0).Rows(intLoop).Item("ItemID") = Trim(txtItemID.Text) Then
                            blnFound = True
                            Exit For
                        End If
                    Next
                End If

                If blnFound = True Then

                    For intLoop = 0 To dsDataItemPRet.Tables(0).Rows.Count - 1
                        If dsDataItemPRet.Tables(0).Rows(intLoop).Item("PRetNo") = Trim(txtIDdg3.Text) And _
                        dsDataItemPRet.Tables(0).Rows(intLoop).Item("ItemID") = Trim(txtItemID.Text) Then

                            dsDataItemPRet.Tables(0).Rows(intLoop).Item("Price") = CDbl(txtPrice.Text)
                            dsDataItemPRet.Tables(0).Rows(intLoop).Item("Qty") = CDbl(txtQty.Text)

                            ' Return items have a single DiscRate, so 0 is passed as the second
                            ' rate.
                            InsertTotalPerItem(dsDataItemPRet.Tables(0).Rows(intLoop).Item("Qty"), _
                                              dsDataItemPRet.Tables(0).Rows(intLoop).Item("Price"), _
                                              dsDataItemPRet.Tables(0).Rows(intLoop).Item("DiscRate"), 0, _
                                              dblDiscAmount, dblTotalAmount)

                            dsDataItemPRet.Tables(0).Rows(intLoop).Item("DiscAmount") = dblDiscAmount
                            dsDataItemPRet.Tables(0).Rows(intLoop).Item("TotalAmount") = dblTotalAmount

                            Exit For

                        End If
                    Next

                    dblTotalAmount = 0
                    For intLoop = 0 To dsDataItemPRet.Tables(0).Rows.Count - 1
                        If dsDataItemPRet.Tables(0).Rows(intLoop).Item("PRetNo") = Trim(txtIDdg3.Text) Then
                            dblTotalAmount = dblTotalAmount + dsDataItemPRet.Tables(0).Rows(intLoop).Item("TotalAmount")
                        End If
                    Next

                    If dg3.Rows.Count > 0 Then
                        For intRT = 0 To dg3.Rows.Count - 1
                            If dg3.Item(1, intRT).Value = Trim(txtIDdg3.Text) Then
                                ' For returns the rolled-up sum goes into dg3 column 8, the amount
                                ' column that InsertTotal reads for returns.
                                dg3.Item(8, intRT).Value = Format(dblTotalAmount, "#,##0.00")
                                Exit For
                            End If
                        Next
                    End If

                    InsertGridPRetItem()
                    InsertTotal()
                Else
                    MsgBox("Item : " & Trim(txtItemID.Text) & "-" & Trim(txtItemName.Text) & " not found in grid", MsgBoxStyle.Information, Title:="Item not Found")
                    Exit Sub
                End If
            End If

            ' The edit is closed only after a successful update. The not-found branches exit
            ' earlier and leave pnlEdit open.
            btnCancelEdit_Click(btnCancelEdit, Nothing)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Undoes the locking done by both edit handlers, whichever one opened the edit. It re-enables
    ''' all four grids and both tabs, then hides pnlEdit.
    ''' </summary>
    Private Sub btnCancelEdit_Click(sender As Object, e As EventArgs) Handles btnCancelEdit.Click
        Try

            dg1.Enabled = True
            dg2.Enabled = True
            dg3.Enabled = True
            dg4.Enabled = True

            pnlData.Enabled = True
            pnlAmount.Enabled = True
            pnlMailerAndBank.Enabled = True
            btnSave.Enabled = True
            btnCancel.Enabled = True

            btnEdit.Enabled = True
            btnEditRet.Enabled = True
            txtGRNo.Enabled = True
            btnAddGR.Enabled = True
            btnDeleteGR.Enabled = True
            txtPurRetNo.Enabled = True
            btnAddPRet.Enabled = True
            btnDeletePRet.Enabled = True

            m_blnOnlySelectTab = False
            TabPGR.Enabled = True
            TabPPRet.Enabled = True
            txtRemark.Enabled = True
            pnlEdit.Enabled = False
            pnlEdit.Visible = False

            ' Gives Esc back to btnCancel and returns focus to the receipts grid.
            Me.CancelButton = btnCancel
            dg1.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Cancels every close request through this event, so the title-bar close button does not close
    ''' the form. The form is removed by the Dispose calls in btnSave_Click and btnCancel_Click
    ''' instead.
    ''' </summary>
    Private Sub frmTrn_GoodRcvDetail_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
    End Sub
End Class
