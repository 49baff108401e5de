' Handles the editing side of the sales invoice detail form: changing the price of an item that
' came from a delivery order, Enter/F1 keyboard navigation between header fields, and adding or
' removing delivery orders and sales returns. Each edit or removal changes dsDataItemDO or
' dsDataItemSRet first. It then calls InsertGridDOItem or InsertGridSRetItem, followed by
' InsertTotal(0, 0, 0), so the item grids and amounts are rebuilt from the changed dataset. Enter
' moves focus along a fixed chain: invoice date, due date, branch, customer, DO number, then the
' add button. Any lookup that opens a browse window brings MainForm and then this form back to the
' front.
Partial Public Class frmTrn_SalesInvDetail
    Inherits System.Windows.Forms.Form

#Region "Routine Item"
    ''' <summary>
    ''' Applies the price typed in the edit panel to the dataset row whose DONo matches txtIDdg1 and
    ''' whose ItemID matches txtItemID. It recomputes that row's discount and total, copies the
    ''' total into dg1, refreshes the grids and amounts, and then leaves edit mode.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim blnFound As Boolean
        Dim strTitle As String = "Edit Item Sales Invoice"
        Dim dblDiscAmt, dblTotalAmount As Double
        Dim intRowCnt As Integer
        Dim intGRowcnt As Integer
        Try
            ' Zero is rejected as well as negative prices. Non-numeric text makes CDbl throw, and
            ' the Catch below reports that as an error.
            If CDbl(txtPrice.Text) <= 0 Then
                MsgBox("Price must not be lower than 0", MsgBoxStyle.Information, strTitle)
                txtPrice.Focus()
                Exit Sub
            End If
            ' This first pass only decides whether the pair exists, so the not-found message can
            ' be shown before anything changes. The second pass below does the update.
            If dsDataItemDO.Tables(0).Rows.Count > 0 Then
                For intRowCnt = 0 To dsDataItemDO.Tables(0).Rows.Count - 1
                    If dsDataItemDO.Tables(0).Rows(intRowCnt).Item("DONo") = Trim(txtIDdg1.Text) And dsDataItemDO.Tables(0).Rows(intRowCnt).Item("ItemID") = Trim(txtItemID.Text) Then
                        blnFound = True
                        Exit For
                    End If
                Next
            End If

            If blnFound = True Then
                For intRowCnt = 0 To dsDataItemDO.Tables(0).Rows.Count - 1
                    If dsDataItemDO.Tables(0).Rows(intRowCnt).Item("DONo") = Trim(txtIDdg1.Text) And dsDataItemDO.Tables(0).Rows(intRowCnt).Item("ItemID") = Trim(txtItemID.Text) Then

                        dsDataItemDO.Tables(0).Rows(intRowCnt).Item("Price") = CDbl(txtPrice.Text)
                        ' Passes the row's quantity, the new price and both discount rates. The
                        ' two trailing variables are then written back to the row as its discount
                        ' amount and total.
                        Call InsertTotalPerItem(dsDataItemDO.Tables(0).Rows(intRowCnt).Item("Qty"), CDbl(txtPrice.Text), _
                                                dsDataItemDO.Tables(0).Rows(intRowCnt).Item("DiscRate1"), dsDataItemDO.Tables(0).Rows(intRowCnt).Item("DiscRate2"), dblDiscAmt, dblTotalAmount)

                        dsDataItemDO.Tables(0).Rows(intRowCnt).Item("DiscAmount") = dblDiscAmt
                        dsDataItemDO.Tables(0).Rows(intRowCnt).Item("TotalAmount") = dblTotalAmount

                        'Grid DO
                        If dg1.Rows.Count > 0 Then
                            ' Every dg1 row whose column 1 equals this DO number receives the
                            ' recalculated total of this single item in column 7. For example,
                            ' 1234.567 is shown as "1,234.57".
                            For intGRowcnt = 0 To dg1.Rows.Count - 1
                                If dg1.Item(1, intGRowcnt).Value = Trim(txtIDdg1.Text) Then
                                    dg1.Item(7, intGRowcnt).Value = Format(dblTotalAmount, "#,##0.##")
                                End If
                            Next
                        End If

                        ' Runs only after the dataset row has been updated, so the rebuilt item
                        ' grid and amounts reflect the new price.
                        Call InsertGridDOItem()
                        Call InsertTotal(0, 0, 0)
                        Exit For
                    End If
                Next
                ' Runs only when the item was found. On the not-found branch the edit panel stays
                ' open so the user can correct the entry.
                Call btnCancelEdit_Click(btnCancelEdit, Nothing)
            Else
                MsgBox("Item : " & Trim(txtItemID.Text) & "-" & Trim(txtItemName.Text) & " not found in grid", MsgBoxStyle.Information, "Item not Found")
                Exit Sub
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Restores the normal editing state that the item edit panel disabled: grids, panels, buttons
    ''' and the DO input are enabled again, and pnlEdit is hidden.
    ''' </summary>
    Private Sub btnCancelEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelEdit.Click
        Try
            dg1.Enabled = True
            dg2.Enabled = True
            ' chkPosted is enabled again only in edit mode, and only when pc_IsUserValid grants
            ' the approve right to the current user for this form. In every other case it stays
            ' disabled.
            chkPosted.Enabled = False
            If m_FormMode = FormModeEnum.Enum_Edit Then
                If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then
                    chkPosted.Enabled = True
                End If
            End If
            pnlData.Enabled = True
            pnlAmount.Enabled = True
            btnSave.Enabled = True
            btnCancel.Enabled = True
            btnEdit.Enabled = True
            txtDONo.Enabled = True
            btnAddDO.Enabled = True
            btnDeleteDO.Enabled = True
            ' Clearing this flag makes TabCData_Selecting allow every tab again.
            m_blnOnlySelectTab = False
            TabPSRet.Enabled = True

            txtRemark.Enabled = True
            pnlEdit.Enabled = False
            pnlEdit.Visible = False

            ' Pressing Escape again triggers the main cancel button instead of the edit panel.
            Me.CancelButton = btnCancel
            dg1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
