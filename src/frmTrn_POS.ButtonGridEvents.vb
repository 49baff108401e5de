' Connects the point-of-sale form's function buttons, keyboard shortcuts, item grid, item-code
' box, queue list, window sizing and receipt printing to the Set… routines of the same class. Each
' button handler makes one call inside Try/Catch and shows any exception as a critical message
' box, so a failing action does not escape the event. The grid and the item-code box turn function
' keys into direct calls of those click handlers, with Shift selecting the second bank
' (btn13–btn18), so a key press and a mouse click run the same code. Moving focus between grid and
' text box sets m_blnDGFocus and relabels the buttons. The two PrintPage handlers draw receipts
' for numbers held in m_strLastPOSNo and m_strSalesReturnPOSNo, so those fields must already hold
' a number when printing starts, or a "not found" message is shown instead.
Partial Public Class frmTrn_POS
    Inherits System.Windows.Forms.Form

    Private Sub btn5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn5.Click
        Try
            SetChangeQtyF5()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn6.Click
        Try
            SetRePrintLastTransaction()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn7.Click
        Try
            SetCreateMember()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn8.Click
        Try
            SetInputRemark()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn9.Click
        Try
            SetTodaySales()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn10.Click
        Try
            SetDeleteItem()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn11.Click
        Try
            SetSalesReturn()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn12.Click
        Try
            SetPayment()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn13.Click
        Try
            ' The keyboard handlers below call btn13_Click directly, which ignores the button's
            ' Enabled state; this check keeps Shift+F1 from running SetQueue while the button is
            ' disabled, whereas a real click on a disabled button never arrives.
            If btn13.Enabled Then
                SetQueue()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn14.Click
        Try
            SetCancelTransaction()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn15.Click
        Try
            ' ShowDialog blocks until the price-check form is closed. Focus then returns to the
            ' item-code box and the grid highlight is cleared, so the next scan goes straight into
            ' txtIDItem.
            My.Forms.frmTrn_POSCheckPrice.ShowDialog()
            txtIDItem.Focus()
            dg1.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn16.Click
        Try
            SetInputGR()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn17.Click
        Try
            SetBPP()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn18.Click
        Try
            setCoupon()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btn19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn19.Click
        Try
            SetExit()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Each tick calls InsertStatus; unlike the other handlers here, this one has no Try/Catch
    ''' around the call.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        InsertStatus()
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When the grid has no current row, CurrentRow is Nothing and the next-but-one line
        ' throws; resuming leaves txtID as the empty string set just before. So txtID holds the
        ' trimmed column-1 value of the current row, or "" when there is none, which
        ' lstQueue_DoubleClick relies on.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub dg1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.GotFocus
        Try
            ' Marks the grid as the active input; the flag is read outside these handlers. Of all
            ' the labels, only F2 differs from the text-box set ("Barcode Point" here, "Search
            ' Item" there), while the others are rewritten with identical text.
            m_blnDGFocus = True
            btn1.Text = "F1" & vbCr & "Member"
            btn2.Text = "F2" & vbCr & "Barcode Point"
            btn3.Text = "F3" & vbCr & "Check Qty & Price"
            btn4.Text = "F4" & vbCr & "Change Qty"
            btn5.Text = "F5" & vbCr & "Change Qty in Grid"
            btn6.Text = "F6" & vbCr & "Reprint Last Receipt"
            btn7.Text = "F7" & vbCr & "Create Member"
            btn8.Text = "F8" & vbCr & "Input Remark"
            btn9.Text = "F9" & vbCr & "Sales History"
            btn10.Text = "F10" & vbCr & "Delete Item"
            btn11.Text = "F11" & vbCr & "Sales Return"
            btn12.Text = "F12" & vbCr & "Payment"
            btn13.Text = "Shift + F1" & vbCr & "Queue"
            btn14.Text = "Shift + F2" & vbCr & "Cancel Transaction"
            btn15.Text = "Shift + F3" & vbCr & "Check Price"
            btn16.Text = "Shift + F4" & vbCr & "Goods Receive"
            btn17.Text = "Shift + F5" & vbCr & "Payment Point"
            btn18.Text = "Shift + F6" & vbCr & "Coupon"
            btn19.Text = "Esc" & vbCr & "Exit"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
        Try
            ' With Shift held, F1–F6 run the btn13–btn18 handlers and F12 passes G_DrawerID to
            ' dr_OpenDrawer; other Shift combinations do nothing. Nothing is passed as the event
            ' args, which the shown click handlers never read.
            If e.Shift = True Then
                If e.KeyCode = Keys.F1 Then
                    btn13_Click(btn13, Nothing)
                End If
                If e.KeyCode = Keys.F2 Then
                    btn14_Click(btn14, Nothing)
                End If
                If e.KeyCode = Keys.F3 Then
                    btn15_Click(btn15, Nothing)
                End If
                If e.KeyCode = Keys.F4 Then
                    btn16_Click(btn16, Nothing)
                End If
                If e.KeyCode = Keys.F5 Then
                    btn17_Click(btn17, Nothing)
                End If
                If e.KeyCode = Keys.F6 Then
                    btn18_Click(btn18, Nothing)
                End If
                If e.KeyCode = Keys.F12 Then
                    dr_OpenDrawer(G_DrawerID)
                End If
            Else

                ' Without Shift, F1–F12 map one-to-one onto btn1–btn12 and Escape onto btn19. Ctrl
                ' and Alt are not tested, so for example Ctrl+F5 also runs btn5_Click.
                Select Case e.KeyCode
                    Case Keys.F1 : btn1_Click(btn1, Nothing)
                    Case Keys.F2 : btn2_Click(btn2, Nothing)
                    Case Keys.F3 : btn3_Click(btn3, Nothing)
                    Case Keys.F4 : btn4_Click(btn4, Nothing)
                    Case Keys.F5 : btn5_Click(btn5, Nothing)
                    Case Keys.F6 : btn6_Click(btn6, Nothing)
                    Case Keys.F7 : btn7_Click(btn7, Nothing)
                    Case Keys.F8 : btn8_Click(btn8, Nothing)
                    Case Keys.F9 : btn9_Click(btn9, Nothing)
                    Case Keys.F10 : btn10_Click(btn10, Nothing)
                    Case Keys.F11 : btn11_Click(btn11, Nothing)
                    Case Keys.F12 : btn12_Click(btn12, Nothing)
                    Case Keys.Escape : btn19_Click(btn19, Nothing)
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.LostFocus
        Try
            ' Removes the row highlight once the grid loses focus, so no row looks selected while
            ' the cashier types in the item-code box.
            dg1.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Before each row paints, column 0 is set to the 1-based row position; the header row
            ' (index -1) is skipped. Example: after row 2 of 4 is removed, the former row 3 now
            ' paints at index 1 and its number changes from 3 to 2. The value is written only when
            ' its text differs, so an already numbered row is left unchanged on every repaint.
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtIDItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIDItem.GotFocus
        Try
            ' Clears the grid-focus flag and restores the text-box labels, where F2 reads "Search
            ' Item".
            m_blnDGFocus = False
            btn1.Text = "F1" & vbCr & "Member"
            btn2.Text = "F2" & vbCr & "Search Item"
            btn3.Text = "F3" & vbCr & "Check Qty & Price"
            btn4.Text = "F4" & vbCr & "Change Qty"
            btn5.Text = "F5" & vbCr & "Change Qty in Grid"
            btn6.Text = "F6" & vbCr & "Reprint Last Receipt"
            btn7.Text = "F7" & vbCr & "Create Member"
            btn8.Text = "F8" & vbCr & "Input Remark"
            btn9.Text = "F9" & vbCr & "Sales History"
            btn10.Text = "F10" & vbCr & "Delete Item"
            btn11.Text = "F11" & vbCr & "Sales Return"
            btn12.Text = "F12" & vbCr & "Payment"
            btn13.Text = "Shift + F1" & vbCr & "Queue"
            btn14.Text = "Shift + F2" & vbCr & "Cancel Transaction"
            btn15.Text = "Shift + F3" & vbCr & "Check Price"
            btn16.Text = "Shift + F4" & vbCr & "Goods Receive"
            btn17.Text = "Shift + F5" & vbCr & "Payment Point"
            btn18.Text = "Shift + F6" & vbCr & "Coupon"
            btn19.Text = "Esc" & vbCr & "Exit"
            ' Selecting the whole text lets the next scan or keystroke replace the previous code
            ' instead of appending to it; the LightCyan background marks the box as active until
            ' LostFocus resets it to white.
            txtIDItem.SelectionStart = 0
            txtIDItem.SelectionLength = Len(txtIDItem.Text)
            txtIDItem.BackColor = Color.LightCyan
            dg1.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtIDItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIDItem.KeyDown
        Try
            If e.Shift = True Then
                If e.KeyCode = Keys.F1 Then
                    btn13_Click(btn13, Nothing)
                End If
                If e.KeyCode = Keys.F2 Then
                    btn14_Click(btn14, Nothing)
                End If
                If e.KeyCode = Keys.F3 Then
                    btn15_Click(btn15, Nothing)
                End If
                If e.KeyCode = Keys.F4 Then
                    btn16_Click(btn16, Nothing)
                End If
                If e.KeyCode = Keys.F5 Then
                    btn17_Click(btn17, Nothing)
                End If
                If e.KeyCode = Keys.F6 Then
                    btn18_Click(btn18, Nothing)
                End If
                If e.KeyCode = Keys.F12 Then
                    dr_OpenDrawer(G_DrawerID)
                End If
            Else

                Select Case e.KeyCode
                    Case Keys.F1 : btn1_Click(btn1, Nothing)
                    Case Keys.F2 : btn2_Click(btn2, Nothing)
                    Case Keys.F3 : btn3_Click(btn3, Nothing)
                    Case Keys.F4 : btn4_Click(btn4, Nothing)
                    Case Keys.F5 : btn5_Click(btn5, Nothing)
                    Case Keys.F6 : btn6_Click(btn6, Nothing)
                    Case Keys.F7 : btn7_Click(btn7, Nothing)
                    Case Keys.F8 : btn8_Click(btn8, Nothing)
                    Case Keys.F9 : btn9_Click(btn9, Nothing)
                    Case Keys.F10 : btn10_Click(btn10, Nothing)
                    Case Keys.F11 : btn11_Click(btn11, Nothing)
                    Case Keys.F12 : btn12_Click(btn12, Nothing)
                    Case Keys.Escape : btn19_Click(btn19, Nothing)
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtIDItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIDItem.KeyPress
        ' Character 13 is Enter. A non-blank code is handed to GetItemData with empty, False and 0
        ' arguments; a blank or whitespace-only box calls SetBrowseItem with an empty string
        ' instead. This handler has no Try/Catch and does not set e.Handled.
        If Asc(e.KeyChar) = 13 Then
            If Trim(txtIDItem.Text) <> "" Then
                GetItemData("", False, "", 0)
            Else
                SetBrowseItem("")
            End If
        End If
    End Sub

    Private Sub txtIDItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIDItem.LostFocus
        Try
            txtIDItem.BackColor = Color.White
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmTrn_POS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Any resize forces the form back to the top-left corner at full screen size.
            Me.Top = 0
            Me.Left = 0
            Me.Height = My.Computer.Screen.Bounds.Size.Height
            Me.Width = My.Computer.Screen.Bounds.Size.Width
            ' The button panel first extends to 3 px above lblRemark, then shrinks to 6 px below
            ' btn16's bottom edge if that is shorter. Example: lblRemark.Top 600 gives 597; btn16
            ' at Top 400 with Height 60 ends at 460, which is less than 597, so the panel becomes
            ' 466.
            pnlBtn.Height = lblRemark.Top - 3
            If btn16.Top + btn16.Height < pnlBtn.Height Then
                pnlBtn.Height = btn16.Top + btn16.Height + 6
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Without a Handles clause, this runs only for controls attached to it with AddHandler; it
    ''' sends focus back to the item-code box after a button is released.
    ''' </summary>
    Private Sub Button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        txtIDItem.Focus()
    End Sub

    Private Sub lstQueue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstQueue.DoubleClick
        Dim strValue As String
        Try
            ' A queued sale is restored only when the list has entries and txtID is empty, which
            ' per dg1_CurrentCellChanged means the grid has no current row. The selected item's
            ' SelectedValue is the key passed to RestoreQueue.
            If lstQueue.Items.Count = 0 Then
                Exit Sub
            End If
            If txtID.Text <> "" Then
                Exit Sub
            End If
            strValue = lstQueue.SelectedValue
            RestoreQueue(strValue)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub pdReceipt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdReceipt.PrintPage
        Try
            ' PrintPage supplies the page Graphics in e, which PS_PrintReceipt draws onto for the
            ' trimmed last transaction number, passing True and an empty string. With no number,
            ' only a message box appears and the page prints empty.
            If Trim(m_strLastPOSNo) <> "" Then
                PS_PrintReceipt(Trim(m_strLastPOSNo), True, e, "")
            Else
                MsgBox("Receipt can not be printed" & vbCr & "Transaction Number Not Found", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub pdReceiptSalesReturn_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdReceiptSalesReturn.PrintPage
        Try
            ' Same pattern for sales-return receipts, using m_strSalesReturnPOSNo and passing
            ' False to PS_PrintReceiptSalesReturn.
            If Trim(m_strSalesReturnPOSNo) <> "" Then
                PS_PrintReceiptSalesReturn(Trim(m_strSalesReturnPOSNo), False, e)
            Else
                MsgBox("Receipt can not be printed" & vbCr & "Transaction Number Not Found", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


End Class
