' Event handlers for the sales order detail form. Enter moves focus through the header fields
' (order dates, branch, customer, salesman, Add), and F1 or Enter in an empty ID box opens a
' browse dialog. The discount boxes are reformatted and the totals recalculated when they lose
' focus. Save, cancel and the Excel import panel are handled here too, and SetEditMode switches
' the form between normal entry and import mode. Most handlers catch any exception and show its
' message in a critical message box, so an error never closes the form.
Imports Microsoft.Office.Interop.Excel

Partial Public Class frmTrn_SODetail
    Inherits System.Windows.Forms.Form

#Region "Master Data"
    Private Sub txtCustID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustID.KeyPress
        Try
            ' Asc 13 is the Enter key. If the box holds an ID, GetCustomerInfo checks it and focus
            ' moves to the salesman box only when that returns True. If the box is empty, the
            ' browse dialog opens, and focus moves on only if a customer name was filled in.
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtCustID.Text) <> "" Then
                    If GetCustomerInfo() Then txtSalesmanID.Focus()
                Else
                    BrowseCustomer()
                    If Trim(txtCustName.Text) <> "" Then txtSalesmanID.Focus()
                    ' The main form is raised first and this form last, so that after the browse
                    ' dialog this form ends up on top of the main form.
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtCustID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustID.LostFocus
        Try
            ' Running the lookup on LostFocus resolves a typed ID even when the user leaves the
            ' box by mouse or Tab instead of Enter.
            GetCustomerInfo()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtBranchID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranchID.KeyDown
        Try
            ' F1 opens the browser whatever the box holds. Focus moves to the customer box only
            ' when a branch name came back.
            If e.KeyCode = Keys.F1 Then
                BrowseBranch()
                If Trim(txtBranchName.Text) <> "" Then txtCustID.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtBranchID_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtBranchID.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtBranchID.Text) <> "" Then
                    ' The branch follows the same pattern as the customer, but a valid branch
                    ' sends focus to the customer box.
                    If GetBranchInfo() Then txtCustID.Focus()
                Else
                    BrowseBranch()
                    If Trim(txtBranchName.Text) <> "" Then txtCustID.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtBranchID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBranchID.LostFocus
        Try
            GetBranchInfo()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtSalesmanID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesmanID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseSalesman()
                ' After a salesman is chosen, focus goes straight to the Add button, which ends
                ' the header entry chain.
                If Trim(txtSalesmanName.Text) <> "" Then btnAdd.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtSalesmanID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSalesmanID.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtSalesmanID.Text) <> "" Then
                    If GetSalesmanInfo() Then btnAdd.Focus()
                Else
                    BrowseSalesman()
                    If Trim(txtSalesmanName.Text) <> "" Then btnAdd.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtSalesmanID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesmanID.LostFocus
        Try
            GetSalesmanInfo()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Data Grid"
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click reuses the Edit button's handler, with btnEdit as the sender and no
            ' event args.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Errors are ignored here. When the grid has no current row, CurrentRow is Nothing and
        ' reading it fails, so txtID stays blank.
        On Error Resume Next
        ' Clearing first means a failed read leaves an empty ID rather than the previous row's ID.
        ' Column 1 supplies the ID of the selected row.
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub


#End Region

#Region "Button Click"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Nothing is saved unless IsValid passes. On success this form is disposed and then
            ' frmTrn_SO.InsertGrid is called on the list form.
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Me.Dispose()
                    frmTrn_SO.InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' View mode closes at once. Any other mode asks for confirmation, and answering No
            ' keeps the form open.
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
            Else
                If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Exit Transaction") = MsgBoxResult.Yes Then
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
#End Region
  