#End Region
#Region "Form Event"
    Private Sub frmTrn_SalesInvDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every close request raised through this event is cancelled, so Close or the title bar
        ' button never closes this window.
        e.Cancel = True
    End Sub
    Private Sub frmTrn_SalesInvDetail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Centers pnlEdit inside TabCData. The / operator yields a Double that is implicitly
            ' rounded to an Integer. For example, a width of 600 and a panel width of 401 give
            ' 99.5, which rounds to 100.
            pnlEdit.Location = New System.Drawing.Point(((TabCData.Width - pnlEdit.Width) / 2), ((TabCData.Height - pnlEdit.Height) / 2))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region
#Region "Routine CustID"
    Private Sub txtCustID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustID.KeyDown
        Try

            ' F1 opens the customer browser. Focus moves on to the DO number only if the browse
            ' filled in a customer name.
            If e.KeyCode = Keys.F1 Then
                Call BrowseCustomer()
                If Not Trim(txtCustName.Text) = "" Then
                    txtDONo.Focus()
                End If
                MainForm.BringToFront()
                Me.BringToFront()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtCustID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustID.KeyPress
        Try

            ' Enter with a code validates it through GetCustomerInfo, and focus advances only when
            ' that returns True. Enter on an empty field opens the browser instead.
            If Asc(e.KeyChar) = 13 Then
                If Not Trim(txtCustID.Text) = "" Then
                    If GetCustomerInfo() Then
                        txtDONo.Focus()
                    End If
                Else
                    Call BrowseCustomer()
                    If Not Trim(txtCustName.Text) = "" Then
                        txtDONo.Focus()
                    End If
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
            ' The lookup also runs whenever the field loses focus, including the focus change made
            ' by the Enter handler above. Its result is ignored here.
            Call GetCustomerInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region
