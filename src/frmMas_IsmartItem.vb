''' <summary>
''' A maintenance screen for records keyed by product, voucher type and amount, each linked to one
''' item ID. In browse mode the grid lists records matching the search text, and moving the current
''' cell reloads the detail fields through InsertData. Add and Edit switch to edit mode through
''' SetObjectMode and set m_FormMode. Save runs IsValid and then SaveData, which builds a one-row
''' dataset and inserts or updates it depending on that mode. Cancel restores browse mode and
''' reloads the current row, discarding edits. The item ID box resolves the item name through
''' GetItemInfo or a search dialog.
''' </summary>
Public Class frmMas_IsmartItem

    ''' <summary>
    ''' Set to Enum_Add or Enum_Edit by the buttons and to Enum_None by Cancel. SaveData chooses
    ''' insert or update from it, IsValid runs the duplicate-key check only in Add, and Activated
    ''' reloads the whole form whenever it equals Enum_None.
    ''' </summary>
    Private m_FormMode As FormModeEnum

    ''' <summary>
    ''' Clears only the detail fields. The search box and the grid are left as they are, and the
    ''' amount shows a formatted zero rather than an empty string.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtProduct.Text = ""
            txtType.Text = ""
            txtVType.Text = ""
            txtVTypeDesc.Text = ""
            txtAmount.Text = Format(0, "#,##0")
            txtItemID.Text = ""
            txtItemName.Text = ""

            chkStsActive.Checked = False
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Exactly one of pnlBtn and pnlSave is visible at a time. The grid and search are usable only
    ''' in browse mode. Esc maps to Exit in browse mode and to Cancel in edit mode. txtItemName is
    ''' never made writable here, so its text comes only from the item lookup.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        'True = Browse Mode
        'False = Data Edit Mode
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive

            chkStsActive.Enabled = Not pi_blnActive
            txtProduct.ReadOnly = pi_blnActive
            txtType.ReadOnly = pi_blnActive
            txtVType.ReadOnly = pi_blnActive
            txtVTypeDesc.ReadOnly = pi_blnActive
            txtAmount.ReadOnly = pi_blnActive
            txtItemID.ReadOnly = pi_blnActive

            If pi_blnActive = True Then
                Me.CancelButton = btnExit
            Else
                Me.CancelButton = btnCancel
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub BrowseItem(ByVal po_txtId As System.Windows.Forms.TextBox, _
        ByVal po_txtName As System.Windows.Forms.TextBox)
        Try
            Dim lbln_CreateNew As Boolean

            ' The dialog is shown only when SetFormSearchItem returns True. If the user closes it
            ' without picking an item, p_strID is empty and both boxes keep their current text.
            With frmSearch_Item
                lbln_CreateNew = .SetFormSearchItem(0, "", "", "", "", "", "1", "", "", False, "")
                If lbln_CreateNew = True Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        po_txtId.Text = .p_strID
                        GetItemInfo(po_txtId, po_txtName)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Returns False without touching the name box when the ID is blank. Otherwise it clears the
    ''' name first, so an unknown ID or a failed query leaves the name empty, and IsValid then
    ''' rejects the record as having no item.
    ''' </summary>
    Private Function GetItemInfo(ByVal po_txtId As System.Windows.Forms.TextBox, _
        ByVal po_txtName As System.Windows.Forms.TextBox) As Boolean
        Dim lobj_Mst As New clsMaster
        Dim lds_Tmp As DataSet
        Dim dt As DataTable

        If Trim(po_txtId.Text) = "" Then
            Return False
        End If

        Try
            lds_Tmp = lobj_Mst.GET_ITEM(Trim(po_txtId.Text), 1, 0, "", "", "", "", "", "", "", "", "")
            po_txtName.Text = ""

            dt = lds_Tmp.Tables(0) 'go to master item
            If dt.Rows.Count > 0 Then
                po_txtName.Text = Trim(dt.Rows(0)("ItemName"))
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            po_txtName.Text = ""
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Reloads the grid from the search text. Column 0 is left empty here because RowPrePaint fills
    ''' it with the row number. Columns 1 to 4 hold product, voucher type, description and formatted
    ''' amount.
    ''' </summary>
    Private Sub InsertGrid()
        Dim o_clsMst As New clsMaster
        Dim ds As DataSet
        Dim pl_Search As String
        Dim dt As DataTable
        Dim i As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            pl_Search = Trim(txtSearch.Text)

            ds = o_clsMst.GET_ISMARTITEM("", "", "", 0, "", pl_Search, -1)
            dg1.Rows.Clear()
            dt = ds.Tables(0)

            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    dg1.Rows.Add()
                    dg1(1, i).Value = Trim(dt.Rows(i)("Product"))
                    dg1(2, i).Value = Trim(dt.Rows(i)("VoucherType"))
                    dg1(3, i).Value = Trim(dt.Rows(i)("VoucherTypeDesc"))
                    dg1(4, i).Value = Format(dt.Rows(i)("Amount"), "#,##0")
                Next
            End If
            dt = Nothing

            ' Syncs the detail fields with whichever row is now current. On an empty grid the
            ' handler's error suppression ends in InsertData with a blank product, so every field
            ' is cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            o_clsMst = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            o_clsMst = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads one record into the detail fields. The product comes from the text box, while the
    ''' voucher type and amount come from the current grid row. A displayed amount such as "1,500"
    ''' is turned back into 1500 by CDbl before the query.
    ''' </summary>
    Private Sub InsertData()
        Dim o_clsMst As New clsMaster
        Dim ds As DataSet
        Dim lstr_ID As String

        Try
            ' The product is read before InsertBlank wipes txtProduct. Reading it afterwards would
            ' always give an empty key.
            lstr_ID = Trim(txtProduct.Text)
            InsertBlank()

            If lstr_ID = "" Then Exit Sub

            ds = o_clsMst.GET_ISMARTITEM(lstr_ID, "", Trim(dg1(2, dg1.CurrentRow.Index).Value), CDbl(Trim(dg1(4, dg1.CurrentRow.Index).Value)), "", "", -1)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtProduct.Text = Trim(.Rows(0)("Product"))
                    txtType.Text = Trim(.Rows(0)("Type"))
                    txtVType.Text = Trim(.Rows(0)("VoucherType"))
                    txtVTypeDesc.Text = Trim(.Rows(0)("VoucherTypeDesc"))
                    txtAmount.Text = Format(.Rows(0)("Amount"), "#,##0")
                    txtItemID.Text = Trim(.Rows(0)("ItemID"))
                    txtItemName.Text = Trim(pc_FixNull(.Rows(0)("ItemName"), ""))

                    ' Only a stored value of 1 ticks the box; any other value leaves it unchecked.
                    chkStsActive.Checked = IIf(.Rows(0)("StsActive") = 1, True, False)
                    ' The audit labels are filled only when a user is recorded. pc_FixNull keeps a
                    ' database null from reaching Trim.
                    If Not Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) = "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & _
                            ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If

                    If Not Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) = "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & _
                            ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            o_clsMst = Nothing
            ds = Nothing
        Catch ex As Exception
            o_clsMst = Nothing
            ds = Nothing
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Checks run in a fixed order. The first failure shows a message, moves focus to the offending
    ''' field and returns False, so later checks, including the database lookups, are skipped.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim lobj_Mst As New clsMaster
        Dim ds As DataSet
        Dim lstr_Caption As String = "Save Ismart Product"

        Try
            If Trim(txtProduct.Text) = "" Then
                MsgBox("Product must be filled", vbInformation, lstr_Caption)
                txtProduct.Focus()
                Return False
            End If

            If Trim(txtType.Text) = "" Then
                MsgBox("Type must be filled", vbInformation, lstr_Caption)
                txtType.Focus()
                Return False
            End If

            If Trim(txtVType.Text) = "" Then
                MsgBox("Voucher Type must be filled", vbInformation, lstr_Caption)
                txtVType.Focus()
                Return False
            End If

            If Trim(txtVTypeDesc.Text) = "" Then
                MsgBox("Voucher Type Desc must be filled", vbInformation, lstr_Caption)
                txtVTypeDesc.Focus()
                Return False
            End If

            ' The text is converted implicitly to a number, so "1,500" compares as 1500. LostFocus
            ' normally leaves at least "0" in the box.
            If txtAmount.Text <= 0 Then
                MsgBox("Amount must be higher than 0", vbInformation, lstr_Caption)
                txtAmount.Focus()
                Return False
            End If

            ' Only a new record is checked for a clash on the full key of product, voucher type
            ' and amount. Any existing row with that key blocks the insert.
            If m_FormMode = FormModeEnum.Enum_Add Then
                ds = lobj_Mst.GET_ISMARTITEM(Trim(txtProduct.Text), "", Trim(txtVType.Text), CDbl(txtAmount.Text), "", "", -1)
                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox("Product : " & Trim(txtProduct.Text) & _
                        vbCrLf & "Voucher Type : " & Trim(txtVType.Text) & _
                        vbCrLf & "Amount : " & txtAmount.Text & _
                        vbCrLf & "Duplicate Input", vbInformation, lstr_Caption)
                    txtAmount.Focus()
                    Return False
                End If
            End If

            ' An item may belong to only one record. The first record found for this item ID must
            ' have the same product, voucher type and amount as the form. For example, if item X
            ' is stored on (P1, V1, 50000), saving (P1, V1, 50000) passes, but (P2, V1, 50000) is
            ' rejected.
            If Trim(txtItemID.Text) = "" Or Trim(txtItemName.Text) = "" Then
                MsgBox("Item must be filled", vbInformation, lstr_Caption)
                txtItemID.Focus()
                Return False
            Else
                ds = lobj_Mst.GET_ISMARTITEM("", "", "", 0, Trim(txtItemID.Text), "", -1)
                If ds.Tables(0).Rows.Count > 0 Then
                    If Not ((ds.Tables(0).Rows(0)("Product") = Trim(txtProduct.Text)) And _
                        (ds.Tables(0).Rows(0)("VoucherType") = Trim(txtVType.Text)) And _
                        (ds.Tables(0).Rows(0)("Amount") = CDbl(txtAmount.Text))) Then
                        MsgBox("Item has been used in another product", vbInformation, lstr_Caption)
                        txtItemID.Focus()
                        Return False
                    End If
                End If
            End If

            lobj_Mst = Nothing
            ds = Nothing
        Catch ex As Exception
            lobj_Mst = Nothing
            ds = Nothing
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds a single row in the template dataset from the form and passes it to insert or update.
    ''' Both the entry and the update user and time are filled on every save, each from its own
    ''' server-time call. If the mode is neither Add nor Edit, no branch runs and the result stays
    ''' False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim o_clsMst As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable

        Try
            Me.Cursor = Cursors.WaitCursor

            ds = pc_GetDSTemplate("M_IsmartItem")
            dt = ds.Tables(0)
            dt.Rows.Add()

            dt.Rows(0)("Product") = Trim(txtProduct.Text)
            dt.Rows(0)("Type") = Trim(txtType.Text)
            dt.Rows(0)("VoucherType") = Trim(txtVType.Text)
            dt.Rows(0)("VoucherTypeDesc") = Trim(txtVTypeDesc.Text)
            dt.Rows(0)("Amount") = CDbl(txtAmount.Text)
            dt.Rows(0)("ItemID") = Trim(txtItemID.Text)
            dt.Rows(0)("StsActive") = IIf(chkStsActive.Checked = True, 1, 0)
            dt.Rows(0)("EntryUser") = G_strUserID
            dt.Rows(0)("EntryDate") = pc_GetServerDateTime()
            dt.Rows(0)("UpdateUser") = G_strUserID
            dt.Rows(0)("UpdateDate") = pc_GetServerDateTime()

            ' Only the local reference is dropped; the filled row stays inside ds.
            dt = Nothing
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add : SaveData = o_clsMst.INSERT_ISMARTITEM(ds)
                Case FormModeEnum.Enum_Edit : SaveData = o_clsMst.UPDATE_ISMARTITEM(ds)
            End Select

            o_clsMst = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default

            Return SaveData
        Catch ex As Exception
            o_clsMst = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each activation while in browse mode (mode Enum_None) reruns Load. That refreshes the grid
    ''' from the current search text and resets the detail fields to the current row.
    ''' </summary>
    Private Sub frmMas_IsmartItem_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then frmMas_IsmartItem_Load(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_IsmartItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both panels share one position because SetObjectMode shows only one of them at a
            ' time.
            pnlSave.Top = pnlBtn.Top

            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()

            Dim ctl As Control
            ' The handler is removed before it is added, so repeated Load calls from Activated do
            ' not attach Control_KeyDown more than once to the same control. Only direct children
            ' of pnlData2 are wired.
            For Each ctl In pnlData2.Controls
                If Not (TypeOf ctl Is Panel Or TypeOf ctl Is Label Or TypeOf ctl Is DataGridView) Then
                    RemoveHandler ctl.KeyDown, AddressOf Control_KeyDown
                    AddHandler ctl.KeyDown, AddressOf Control_KeyDown
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' A user without insert permission leaves the form unchanged.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add

            InsertBlank()
            SetObjectMode(False)

            ' Overrides SetObjectMode's enabling of the box, so every new record is saved as
            ' active.
            chkStsActive.Enabled = False
            chkStsActive.Checked = True
            txtProduct.Enabled = True

            txtProduct.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            ' Edit needs both update permission and a record loaded in the detail fields.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(txtProduct.Text) = "" Then Exit Sub

            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)

            ' Save & Next is hidden while editing. Cancel restores it and re-enables the product
            ' box that is locked here, since the product is part of the key.
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False
            txtProduct.Enabled = False
            txtType.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            ' The delete key mixes the product from the text box with the voucher type and amount
            ' from the current grid row. A False result from the delete is reported as the record
            ' still being in use elsewhere.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtProduct.Text) = "" Then Exit Sub

            If MsgBox("Are you sure to Delete This Item : " & _
                Trim(txtProduct.Text) & " - " & Trim(dg1(2, dg1.CurrentRow.Index).Value) & _
                " ?", vbQuestion + vbYesNo, "Delete Ismart Item") = vbYes Then

                Dim o_clsMst As New clsMaster
                If o_clsMst.DELETE_ISMARTITEM(Trim(txtProduct.Text), Trim(dg1(2, dg1.CurrentRow.Index).Value), CDbl(dg1(4, dg1.CurrentRow.Index).Value)) Then
                    MsgBox("Delete Success", vbInformation)
                    InsertGrid()
                Else
                    MsgBox("Ismart Item can not Delete" & vbCr & _
                        "Ismart Item had been used in other function", vbInformation)
                End If
                o_clsMst = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Stays in the current mode so the next record can be entered. InsertGrid reloads the current
    ''' row into the fields first, and InsertBlank then clears them; reversing the two would leave
    ''' the reloaded row on screen.
    ''' </summary>
    Private Sub btnSaveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() = True Then
                If SaveData() = True Then
                    MsgBox("Save Success", vbInformation)

                    InsertGrid()
                    InsertBlank()
                    ' Restores the active flag that InsertBlank cleared, as in Add.
                    chkStsActive.Checked = True
                    txtProduct.Focus()
                Else
                    MsgBox("Save Fail", vbInformation)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = True Then
                If SaveData() = True Then
                    MsgBox("Save Success", vbInformation)
                    ' Cancel runs first to return to browse mode and reset the mode. InsertGrid
                    ' then shows the saved data and reloads the current row.
                    btnCancel_Click(btnCancel, Nothing)
                    InsertGrid()
                Else
                    MsgBox("Save Fail", vbInformation)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Edits are discarded by reloading the detail fields from the current grid row. The mode is
    ''' reset last, after the reload.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)

            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True
            txtProduct.Enabled = True

            dg1_CurrentCellChanged(dg1, Nothing)

            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' A double-click goes through the same permission and empty-product checks as the Edit button.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Errors are suppressed because CurrentRow is Nothing when the grid is empty. In that case
        ' txtProduct stays blank and InsertData clears all the detail fields.
        On Error Resume Next
        txtProduct.Text = ""
        txtProduct.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Column 0 shows a 1-based row number, so the third row shows 3. The value is written
            ' only when it differs, so repeated paints do not rewrite a matching cell.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter arrives as character 13, which equals Keys.Return.
            If Asc(e.KeyChar) = Keys.Return Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter moves focus to the next control in tab order, wrapping around from the last
        ' control to the first.
        If e.KeyCode = Keys.Enter Then SelectNextControl(ActiveControl, True, True, True, True)
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        ' Enter jumps straight to the item ID. Every other key goes through pc_InputNumeric, whose
        ' result becomes Handled, so a True result drops the keystroke.
        If Asc(e.KeyChar) = Keys.Enter Then
            txtItemID.Focus()
            Exit Sub
        End If
        e.Handled = pc_InputNumeric(e.KeyChar, True, False)
    End Sub

    ''' <summary>
    ''' Text that is not numeric becomes 0, and any value is rounded to whole units with grouping:
    ''' "1500.6" becomes "1,501" and "abc" becomes "0".
    ''' </summary>
    Private Sub txtAmount_LostFocus(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        Dim pl_Value As Double

        If IsNumeric(txtAmount.Text) Then pl_Value = txtAmount.Text
        txtAmount.Text = Format(pl_Value, "#,##0")
    End Sub

    Private Sub txtItemID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemID.KeyDown
        Try
            ' F1 opens the item search only while the box is editable. Bringing the main form and
            ' then this form to the front restores the window order after the dialog closes.
            If e.KeyCode = Keys.F1 Then
                If Not txtItemID.ReadOnly = True Then BrowseItem(txtItemID, txtItemName)
                My.Forms.MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemID.KeyPress
        Try
            ' Enter resolves a typed ID directly. On an empty box it opens the search dialog
            ' instead, but only when the box is editable.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Not (Trim(txtItemID.Text) = "") Then
                    GetItemInfo(txtItemID, txtItemName)
                Else
                    If Not txtItemID.ReadOnly = True Then BrowseItem(txtItemID, txtItemName)
                    My.Forms.MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the box always re-resolves the name, so a mistyped ID clears the name before Save
    ''' checks it.
    ''' </summary>
    Private Sub txtItemID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemID.LostFocus
        Try
            GetItemInfo(txtItemID, txtItemName)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
End Class