#Region "Auto calc number"
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Column 0 shows a 1-based row number, so row index 4 shows 5. The cell is written
            ' only when its text differs, which stops every repaint from setting the value again.
            ' The values are compared as strings so that the number 5 and the text "5" count as
            ' equal. The new-row paint index of -1 is skipped.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Master Detail"
    Private Sub dtpSODate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpSODate.KeyPress
        Try
            ' Enter moves from the order date to the expiry date, then the delivery date, then the
            ' customer ID.
            If Asc(e.KeyChar) = 13 Then dtpExpDate.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
   
    Private Sub dtpExpDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpExpDate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then dtpDeliveryDate.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dtpDeliveryDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDeliveryDate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then txtCustID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Master Footer"
    Private Sub txtDiscRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate.KeyPress
        Try
            ' Enter moves to the discount amount. Any other key goes to pc_InputNumeric, and its
            ' result sets Handled, so a True result drops the key. The rate passes True as the
            ' second argument where the amount passes False.
            If Asc(e.KeyChar) = 13 Then txtDiscAmount.Focus() _
            Else e.Handled = pc_InputNumeric(CStr(e.KeyChar), True, False)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        Dim dblText As Double
        Try
            ' Text that is not numeric leaves dblText at 0, so the box shows 0. Otherwise 7.5
            ' shows as 7.5. InsertTotal then recalculates the totals with the new rate.
            If IsNumeric(txtDiscRate.Text) Then dblText = CDbl(txtDiscRate.Text)
            txtDiscRate.Text = Format(dblText, "0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAmount.KeyPress
        Try
            ' Enter on the discount amount moves to Save, which ends the footer entry chain.
            If Asc(e.KeyChar) = 13 Then btnSave.Focus() _
            Else e.Handled = pc_InputNumeric(CStr(e.KeyChar), False, False)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAmount.LostFocus
        Dim dblText As Double
        Try
            If IsNumeric(txtDiscAmount.Text) Then dblText = CDbl(txtDiscAmount.Text)
            ' The amount is shown with thousands separators, so 1234.5 becomes 1,234.5. A
            ' non-numeric entry becomes 0 before the totals are recalculated.
            txtDiscAmount.Text = Format(dblText, "#,##0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
#End Region

    Private Sub txtSalesmanID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesmanID.TextChanged

    End Sub

#Region "Import Excel"
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            ' Import starts only once a branch has been resolved, which fills txtBranchName.
            ' Otherwise the click does nothing and shows no message.
            If txtBranchName.Text = "" Then
                Exit Sub
            Else
                Call SetEditMode(True)
                txtFileExcel.Text = ""
                btnBrowseImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True enters import mode: the data panels, grid and main buttons are locked, pnlImport is
    ''' shown, and Esc maps to btnCancelImp. False reverses all of this and maps Esc back to
    ''' btnCancel.
    ''' </summary>
    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        Try
            ' chkPosted is disabled first. It is enabled again only in edit mode, for a user who
            ' passes the approve-rights check, and only when leaving import mode.
            chkPosted.Enabled = False
            If m_FormMode = FormModeEnum.Enum_Edit AndAlso pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then
                chkPosted.Enabled = Not pi_blnEdit
            End If
            pnlData.Enabled = Not pi_blnEdit
            dg1.Enabled = Not pi_blnEdit
            pnlAmount.Enabled = Not pi_blnEdit
            txtRemark.Enabled = Not pi_blnEdit
            btnAdd.Enabled = Not pi_blnEdit
            btnEdit.Enabled = Not pi_blnEdit
            btnDel.Enabled = Not pi_blnEdit
            btnImport.Enabled = Not pi_blnEdit
            btnSave.Enabled = Not pi_blnEdit
            btnCancel.Enabled = Not pi_blnEdit
            pnlImport.Visible = pi_blnEdit
            If pi_blnEdit Then Me.CancelButton = btnCancelImp Else Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnBrowseImp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseImp.Click
        Try
            ' The first filter entry matches .xls, .xlsx, .xlsm and other .xls* files.
            ' RestoreDirectory puts the working directory back after the dialog closes.
            ofdExcel.Filter = "Excel files (*.xls*)|*.xls*|All files (*.*)|*.*"
            ofdExcel.FilterIndex = 1
            ofdExcel.RestoreDirectory = True
            ' The file path is kept only when the user presses OK, and focus then moves to the
            ' import OK button.
            If ofdExcel.ShowDialog() = DialogResult.OK Then
                txtFileExcel.Text = ofdExcel.FileName
                btnOKImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelImp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelImp.Click
        Try
            ' Cancelling the import restores the locked controls, hides the import panel and
            ' returns the Esc key to the main Cancel button.
            Call SetEditMode(False)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
#End Region
End Class
