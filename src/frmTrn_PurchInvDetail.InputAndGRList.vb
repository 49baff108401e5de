' Drives keyboard entry and the GR and purchase-return lists of a purchase-invoice form. Enter
' moves focus along a fixed chain of fields, and F1 or Enter on an empty code box opens a browse
' lookup. A lookup counts as successful when the matching name box is no longer blank. GR and
' return numbers reach dg1 and dg3 only through their Add buttons, after a duplicate check.
' Deleting one removes the grid row and the matching rows of dsDataItemGR or dsDataItemPRet, then
' rebuilds the item grid. Changes to the charge fields and deletions end with InsertTotal(0, 0,
' 0), so the totals follow the data.
Partial Public Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centres pnlEdit on TabCData. X is centred across the tab width only, while Y is offset by
    ''' TabCData.Top. Example: Width 800 and panel width 400 give X = 200; Top 50, Height 600 and
    ''' panel height 300 give Y = 50 + 150 = 200. CInt rounds .5 to the nearest even integer.
    ''' </summary>
    Private Sub frmTrn_GoodRcvDetail_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            pnlEdit.Location = New Point(CInt((TabCData.Width - pnlEdit.Width) / 2), CInt(TabCData.Top + ((TabCData.Height - pnlEdit.Height) / 2)))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' BrowseSupplier returns nothing here, so success is judged by txtSuppName having been filled,
    ''' and focus moves on only then. Calling BringToFront on MainForm and then on Me keeps this
    ''' form in front of the main form after the browse.
    ''' </summary>
    Private Sub txtSuppID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuppID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseSupplier()

                If Trim(txtSuppName.Text) <> "" Then txtNoInvSupp.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuppID.KeyPress
        Try
            ' Asc of the Enter key character is 13, the same as Keys.Enter, so this test catches
            ' Enter. A typed code is resolved through GetSupplierInfo, and focus advances only
            ' when it returns True. An empty box falls back to the browse.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtSuppID.Text) <> "" Then

                    If GetSupplierInfo() Then
                        txtNoInvSupp.Focus()
                    End If
                Else
                    BrowseSupplier()

                    If Trim(txtSuppName.Text) <> "" Then txtNoInvSupp.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Re-resolves the code whenever the box is left, so a code typed and then tabbed past is still
    ''' looked up. When Enter has just resolved it and moved focus, this runs GetSupplierInfo a
    ''' second time.
    ''' </summary>
    Private Sub txtSuppID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuppID.LostFocus
        Try
            GetSupplierInfo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the supplier handlers for the branch code, and also advances to txtNoInvSupp on
    ''' success.
    ''' </summary>
    Private Sub txtBranchID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranchID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseBranch()

                If Trim(txtBranchName.Text) <> "" Then txtNoInvSupp.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtBranchID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBranchID.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtBranchID.Text) <> "" Then

                    If GetBranchInfo() Then
                        txtNoInvSupp.Focus()
                    End If
                Else
                    BrowseBranch()

                    If Trim(txtBranchName.Text) <> "" Then txtNoInvSupp.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' As with the supplier box, leaving the branch box always calls GetBranchInfo, whatever it
    ''' returns.
    ''' </summary>
    Private Sub txtBranchID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBranchID.LostFocus
        Try
            GetBranchInfo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The header Enter chain runs date, supplier ID, supplier invoice no, tax invoice no, GR no,
    ''' then the Add GR button.
    ''' </summary>
    Private Sub dtpPInvDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpPInvDate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtSuppID.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtNoInvSupp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoInvSupp.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtNoInvTax.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtNoInvTax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoInvTax.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtGRNo.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the supplier and branch handlers, BringToFront runs on every key down here, not only
    ''' after F1.
    ''' </summary>
    Private Sub txtGRNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGRNo.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseGR()
            End If
            MainForm.BringToFront()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' A non-empty GR number only moves focus to btnAddGR. Nothing is checked or loaded until that
    ''' button is clicked.
    ''' </summary>
    Private Sub txtGRNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGRNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtGRNo.Text) <> "" Then
                    btnAddGR.Focus()
                Else
                    BrowseGR()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as the GR number box. BringToFront runs on every key down, not only after F1.
    ''' </summary>
    Private Sub txtPurRetNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPurRetNo.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowsePRet()
            End If
            MainForm.BringToFront()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' A typed return number is validated and loaded only by btnAddPRet; Enter on an empty box
    ''' opens the browse.
    ''' </summary>
    Private Sub txtPurRetNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPurRetNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtPurRetNo.Text) <> "" Then
                    btnAddPRet.Focus()
                Else
                    BrowsePRet()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keys other than Enter go to pc_InputNumeric, whose Boolean result becomes e.Handled. A True
    ''' result stops the character from reaching the box.
    ''' </summary>
    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnProcess.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar.ToString, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.LostFocus
        Dim l_dblTemp As Double
        Try
            ' Empty or non-numeric text leaves l_dblTemp at 0, so the box shows "0.00". Example:
            ' "1234.5" becomes "1,234.50".
            If IsNumeric(txtPrice.Text) Then l_dblTemp = CDbl(txtPrice.Text)
            txtPrice.Text = Format(l_dblTemp, "#,##0.00")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtMailerCharge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMailerCharge.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtBankCharge.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar.ToString, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtMailerCharge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMailerCharge.LostFocus
        Dim l_dblTemp As Double
        Try
            ' sender is typed Object, so sender.Text is a late-bound call. After reformatting,
            ' InsertTotal(0, 0, 0) runs, the same call the delete handlers make after changing the
            ' data.
            If IsNumeric(sender.Text) Then l_dblTemp = CDbl(sender.Text)
            sender.Text = Format(l_dblTemp, "#,##0.00")
            InsertTotal(0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtBankCharge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankCharge.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' End of the lower Enter chain, where Enter on the bank charge moves to Save.
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar.ToString, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtBankCharge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankCharge.LostFocus
        Dim l_dblTemp As Double
        Try
            ' Same reformat-and-total step as the mailer charge, so either charge field updates
            ' the totals when it is left.
            If IsNumeric(sender.Text) Then l_dblTemp = CDbl(sender.Text)
            sender.Text = Format(l_dblTemp, "#,##0.00")
            InsertTotal(0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub btnAddGR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddGR.Click
        Dim intRow As Integer
        Try
            '-----To avoid the same GR No----
            If dg1.RowCount > 0 Then
                For intRow = 0 To dg1.RowCount - 1
                    ' Compares trimmed column 1 of each dg1 row with the trimmed text. On a match
                    ' it stops before GetGRInfo runs, so a GR number can appear only once in the
                    ' grid.
                    If Trim(dg1.Item(1, intRow).Value) = Trim(txtGRNo.Text) Then
                        MsgBox("GR No has already in grid", MsgBoxStyle.Information, "Add GR No")
                        txtGRNo.Focus()
                        Exit Sub
                    End If
                Next
            End If

            '-------------------------
            GetGRInfo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDeleteGR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteGR.Click
        Dim strGRNo As String
        Dim intRow As Integer
        Dim l_dtb As DataTable
        Try
            If dg1.RowCount <= 0 Then Exit Sub
            ' The GR number is read from column 1 of the current row before that row is removed,
            ' because it is still needed to find the item rows.
            strGRNo = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)

            If Trim(strGRNo) = "" Then Exit Sub

            If MsgBox("Are you sure To delete this GR = " & Trim(strGRNo), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete GR No") = MsgBoxResult.Yes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                'Update DSDataItemGR
                l_dtb = dsDataItemGR.Tables(0)
                If l_dtb.Rows.Count > 0 Then
                    ' Walks backward because Delete removes rows still in the Added state
                    ' outright, and a backward walk keeps the unvisited indexes valid.
                    For intRow = l_dtb.Rows.Count - 1 To 0 Step -1
                        If l_dtb.Rows(intRow).Item("GRNo") = strGRNo Then
                            l_dtb.Rows(intRow).Delete()
                        End If
                    Next
                End If
                l_dtb = Nothing

                ' Refresh order matters. dg2_CurrentCellChanged is invoked directly with Nothing
                ' as event args, then the item grid is rebuilt from the trimmed table, then the
                ' totals are recomputed.
                dg2_CurrentCellChanged(dg2, Nothing)
                InsertGridGRItem()
                InsertTotal(0, 0, 0)
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub TabCData_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabCData.Selecting
        Try
            ' Disabled tabs are refused only while m_blnOnlySelectTab is True. When it is False,
            ' any tab, disabled or not, can be selected.
            If m_blnOnlySelectTab = True Then
                If e.TabPage.Enabled = False Then
                    e.Cancel = True
                    Return
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddPRet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddPRet.Click
        Dim intRow As Integer
        Try
            '-----To avoid the same PRet No----
            If dg3.RowCount > 0 Then
                For intRow = 0 To dg3.RowCount - 1
                    ' Same duplicate guard as for GR numbers, applied to column 1 of dg3.
                    If Trim(dg3.Item(1, intRow).Value) = Trim(txtPurRetNo.Text) Then
                        MsgBox("Purchase Return No has already in grid", MsgBoxStyle.Information, "Add Purchase Return No")
                        txtPurRetNo.Focus()
                        Exit Sub
                    End If
                Next
            End If
            '-------------------------
            GetPRetInfo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDeletePRet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeletePRet.Click
        Dim strPRetNo As String
        Dim intRow As Integer
        Dim l_dtb As DataTable
        Try
            If dg3.RowCount <= 0 Then Exit Sub
            ' As in the GR delete, the key is captured first and then matched against the PRetNo
            ' column of dsDataItemPRet.
            strPRetNo = Trim(dg3.Item(1, dg3.CurrentRow.Index).Value)

            If Trim(strPRetNo) = "" Then Exit Sub

            If MsgBox("Are you sure To delete this Purchase Return = " & Trim(strPRetNo), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Purchase Return No") = MsgBoxResult.Yes Then
                dg3.Rows.RemoveAt(dg3.CurrentRow.Index)
                'Update DSDataItemPRet
                l_dtb = dsDataItemPRet.Tables(0)
                If l_dtb.Rows.Count > 0 Then
                    ' Same backward walk as the GR delete, for the same index reason.
                    For intRow = l_dtb.Rows.Count - 1 To 0 Step -1
                        If l_dtb.Rows(intRow).Item("PRetNo") = strPRetNo Then
                            l_dtb.Rows(intRow).Delete()
                        End If
                    Next
                End If
                l_dtb = Nothing

                ' Unlike the GR delete, dg2_CurrentCellChanged is not called here; only the
                ' purchase-return item grid and the totals are rebuilt.
                InsertGridPRetItem()
                InsertTotal(0, 0, 0)
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Second Enter chain: reference no, bill no, bank combo, mailer charge, bank
                ' charge, then Save.
                txtBillNo.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtBillNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBillNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                cboBank.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub cboBank_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBank.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtMailerCharge.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSelectMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectMulti.Click
        Try
            ' A filled supplier name serves as proof that the supplier code resolved, because the
            ' trimmed code is the filter passed to the multi-select search.
            If Trim(txtSuppName.Text) = "" Then
                MsgBox("Supplier must be filled", MsgBoxStyle.Information, "Insert GR")
                txtSuppID.Focus()
                Exit Sub
            End If
            With frmSearch_GRMulti
                ' The dialog is shown only when SetFormSearchGR returns True. Its p_dsGRSelected
                ' is read after ShowDialog returns, and only a non-empty selection is passed on to
                ' GetGRInfoMultiPle.
                If .SetFormSearchGR(Trim(txtSuppID.Text), "", "", "", True) Then
                    .ShowDialog()
                    If .p_dsGRSelected.Tables(0).Rows.Count > 0 Then
                        GetGRInfoMultiPle(.p_dsGRSelected)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


End Class
