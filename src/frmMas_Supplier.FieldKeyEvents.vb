' Handles the supplier master form's buttons, the supplier grid dg1 and the key events of its
' entry fields. Edit and Delete first check the user's right through pc_IsUserValid and need a
' non-blank txtID; Edit then switches the controls into edit mode, and Delete asks for
' confirmation and calls clsMaster.DELETE_SUPPLIER. Save runs IsValid then SaveData, and on
' success resets the form through btnCancel_Click and reloads dg1 with InsertGrid. Moving the
' grid's current cell copies column 2 into txtID and reloads the detail fields through InsertData
' and insertChkBlank. Enter moves focus along a fixed chain of fields, numeric and phone fields
' filter keystrokes and reformat on LostFocus, and the price-list item field looks items up with
' GetItemInfo or BrowseItem.
Partial Public Class frmMas_Supplier
    Inherits System.Windows.Forms.Form

    '===========================================================================================================
    'SECTION 4 : CONTROL EVENTS
    '===========================================================================================================
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            ' The Update right is checked before anything on the form changes; a False result
            ' leaves the form as it was.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            ' A blank ID means no supplier is loaded, so there is nothing to edit.
            If Trim(txtID.Text) = "" Then Exit Sub
            ' This is the same InsertData call that the grid's row change makes for the current
            ' txtID, run here before the controls are switched to edit mode.
            Call InsertData()
            lblMode.Text = "FORM MODE EDIT DATA"
            ' The edit mode set here stays until btnCancel_Click sets m_FormMode back to Nothing.
            Me.m_FormMode = FormModeEnum.Enum_Edit
            ' SetObjectMode takes False here and True in btnCancel_Click, so these two calls
            ' toggle the controls between edit and view state.
            Call SetObjectMode(False)
            ' Column 2 of the current grid row holds the supplier ID, the same column
            ' dg1_CurrentCellChanged copies into txtID. With no current row, CurrentRow is
            ' Nothing, and the exception is shown by the Catch below.
            Call insertChkBlank(True, Trim(dg1.Item(2, dg1.CurrentRow.Index).Value))
            ' The ID is locked while editing so the key of the record being changed cannot be
            ' altered; btnCancel_Click enables it again.
            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Dim clsDelete As clsMaster
            ' Deleting needs the Delete right, checked the same way as Edit checks the Update
            ' right.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The confirmation shows the ID with column 3 of the current grid row, the column
            ' shown as the supplier's name next to its ID.
            If MsgBox("Are you sure to Delete This Supplier : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(3, dg1.CurrentRow.Index).Value) & " ?", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Supplier") = MsgBoxResult.Yes Then
                clsDelete = New clsMaster
                ' DELETE_SUPPLIER returns a Boolean; False is reported to the user as the supplier
                ' still being used elsewhere, and the grid is then not reloaded.
                If clsDelete.DELETE_SUPPLIER(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    ' The grid is reloaded only after a successful delete so the removed supplier
                    ' disappears from the list.
                    Call Me.InsertGrid()
                Else
                    MsgBox("Supplier can not Delete" & Chr(13) & "Supplier had been used in other function", MsgBoxStyle.Information)
                End If
                clsDelete = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing closes the form at once, with no prompt, so unsaved edits are dropped.
        Me.Dispose()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' SaveData runs only when IsValid passes; when validation fails, this method itself
            ' shows no message.
            If Me.IsValid Then
                If Me.SaveData Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' Cancel runs first to leave edit mode and unlock txtID, then InsertGrid
                    ' reloads the list so the saved values appear.
                    Call btnCancel_Click(btnCancel, Nothing)
                    Call InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
            ' This runs after every path through the If, whether the save succeeded, failed or
            ' never ran because validation failed.
            Call insertChkBlank(True, Trim(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            Call SetObjectMode(True)
            txtID.Enabled = True
            ' Calling the grid handler reloads the fields from the current grid row, which throws
            ' away any unsaved edits in the boxes.
            Call dg1_CurrentCellChanged(dg1, Nothing)
            ' Assigning Nothing gives the mode its default value, so the form is no longer in the
            ' edit state that btnEdit_Click set.
            Me.m_FormMode = Nothing
            Call insertChkBlank(True, Trim(txtID.Text))
            ' With an empty grid there is no row to reload from, so dg3 is cleared here.
            If dg1.RowCount <= 0 Then dg3.Rows.Clear()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click acts exactly like the Edit button, including its permission and
            ' blank-ID checks. The row index in e is not checked, so this also runs when the row
            ' that is already current is clicked again.
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With On Error Resume Next, a missing current row makes the assignment below fail
        ' silently. txtID then stays blank because of the clear just before it, and the following
        ' calls still run.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        Call InsertData()
        insertChkBlank(True, Trim(txtID.Text))
    End Sub
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Column 0 is kept as a 1-based row number as each row is painted, and is written only
            ' when its text differs so an unchanged row is not rewritten on every paint. For
            ' example, the row at index 4 shows 5.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' This has no Handles clause; it is reached only through the Enter key in txtSearch.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Call InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' The character code of Enter is 13, which equals the value of Keys.Enter, so this
            ' comparison detects the Enter key in a KeyPress event.
            If Asc(e.KeyChar) = Keys.Enter Then
                Call btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Enter moves to the next field in this chain: ID, name, register date, contract
                ' date, PIC name, and then address.
                txtName.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                dtpRegisterDate.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpRegisterDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpRegisterDate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                dtpContractDate.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpContractDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpContractDate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPICName.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPICName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPICName.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtAddress.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub cboSubRegion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSubRegion.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' The sub-region box continues the chain into the phone, fax and e-mail fields.
                txtPhone1.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPhone1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPhone2.Focus()
            Else
                ' pc_InputPhone's result goes into Handled; True stops the character from being
                ' typed into the box.
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPhone2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtFax1.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtFax1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFax1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtFax2.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtFax2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFax2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtEmail1.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtEmail1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtEmail2.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtEmail2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtEmail3.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtEmail3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail3.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtNPWPNo.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtNPWPNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNPWPNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtNPWPName.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtNPWPName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNPWPName.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtNPWPAddr.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtBankAccNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankAccNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' After the bank account number, the chain moves through TOP, discount rate, PPN
                ' and remark.
                txtTOP.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtTOP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTOP.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscRate.Focus()
            Else
                ' TOP passes False as the second argument of pc_InputNumeric, while the discount
                ' rate, PPN, price-list discount and price fields pass True.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtTOP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTOP.LostFocus
        Dim lnvValue As Double
        Try
            ' Text that is not numeric, including an empty box, leaves lnvValue at 0, so the box
            ' shows 0. Otherwise the value is shown with no decimals and grouped; for example,
            ' 1500 becomes 1,500 and 12.6 rounds to 13.
            If IsNumeric(txtTOP.Text) Then lnvValue = CDbl(txtTOP.Text)
            txtTOP.Text = Format(lnvValue, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDiscRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPPN.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        Dim lnvValue As Double
        Try
            If IsNumeric(txtDiscRate.Text) Then lnvValue = CDbl(txtDiscRate.Text)
            ' The format keeps at most two decimals and drops trailing zeros; for example, 12.345
            ' becomes 12.35 and 10 stays 10.
            txtDiscRate.Text = Format(lnvValue, "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPPN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPPN.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtRemark.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPPN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPPN.LostFocus
        Dim lnvValue As Double
        Try
            If IsNumeric(txtPPN.Text) Then lnvValue = CDbl(txtPPN.Text)
            ' PPN uses the same two-decimal format as the discount rate, and a non-numeric entry
            ' is replaced by 0.
            txtPPN.Text = Format(lnvValue, "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPLIDItem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPLIDItem.KeyDown
        Try
            ' F1 opens the item browser. Focus moves on only if the browse filled in the item
            ' name, so a cancelled browse leaves the cursor in the ID box.
            If e.KeyCode = Keys.F1 Then
                Call BrowseItem()
                If Trim(txtPLNameItem.Text) <> "" Then dtpPLStartDate.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPLIDItem_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLIDItem.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' A typed ID is looked up with GetItemInfo, and focus moves on only when it
                ' returns True. An empty box opens the browser instead.
                If Trim(txtPLIDItem.Text) <> "" Then
                    If GetItemInfo() Then dtpPLStartDate.Focus()
                Else
                    Call BrowseItem()
                    If Trim(txtPLNameItem.Text) <> "" Then dtpPLStartDate.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPLIDItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPLIDItem.LostFocus
        Try
            ' Leaving the box always runs the lookup, so an ID accepted with Enter is looked up
            ' again when focus moves on to the start date.
            Call GetItemInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpPLStartDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpPLStartDate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                dtpPLEndDate.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpPLEndDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpPLEndDate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' After the start and end dates, the chain continues into the discount, the price
                ' and then the order multiple quantity.
                txtPLDisc.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPLDisc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLDisc.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPLPrice.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPLDisc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPLDisc.LostFocus
        Dim lnvValue As Double
        Try
            If IsNumeric(txtPLDisc.Text) Then lnvValue = CDbl(txtPLDisc.Text)
            ' The price-list discount is shown in the same two-decimal form as the supplier's
            ' discount rate.
            txtPLDisc.Text = Format(lnvValue, "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPLPrice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLPrice.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPLQtyMultiplyOrder.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPLPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPLPrice.LostFocus
        Dim lnvValue As Double
        Try
            If IsNumeric(txtPLPrice.Text) Then lnvValue = CDbl(txtPLPrice.Text)
            ' Prices always show two decimals and a thousands separator; for example, 1234.5
            ' becomes 1,234.50 and an empty box becomes 0.00.
            txtPLPrice.Text = Format(lnvValue, "#,##0.00")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class
