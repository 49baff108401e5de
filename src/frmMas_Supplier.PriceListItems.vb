' Maintains the supplier price-list grid dg2, where column 0 holds a row number, 1–2 item ID and
' name, 3–4 start and end dates as text, 5 discount, 6 price, 7 multiply-order quantity and 8 UOM.
' The add panel pnlPLInput validates its fields, checks the UOM against the item master and
' appends a row. Double-clicking a row copies it into the edit panel pnlPLEdit, disables the other
' panels and sets m_blnOnlySelectTabPL so that TabCData refuses disabled tabs. btnPLEditItem_Click
' writes the values back and then calls btnPLCancelEditItem_Click to restore the layout. KeyPress
' handlers move focus on Enter, and LostFocus handlers normalise numeric text.
Partial Public Class frmMas_Supplier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, focuses the offending
    ''' control and exits. Only after every check passes, and no existing row has the same ID, is a
    ''' row appended.
    ''' </summary>
    Private Sub btnPLAddItem_Click(sender As System.Object, e As System.EventArgs) Handles btnPLAddItem.Click
        Dim blnExists As Boolean
        Dim dsItem As DataSet
        Dim lngRow As Integer
        Dim objMaster As New clsMaster
        Dim strMessage As String = "Add Item Supplier"
        Dim strBaseUOM As String
        Try
            ' Or evaluates both sides, so a blank ID or a blank name alone is enough to stop.
            If Trim(txtPLIDItem.Text) = "" Or Trim(txtPLNameItem.Text) = "" Then
                MsgBox("Item must be filled", vbInformation, strMessage)
                txtPLIDItem.Focus()
                Exit Sub
            End If

            ' Equal start and end dates pass; only a start later than the end is rejected.
            If dtpPLStartDate.Value > dtpPLEndDate.Value Then
                MsgBox("End date must be greater than start date", vbInformation, strMessage)
                dtpPLStartDate.Focus()
                Exit Sub
            End If

            ' The text is converted implicitly for the numeric comparison, so non-numeric text
            ' throws and ends in the Catch message box instead of this message.
            If txtPLDisc.Text < 0 Then
                MsgBox("Disc Rate must not be lower than 0", vbInformation, strMessage)
                txtPLDisc.Focus()
                Exit Sub
            End If

            ' Zero is rejected here as well as negative prices.
            If txtPLPrice.Text <= 0 Then
                MsgBox("Price must not be lower than 0", vbInformation, strMessage)
                txtPLPrice.Focus()
                Exit Sub
            End If

            If txtPLQtyMultiplyOrder.Text <= 0 Then
                MsgBox("Multiply Order Qty must be higher than 0", vbInformation, strMessage)
                txtPLQtyMultiplyOrder.Focus()
                Exit Sub
            End If

            ' A UOM passes if it equals the item's base UOM; otherwise it must appear among the
            ' item's units.
            If cboPLUOM.SelectedIndex < 0 Then
                MsgBox("UOM must be Choose", vbInformation, strMessage)
                cboPLUOM.Focus()
                Exit Sub
            Else
                ' Only the BaseUOM column of the first returned row is read from this lookup.
                dsItem = objMaster.GET_ITEM(txtPLIDItem.Text, 1, "", "", "", "", "", "", "", "", "", "")
                ' Stays empty when the item lookup returns no row, so any chosen UOM then has to
                ' pass the item-unit lookup.
                strBaseUOM = ""
                If dsItem.Tables(0).Rows.Count > 0 Then
                    strBaseUOM = dsItem.Tables(0).Rows(0)("BaseUOM")
                End If

                ' For example, base UOM "PCS" with "PCS" chosen skips the unit lookup, while "BOX"
                ' needs at least one GET_ITEMUNIT row.
                If strBaseUOM <> Trim(cboPLUOM.Text) Then
                    dsItem = objMaster.GET_ITEMUNIT(txtPLIDItem.Text, cboPLUOM.Text, "")
                    If dsItem.Tables(0).Rows.Count = 0 Then
                        MsgBox("Order UOM must in item unit", vbInformation, strMessage)
                        cboPLUOM.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' Duplicates are detected by trimmed item ID in column 1 only, so the same item with
            ' different dates or UOM is still refused.
            If dg2.RowCount > 0 Then
                For lngRow = 0 To dg2.RowCount - 1 Step 1
                    If Trim(dg2.Item(1, lngRow).Value) = Trim(txtPLIDItem.Text) Then
                        blnExists = True
                        Exit For
                    End If
                Next
            End If


            If blnExists = False Then
                ' The row count is taken before Add and used as the index of the row whose cells
                ' are filled below.
                lngRow = dg2.RowCount
                dg2.Rows.Add()

                dg2.Item(1, lngRow).Value = Trim(txtPLIDItem.Text)
                dg2.Item(2, lngRow).Value = Trim(txtPLNameItem.Text)
                ' Dates are stored as "dd-MMM-yyyy" text; dg2_CellDoubleClick turns them back into
                ' dates with CDate.
                dg2.Item(3, lngRow).Value = Format(dtpPLStartDate.Value, "dd-MMM-yyyy")
                dg2.Item(4, lngRow).Value = Format(dtpPLEndDate.Value, "dd-MMM-yyyy")
                ' For example, a discount of 2.456 is stored as "2.46", a price of 1234.5 as
                ' "1,234.50", and a quantity of 12 as "12".
                dg2.Item(5, lngRow).Value = Format(CDbl(txtPLDisc.Text), "0.##")
                dg2.Item(6, lngRow).Value = Format(CDbl(txtPLPrice.Text), "#,##0.00")
                dg2.Item(7, lngRow).Value = Format(CDbl(txtPLQtyMultiplyOrder.Text), "#0")
                dg2.Item(8, lngRow).Value = Trim(cboPLUOM.Text)
                ' Reached only when a row was actually added, not on validation failure or
                ' duplicate.
                Call InsertBlankTabPL()
            Else
                MsgBox("Item" & " : " & Trim(txtPLIDItem.Text) & "-" & Trim(txtPLNameItem.Text) _
                & " duplicate input", vbInformation, "Duplicate Inputed")
                Exit Sub
            End If
            ' Focus returns to the item ID so that the next item can be entered.
            txtPLIDItem.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current row after a Yes answer; rows with a blank ID are ignored without
    ''' prompting.
    ''' </summary>
    Private Sub btnPLDelItem_Click(sender As System.Object, e As System.EventArgs) Handles btnPLDelItem.Click
        Dim strIDItem As String
        Dim strNameItem As String
        Try
            If dg2.RowCount <= 0 Then Exit Sub
            ' If the grid has no current row, the exception is reported by the Catch below.
            strIDItem = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            strNameItem = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)

            If Trim(strIDItem) = "" Then
                Exit Sub
            Else
                If MsgBox("Are You Sure To Delete Item : " & Trim(strIDItem) & " - " & strNameItem, vbQuestion + vbYesNo, "Delete Item") = vbYes Then
                    ' Row numbers in column 0 are rewritten for the remaining rows by
                    ' dg2_RowPrePaint on the next repaint.
                    dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enters edit mode for the current row; nothing happens when the grid is empty, the ID is
    ''' blank or txtSearch is enabled.
    ''' </summary>
    Private Sub dg2_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellDoubleClick
        Dim dsItem As DataSet
        Dim objMaster As New clsMaster
        Try
            If dg2.RowCount <= 0 Then Exit Sub
            If Trim(dg2.Item(1, dg2.CurrentRow.Index).Value) = "" Then Exit Sub

            ' Editing is allowed only while txtSearch is disabled.
            If txtSearch.Enabled = True Then Exit Sub

            ' Save, the add panel and the data tab are locked until btnPLCancelEditItem_Click
            ' reverses each of these settings.
            pnlSave.Enabled = False
            pnlPLInput.Enabled = False
            pnlPLInput.Visible = False
            TabPData.Enabled = False
            ' While this flag is set, TabCData_Selecting cancels moves to disabled tab pages.
            m_blnOnlySelectTabPL = True

            pnlPLEdit.Enabled = True
            pnlPLEdit.Visible = True

            ' Values come from CurrentRow, not from e.RowIndex.
            txtPLIDItemEdit.Text = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            txtPLNameItemEdit.Text = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)
            ' CDate parses the "dd-MMM-yyyy" text written by the add and edit handlers.
            dtpPLStartDateEdit.Value = CDate(dg2.Item(3, dg2.CurrentRow.Index).Value)
            dtpPLEndDateEdit.Value = CDate(dg2.Item(4, dg2.CurrentRow.Index).Value)
            txtPLDiscEdit.Text = Format(CDbl(dg2.Item(5, dg2.CurrentRow.Index).Value), "0.##")
            txtPLPriceEdit.Text = Format(CDbl(dg2.Item(6, dg2.CurrentRow.Index).Value), "#,##0.00")
            txtPLQtyMultiplyOrderEdit.Text = Format(CDbl(dg2.Item(7, dg2.CurrentRow.Index).Value), "#0")
            ' The UOM is chosen by SelectedValue, while the edit validation reads SelectedIndex
            ' and Text.
            cboPLUOMEdit.SelectedValue = Trim(dg2.Item(8, dg2.CurrentRow.Index).Value)

            ' Escape now triggers the cancel-edit button; the cancel handler sets it back to
            ' btnCancel.
            Me.CancelButton = btnPLCancelEditItem

            dtpPLStartDateEdit.Focus()

            objMaster = Nothing
            dsItem = Nothing
        Catch ex As Exception
            objMaster = Nothing
            dsItem = Nothing
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps column 0 as a 1-based row number, for example row index 4 shows 5, and writes only
    ''' when the shown value differs.
    ''' </summary>
    Private Sub dg2_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Negative row indexes are skipped.
            If Not e.RowIndex < 0 Then
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Restores the add layout and clears m_blnOnlySelectTabPL; btnPLEditItem_Click also calls this
    ''' after a successful update.
    ''' </summary>
    Private Sub btnPLCancelEditItem_Click(sender As System.Object, e As System.EventArgs) Handles btnPLCancelEditItem.Click
        Try

            pnlSave.Enabled = True
            pnlPLInput.Enabled = True
            pnlPLInput.Visible = True
            m_blnOnlySelectTabPL = False
            TabPData.Enabled = True
            pnlPLEdit.Enabled = False
            pnlPLEdit.Visible = False
            Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Tab switching is free unless edit mode is active and the target page is disabled.
    ''' </summary>
    Private Sub TabCData_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabCData.Selecting
        Try
            If m_blnOnlySelectTabPL = True Then
                If e.TabPage.Enabled = False Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter (character 13) moves along the edit chain ID, start date, end date, discount, price,
    ''' quantity and UOM.
    ''' </summary>
    Private Sub txtPLIDItemEdit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLIDItemEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                dtpPLStartDateEdit.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dtpPLStartDateEdit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpPLStartDateEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                dtpPLEndDateEdit.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dtpPLEndDateEdit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpPLEndDateEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txtPLDiscEdit.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keys other than Enter go through pc_InputNumeric, and a True result marks the key handled so
    ''' that it is not typed; the discount and price fields pass True as the second argument, while
    ''' the quantity fields pass False.
    ''' </summary>
    Private Sub txtPLDiscEdit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLDiscEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txtPLPriceEdit.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Text that is empty or not numeric leaves dblVal at 0, so "abc" becomes "0" and "2.456"
    ''' becomes "2.46".
    ''' </summary>
    Private Sub txtPLDiscEdit_LostFocus(sender As Object, e As System.EventArgs) Handles txtPLDiscEdit.LostFocus
        Dim dblVal As Double
        Try
            If IsNumeric(txtPLDiscEdit.Text) Then
                dblVal = CDbl(txtPLDiscEdit.Text)
            End If

            txtPLDiscEdit.Text = Format(dblVal, "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtPLPriceEdit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLPriceEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txtPLQtyMultiplyOrderEdit.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' For example, "" becomes "0.00" and "1234.5" becomes "1,234.50".
    ''' </summary>
    Private Sub txtPLPriceEdit_LostFocus(sender As Object, e As System.EventArgs) Handles txtPLPriceEdit.LostFocus
        Dim dblVal As Double
        Try
            If IsNumeric(txtPLPriceEdit.Text) Then
                dblVal = CDbl(txtPLPriceEdit.Text)
            End If

            txtPLPriceEdit.Text = Format(dblVal, "#,##0.00")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the add panel's quantity field moves focus to cboPLUOM.
    ''' </summary>
    Private Sub txtPLQtyMultiplyOrder_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLQtyMultiplyOrder.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                cboPLUOM.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the text through sender, so it works on whichever textbox raised the event; "#0"
    ''' rounds, for example "2.6" becomes "3" and "abc" becomes "0".
    ''' </summary>
    Private Sub txtPLQtyMultiplyOrder_LostFocus(sender As Object, e As System.EventArgs) Handles txtPLQtyMultiplyOrder.LostFocus
        Dim dblVal As Double

        Try
            If IsNumeric(sender.Text) Then
                dblVal = CDbl(sender.Text)
            End If

            sender.Text = Format(dblVal, "#0")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the edit quantity field moves focus to cboPLUOMEdit.
    ''' </summary>
    Private Sub txtPLQtyMultiplyOrderEdit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLQtyMultiplyOrderEdit.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                cboPLUOMEdit.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same normalisation as the add panel's quantity field, through sender.
    ''' </summary>
    Private Sub txtPLQtyMultiplyOrderEdit_LostFocus(sender As Object, e As System.EventArgs) Handles txtPLQtyMultiplyOrderEdit.LostFocus
        Dim dblVal As Double

        Try
            If IsNumeric(sender.Text) Then
                dblVal = CDbl(sender.Text)
            End If

            sender.Text = Format(dblVal, "#0")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Validation matches the add handler except that no blank-item check is made. The matching
    ''' row's columns 3–8 are overwritten, while its ID and name stay unchanged.
    ''' </summary>
    Private Sub btnPLEditItem_Click(sender As System.Object, e As System.EventArgs) Handles btnPLEditItem.Click
        Dim blnFound As Boolean
        Dim dsItem As DataSet
        Dim lngRow As Integer
        Dim objMaster As New clsMaster
        Dim strMessage As String = "Edit Item Price List"
        Dim strBaseUOM As String
        Try
            If dtpPLStartDateEdit.Value > dtpPLEndDateEdit.Value Then
                MsgBox("End date must be greater than start date", vbInformation, strMessage)
                dtpPLStartDateEdit.Focus()
                Exit Sub
            End If

            If txtPLDiscEdit.Text < 0 Then
                MsgBox("Disc rate must not be lower than 0", vbInformation, strMessage)
                txtPLDiscEdit.Focus()
                Exit Sub
            End If

            If txtPLPriceEdit.Text <= 0 Then
                MsgBox("Price must be higher than 0", vbInformation, strMessage)
                txtPLPriceEdit.Focus()
                Exit Sub
            End If

            ' Non-numeric text makes this comparison throw, as in the other numeric checks, and
            ' the Catch reports it.
            If txtPLQtyMultiplyOrderEdit.Text <= 0 Then
                MsgBox("Multiply Order Qty must be higher than 0", vbInformation, strMessage)
                txtPLQtyMultiplyOrderEdit.Focus()
                Exit Sub
            End If

            If cboPLUOMEdit.SelectedIndex < 0 Then
                MsgBox("UOM must be Choose", vbInformation, strMessage)
                cboPLUOMEdit.Focus()
                Exit Sub
            Else
                dsItem = objMaster.GET_ITEM(txtPLIDItemEdit.Text, 1, "", "", "", "", "", "", "", "", "", "")
                strBaseUOM = ""
                If dsItem.Tables(0).Rows.Count > 0 Then
                    strBaseUOM = dsItem.Tables(0).Rows(0)("BaseUOM")
                End If

                If strBaseUOM <> Trim(cboPLUOMEdit.Text) Then
                    dsItem = objMaster.GET_ITEMUNIT(txtPLIDItemEdit.Text, cboPLUOMEdit.Text, "")
                    If dsItem.Tables(0).Rows.Count = 0 Then
                        MsgBox("Order UOM must in item unit", vbInformation, strMessage)
                        cboPLUOMEdit.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' The first loop only confirms that the ID exists; the second loop updates the first
            ' matching row.
            If dg2.RowCount > 0 Then
                For lngRow = 0 To dg2.RowCount - 1 Step 1
                    ' Rows are matched by the text currently in txtPLIDItemEdit, which the
                    ' double-click handler filled from the row.
                    If Trim(dg2.Item(1, lngRow).Value) = Trim(txtPLIDItemEdit.Text) Then
                        blnFound = True
                        Exit For
                    End If
                Next
            End If

            If blnFound = True Then
                For lngRow = 0 To dg2.RowCount - 1 Step 1
                    If Trim(dg2.Item(1, lngRow).Value) = Trim(txtPLIDItemEdit.Text) Then
                        dg2.Item(3, lngRow).Value = Format(dtpPLStartDateEdit.Value, "dd-MMM-yyyy")
                        dg2.Item(4, lngRow).Value = Format(dtpPLEndDateEdit.Value, "dd-MMM-yyyy")
                        dg2.Item(5, lngRow).Value = Format(CDbl(txtPLDiscEdit.Text), "0.##")
                        dg2.Item(6, lngRow).Value = Format(CDbl(txtPLPriceEdit.Text), "#,##0.00")
                        dg2.Item(7, lngRow).Value = Format(CDbl(txtPLQtyMultiplyOrderEdit.Text), "#0")
                        dg2.Item(8, lngRow).Value = Trim(cboPLUOMEdit.Text)
                        Exit For
                    End If
                Next
                ' The handler ignores its event arguments, so passing Nothing is enough to restore
                ' the add layout.
                btnPLCancelEditItem_Click(btnPLCancelEditItem, Nothing)
            Else
                ' When no row matches, edit mode stays open so that the user can cancel or correct
                ' the entry.
                MsgBox("Item" & " : " & Trim(txtPLIDItemEdit.Text) & "-" & Trim(txtPLNameItemEdit.Text) _
                    & " not found in grid", vbInformation, "Item not Found")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the edit panel at the add panel's position after a resize, so that the two swap in the
    ''' same place.
    ''' </summary>
    Private Sub frmMas_Supplier_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        pnlPLEdit.Location = pnlPLInput.Location

    End Sub

    ''' <summary>
    ''' Enter on the UOM combo ends the add panel's chain by focusing the add button.
    ''' </summary>
    Private Sub cboPLUOM_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboPLUOM.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btnPLAddItem.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
End Class