#Region "Routine Branch"
    Private Sub txtBranchID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranchID.KeyDown
        Try

            ' Same pattern as the customer field. A branch found by browsing moves focus on to the
            ' customer code, which comes next in the chain.
            If e.KeyCode = Keys.F1 Then
                Call BrowseBranch()
                If Not Trim(txtBranchName.Text) = "" Then
                    txtCustID.Focus()
                End If
                MainForm.BringToFront()
                Me.BringToFront()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtBranchID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBranchID.KeyPress
        Try

            ' Enter with a code advances to the customer field only when GetBranchInfo returns
            ' True. An empty code opens the branch browser.
            If Asc(e.KeyChar) = 13 Then
                If Not Trim(txtBranchID.Text) = "" Then
                    If GetBranchInfo() Then
                        txtCustID.Focus()
                    End If
                Else
                    Call BrowseBranch()
                    If Not Trim(txtBranchName.Text) = "" Then
                        txtCustID.Focus()
                    End If
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtBranchID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBranchID.LostFocus
        Try
            ' Runs the branch lookup on every focus loss. Its result is ignored here.
            Call GetBranchInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

    Private Sub dtpSInvDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpSInvDate.KeyPress
        Try

            ' Enter key (character 13).
            If Asc(e.KeyChar) = 13 Then
                dtpDueDate.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpDueDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpDueDate.KeyPress
        Try

            ' Enter moves on to the branch code, which starts the lookup part of the chain.
            If Asc(e.KeyChar) = 13 Then
                txtBranchID.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#Region "Routine DO"
    Private Sub txtDONo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDONo.KeyDown
        Try

            ' Unlike the customer and branch fields, the bring-to-front calls below run on every
            ' key down, not only after F1.
            If e.KeyCode = Keys.F1 Then
                Call BrowseDO()
            End If

            MainForm.BringToFront()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDONo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDONo.KeyPress
        Try

            ' A non-empty DO number only moves focus to btnAddDO. The DO itself is loaded when
            ' that button is clicked.
            If Asc(e.KeyChar) = 13 Then
                If Not Trim(txtDONo.Text) = "" Then
                    btnAddDO.Focus()
                Else
                    Call BrowseDO()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region
