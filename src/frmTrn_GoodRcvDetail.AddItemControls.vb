' Event handlers for a goods-receive detail form: an Enter-key focus chain through the header
' fields, PO and PO-item lookups run on Enter, F1 or loss of focus, an add-item panel that checks
' a quantity and expiry date before appending a row to dg1, and an import panel that picks a text
' file. The handlers share state only through the form's controls. A loaded PO shows as a
' non-empty txtPODate, which gates the add panel. The item lookup fills the quantity, price,
' discount, UOM and factor fields that btnProcessAdd_Click then reads. Opening either panel calls
' SetEditMode(True) and cancelling it calls SetEditMode(False).
Partial Public Class frmTrn_GoodRcvDetail
    Inherits System.Windows.Forms.Form

#Region "   Control Method   "
    Private Sub txtPONo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPONo.KeyPress
        Try
            ' Asc of the typed character is compared with Keys.Enter because both are 13 for the
            ' Enter key. Typed text goes to GetPOInfo, and focus moves on only when it returns
            ' True; an empty box opens the browse list instead.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtPONo.Text) <> "" Then
                    If GetPOInfo() Then Me.txtRefNo.Focus()
                Else
                    BrowsePO()
                    ' Focus advances only if the browse left a PO date behind, meaning a PO was
                    ' actually picked.
                    If Trim(txtPODate.Text) <> "" Then Me.txtRefNo.Focus()
                    ' Bringing the main form forward and then this form leaves this form on top
                    ' after the browse window closes.
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPONo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPONo.LostFocus
        Try
            ' The return value is ignored here. When the Enter handler moves focus to txtRefNo,
            ' this event fires too, so the lookup runs a second time.
            GetPOInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpRcvDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpRcvDate.KeyPress
        Try
            ' Enter on the receive date starts the header chain: PO number, reference, deliverer,
            ' vehicle, receiver, then the grid.
            If Asc(e.KeyChar) = Keys.Enter Then
                Me.txtPONo.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Me.txtDeliverBy.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDeliverBy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeliverBy.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Me.txtVehicleNo.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtVehicleNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVehicleNo.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Me.txtReceiveBy.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtReceiveBy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReceiveBy.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' The last header field hands focus to the item grid.
                Me.dg1.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Me.btnProcess.Focus()
            Else
                ' Setting e.Handled to True swallows the key, so pc_InputNumeric's result decides
                ' whether the character reaches the box.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Dim lQty As Double
        Try
            ' Text that is not numeric leaves lQty at 0, so "abc" becomes "0", while "1234.5"
            ' becomes "1,234.5".
            If IsNumeric(txtQty.Text) Then lQty = txtQty.Text
            txtQty.Text = Format(lQty, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelAdd.Click
        Try
            ' Cancelling leaves edit mode and hides the panel. It then calls the grid's
            ' cell-changed handler directly, with no event args, so anything driven by the current
            ' row is refreshed.
            SetEditMode(False)
            Me.pnlAdd.Visible = False
            dg1_CurrentCellChanged(Me.dg1, Nothing)
            Me.dg1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        Try
            ' Nothing opens while the button is disabled or while no PO date is loaded.
            If Not btnAddItem.Enabled Then Exit Sub
            If Trim(txtPODate.Text) = "" Then Exit Sub

            SetEditMode(True)
            pnlAdd.Visible = True
            ' Pressing Escape now triggers btnCancelAdd while the panel is open.
            Me.CancelButton = btnCancelAdd
            txtItemIDAdd.Text = ""
            txtItemNameAdd.Text = ""
            txtQtyAdd.Text = Format(0, "#,##0.##")
            lblUOMAdd.Text = ""
            ' Remaining quantity starts at 0, so any quantity fails the limit check until an item
            ' lookup sets it.
            lblAdd_QtySisa.Text = Format(0, "#,##0.##")
            Me.txtItemIDAdd.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemIDAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemIDAdd.KeyDown
        Try
            ' F1 opens the same PO item browse as Enter on an empty box, and moves to quantity
            ' only if an item name came back.
            If e.KeyCode = Keys.F1 Then
                BrowseItemPO()
                If Trim(txtItemNameAdd.Text) <> "" Then Me.txtQtyAdd.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemIDAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemIDAdd.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtItemIDAdd.Text) <> "" Then
                    ' A typed item ID is looked up, and focus moves to quantity only on success.
                    If GetItemPOInfo() Then Me.txtQtyAdd.Focus()
                Else
                    BrowseItemPO()
                    If Trim(txtItemNameAdd.Text) <> "" Then Me.txtQtyAdd.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemIDAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemIDAdd.LostFocus
        Try
            ' Leaving the box also runs the lookup, so an ID typed and tabbed past still fills the
            ' item fields.
            GetItemPOInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyAdd.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Me.btnProcessAdd.Focus()
            Else
                ' Same key filtering as txtQty.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyAdd.LostFocus
        Dim lQty As Double
        Try
            ' Non-numeric text is reset to 0 and shown with at most two decimals.
            If IsNumeric(txtQtyAdd.Text) Then lQty = txtQtyAdd.Text
            txtQtyAdd.Text = Format(lQty, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnProcessAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessAdd.Click
        Dim lFound As Boolean
        Dim lTotBefTaxPerItem, lTotAftTaxPerItem As Double
        Dim lRow As Integer

        Dim lCaption As String = "Add Item Goods Receive"

        Try
            ' CDbl throws on non-numeric text, and the Catch block shows that error. A zero or
            ' negative quantity is refused here.
            If CDbl(txtQtyAdd.Text) <= 0 Then
                MsgBox("Qty must be higher than 0", MsgBoxStyle.Information, lCaption)
                txtQtyAdd.Focus()
                Exit Sub
            End If

            ' The quantity may not exceed the PO's remaining quantity; with 10 remaining, 12 is
            ' refused. After a successful add that label is cleared to "", so CDbl fails here
            ' until another item lookup refills it.
            If CDbl(txtQtyAdd.Text) > CDbl(lblAdd_QtySisa.Text) Then
                MsgBox("Qty cannot higher than po left qty" & vbCr & "PO left qty = " & Format(CDbl(lblAdd_QtySisa.Text), "#,##0.##"), MsgBoxStyle.Information, lCaption)
                txtQtyAdd.Focus()
                Exit Sub
            End If

            ' The server time is formatted to a date and parsed back, giving today at midnight, so
            ' an expiry of today passes and only earlier dates are refused.
            If dtExpAdd.Value < CDate(Format(pc_GetServerDateTime(), "yyyy-MM-dd")) Then
                MsgBox("Exp Date not be lower then today", MsgBoxStyle.Information, lCaption)
                dtExpAdd.Focus()
                Exit Sub
            End If

            ' Items are matched on the trimmed ID in column 1, and the scan stops at the first
            ' match.
            If dg1.RowCount > 0 Then
                For lRow = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, lRow).Value) = Trim(txtItemIDAdd.Text) Then
                        lFound = True
                        Exit For
                    End If
                Next
            End If
            If Not lFound Then
                ' The row count taken before Rows.Add is the index of the row being added.
                lRow = dg1.RowCount
                dg1.Rows.Add()
                dg1.Item(1, lRow).Value = Trim(txtItemIDAdd.Text)
                dg1.Item(2, lRow).Value = Trim(txtItemNameAdd.Text)
                ' Column 3 holds the remaining PO quantity from the lookup, not the PO's original
                ' quantity.
                dg1.Item(3, lRow).Value = Format(CDbl(lblAdd_QtySisa.Text), "#,##0.##") 'qty po
                dg1.Item(4, lRow).Value = Format(CDbl(txtQtyAdd.Text), "#,##0.##") 'qty rcv
                dg1.Item(5, lRow).Value = Trim(lblUOMAdd.Text)
                dg1.Item(6, lRow).Value = Format(CDbl(lblAdd_Price.Text), "#,##0.##")
                dg1.Item(7, lRow).Value = Format(CDbl(lblAdd_DiscRate1.Text), "#,##0.##")
                dg1.Item(8, lRow).Value = Format(CDbl(lblAdd_DiscRate2.Text), "#,##0.##")
                ' The factor in txtFactorAdd is stored to four decimals, the scale of I_ItemUnit,
                ' and column 11 is computed from the same factor.
                dg1.Item(13, lRow).Value = Format(CDbl(txtFactorAdd.Text), "#,##0.####")
                ' Received quantity in base units is the received qty times the factor. For
                ' example, 3 boxes with factor 12 gives 36 in column 11.
                dg1.Item(11, lRow).Value = Format(CDbl(dg1.Item(4, lRow).Value) * CDbl(txtFactorAdd.Text), "#,##0.##")
                dg1.Item(12, lRow).Value = Trim(txtBaseUOMAdd.Text)
                dg1.Item(14, lRow).Value = Format(dtExpAdd.Value, "yyyy-MM-dd")

                ' Quantity, price and both discount rates go in, and the two total variables
                ' passed last are then written to columns 9 and 10.
                InsertTotalPerItem(CDbl(txtQtyAdd.Text), CDbl(lblAdd_Price.Text), CDbl(lblAdd_DiscRate1.Text), CDbl(lblAdd_DiscRate2.Text), lTotBefTaxPerItem, lTotAftTaxPerItem)

                dg1.Item(9, lRow).Value = Format(lTotBefTaxPerItem, "#,##0.##")
                dg1.Item(10, lRow).Value = Format(lTotAftTaxPerItem, "#,##0.##")
                ' Refreshes the row-dependent display now that the grid has a new row.
                dg1_CurrentCellChanged(Me.dg1, Nothing)

                ' The panel stays open and is cleared for the next item. Quantity is reset to 0,
                ' while the remaining quantity, price and discount labels are left empty.
                txtItemIDAdd.Text = ""
                txtItemNameAdd.Text = ""
                txtQtyAdd.Text = Format(0, "#,##0.##")
                lblUOMAdd.Text = ""
                lblAdd_QtySisa.Text = ""
                lblAdd_Price.Text = ""
                lblAdd_DiscRate1.Text = ""
                lblAdd_DiscRate2.Text = ""

                txtItemIDAdd.Focus()
            Else
                ' A duplicate item adds nothing and returns focus to the item ID.
                MsgBox("Item : " & Trim(txtItemIDAdd.Text) & "-" & Trim(txtItemNameAdd.Text) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                txtItemIDAdd.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

    Private Sub frmTrn_GoodRcvDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form starts with focus on the supplier ID.
            Me.txtSuppID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#Region "Import PDT"
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            SetEditMode(True)
            Me.pnlImport.Visible = True
            ' BringToFront keeps the import panel above the form's other controls while it is
            ' open.
            Me.pnlImport.BringToFront()
            Me.txtFileExcel.Text = ""
            Me.btnBrowseImp.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnBrowseImp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseImp.Click
        Try
            ' The "*.txt*" pattern also matches any extension that starts with txt. FilterIndex is
            ' 1-based, so 1 selects the text filter.
            ofdPDT.Filter = "Text files (*.txt*)|*.txt*|All files (*.*)|*.*"
            ofdPDT.FilterIndex = 1
            ' RestoreDirectory puts the working directory back once the dialog closes.
            ofdPDT.RestoreDirectory = True

            If ofdPDT.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only the chosen path is stored here, and focus moves to the OK button; the file
                ' is not read in this handler.
                Me.txtFileExcel.Text = ofdPDT.FileName
                Me.btnOKImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelImp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelImp.Click
        Try
            ' Cancelling the import leaves edit mode and hides the panel without clearing the
            ' chosen path.
            SetEditMode(False)
            Me.pnlImport.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

End Class