#Region "Routine Sales Return"
    Private Sub txtSlsRetNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSlsRetNo.KeyDown
        Try

            ' Same as the DO field: F1 browses, and the bring-to-front calls run on every key
            ' down.
            If e.KeyCode = Keys.F1 Then
                Call BrowseSRet()
            End If

            MainForm.BringToFront()
            Me.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSlsRetNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSlsRetNo.KeyPress
        Try

            If Asc(e.KeyChar) = 13 Then
                ' A typed return number only moves focus to btnAddSRet, which performs the actual
                ' load.
                If Not Trim(txtSlsRetNo.Text) = "" Then
                    btnAddSRet.Focus()
                Else
                    Call BrowseSRet()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region
    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Try

            ' Enter or a '.' moves focus to btnProcess. Any other key goes to pc_InputNumeric, and
            ' a True result marks the key handled so it is suppressed.
            If Asc(e.KeyChar) = 13 Or e.KeyChar = "." Then
                btnProcess.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.LostFocus
        Dim dblTemp As Double

        Try
            ' Text that is not numeric leaves dblTemp at its default of 0. So "abc" becomes "0",
            ' and 1500.456 becomes "1,500.46".
            If IsNumeric(txtPrice.Text) Then
                dblTemp = CDbl(txtPrice.Text)
            End If
            txtPrice.Text = Format(dblTemp, "#,##0.##")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDeliveryFee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeliveryFee.KeyPress
        Try

            If Asc(e.KeyChar) = 13 Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtDeliveryFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeliveryFee.LostFocus
        Dim dblTemp As Double
        Try
            ' sender is late-bound here, and the numeric string is implicitly converted when
            ' assigned to dblTemp. Non-numeric text becomes 0, as with the price.
            If IsNumeric(sender.Text) Then
                dblTemp = sender.Text
            End If
            sender.Text = Format(dblTemp, "#,##0.##")
            ' Recalculates the amounts so a changed delivery fee shows in the totals as soon as
            ' the field is left.
            Call InsertTotal(0, 0, 0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#Region "DO Detail"
    Private Sub btnAddDO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDO.Click
        Dim intRows As Integer

        Try
            ' Column 1 of dg1 holds the DO number. A DO already listed, compared after trimming,
            ' is rejected, and focus returns to the input.
            If dg1.RowCount > 0 Then
                For intRows = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, intRows).Value()) = Trim(txtDONo.Text) Then
                        MsgBox("DO No has already in grid", MsgBoxStyle.Information, "Add DO No")
                        txtDONo.Focus()
                        Exit Sub
                    End If
                Next
            End If
            Call GetDOInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDeleteDO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDO.Click
        Dim strID As String
        Dim dtb As DataTable
        Dim intRowCount As Integer
        Try

            ' Works on the current dg1 row. Nothing happens when the grid is empty or the selected
            ' row has a blank DO number.
            If dg1.RowCount <= 0 Then
                Exit Sub
            End If

            strID = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
            If Trim(strID) = "" Then
                Exit Sub
            End If

            If MsgBox("Are you sure To delete this DO = " & Trim(strID), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete DO No") = MsgBoxResult.Yes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                dtb = dsDataItemDO.Tables(0)
                If dtb.Rows.Count > 0 Then
                    ' Walks backwards because DataRow.Delete removes newly added rows from the
                    ' collection at once. Counting down keeps the indexes still to be visited
                    ' valid.
                    For intRowCount = dtb.Rows.Count - 1 To 0 Step -1
                        If dtb.Rows(intRowCount).Item("DONo") = strID Then
                            dtb.Rows(intRowCount).Delete()
                        End If
                    Next
                End If
                dtb = Nothing
                ' Rebuilds the item grid and amounts from the dataset after the DO's items are
                ' gone.
                Call InsertGridDOItem()
                Call InsertTotal(0, 0, 0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region
    Private Sub TabCData_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabCData.Selecting
        Try
            ' While m_blnOnlySelectTab is set, moving to a disabled tab page is cancelled. Enabled
            ' pages, or any page when the flag is clear, can still be selected.
            If m_blnOnlySelectTab Then
                If e.TabPage.Enabled = False Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#Region "Sales Return Detail"
    Private Sub btnAddSRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSRet.Click
        Dim intRows As Integer

        Try
            ' Mirrors the DO check on dg3, whose column 1 holds the sales return number. A number
            ' already listed is refused before GetSRetInfo is called.
            If dg3.RowCount > 0 Then
                For intRows = 0 To dg3.RowCount - 1
                    If Trim(dg3.Item(1, intRows).Value()) = Trim(txtSlsRetNo.Text) Then
                        MsgBox("Sales Return No has already in grid", MsgBoxStyle.Information, "Add Sales Return No")
                        txtSlsRetNo.Focus()
                        Exit Sub
                    End If
                Next
            End If
            Call GetSRetInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDeleteSRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSRet.Click
        Dim strID As String
        Dim dtb As DataTable
        Dim intRowCount As Integer
        Try

            ' Works on the current dg3 row. Nothing happens when the grid is empty or the selected
            ' row has a blank return number.
            If dg3.RowCount <= 0 Then
                Exit Sub
            End If

            strID = Trim(dg3.Item(1, dg3.CurrentRow.Index).Value)
            If Trim(strID) = "" Then
                Exit Sub
            End If

            If MsgBox("Are you sure To delete this Sales Return = " & Trim(strID), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Sales Return No") = MsgBoxResult.Yes Then
                dg3.Rows.RemoveAt(dg3.CurrentRow.Index)
                dtb = dsDataItemSRet.Tables(0)
                If dtb.Rows.Count > 0 Then
                    ' Counts down for the same reason as the DO delete loop. Rows are matched on
                    ' SRetNo in dsDataItemSRet.
                    For intRowCount = dtb.Rows.Count - 1 To 0 Step -1
                        If dtb.Rows(intRowCount).Item("SRetNo") = strID Then
                            dtb.Rows(intRowCount).Delete()
                        End If
                    Next
                End If
                dtb = Nothing
                ' Rebuilds the return item grid and the amounts after the return's rows are
                ' deleted.
                Call InsertGridSRetItem()
                Call InsertTotal(0, 0, 0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region
End Class
