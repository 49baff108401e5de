' Wires the promo master form's buttons, grids and keys into a browse/add/edit cycle. Add and Edit
' first pass a pc_IsUserValid permission check, then set m_FormMode, call SetObjectMode(False) and
' fill the branch, group-member and coupon-group grids; Save and Cancel return to browse mode with
' SetObjectMode(True). Browsing is driven by dg1: each change of its current cell copies the row's
' ID into txtID and reloads the fields through InsertData. Discount items are kept in dg3, where
' double-clicking a row swaps the input panel for an edit panel and sets m_blnOnlySelectTabDisc so
' that disabled tabs cannot be chosen. Almost every handler catches its own exceptions and shows
' them in a critical message box instead of letting them escape.
Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' A False result from the insert-permission check leaves the form untouched.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            m_FormMode = FormModeEnum.Enum_Add
            Call InsertBlank()
            Call InsertCbo()
            Call SetObjectMode(False)
            ' The ID is only a placeholder text here.
            txtID.Text = "<< AUTO NUMBER >>"
            txtID.Enabled = True
            lblMode.Text = "FORM MODE ADD NEW DATA"
            TabCData.SelectedTab = TabPPromo
            InsertGridBranch()
            InsertGridGroupM()
            InsertGridCouponGrp()
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Entering edit mode needs a promo ID already loaded from the dg1 selection; InsertData runs
    ''' before the mode switch so the fields hold the stored values when they are unlocked.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Trim(txtID.Text) = "" Then Exit Sub
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            Call InsertData()
            m_FormMode = FormModeEnum.Enum_Edit
            InsertGridBranch()
            InsertGridGroupM()
            InsertGridCouponGrp()
            Call SetObjectMode(False)
            txtID.Enabled = False
            txtName.Focus()
            lblMode.Text = "FORM MODE EDIT DATA"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Trim(txtID.Text) = "" Then Exit Sub
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            ' The promo name in the prompt comes from column 2 of the current dg1 row, while the
            ' ID comes from txtID.
            If MsgBox("Are you sure to Delete This Promo : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Promo") = MsgBoxResult.Yes Then
                Dim objTrans As New clsTransaction
                ' A False result from DELETE_PROMO is reported to the user as the promo being in
                ' use elsewhere; the grid is reloaded only after a successful delete.
                If objTrans.DELETE_PROMO(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    Call InsertGrid()
                Else
                    MsgBox("Promo can not Delete" & vbCr & "Promo had been used in other function", MsgBoxStyle.Information)
                End If
                objTrans = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form both closes it and releases its controls.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Nothing is saved unless IsValid passes; a failed SaveData keeps the form in its current mode
    ''' so the user can correct and retry.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub

            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' Cancel is reused to return to browse mode before the grid is reloaded with the
                ' saved data.
                btnCancel_Click(btnCancel, Nothing)
                Call InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Undoes the Add/Edit layout: SetObjectMode(True) is the counterpart of the
    ''' SetObjectMode(False) call used there, and m_FormMode is cleared so no mode stays active.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            Call SetObjectMode(True)
            txtID.Enabled = True
            ' Re-running the dg1 handler makes the fields show the selected grid row again,
            ' replacing whatever was typed.
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        ' A double-click on a promo row behaves exactly like pressing Edit, including the
        ' permission check.
        Call btnEdit_Click(btnEdit, Nothing)
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Errors are ignored here, so when dg1 has no current row the assignment on the next line
        ' fails and txtID keeps the empty value set just before.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        ' InsertData is called even when txtID is empty.
        Call InsertData()
    End Sub

    Private Sub txtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        Try
            ' Asc of the key char is compared with Keys.Enter (13); each field's Enter handler
            ' moves focus to the next field, forming the chain txtID, txtName, txtStructName, both
            ' dates, both times, txtRemark, txtMaxMultiplier, txtPromoMemberLimit.
            If Asc(e.KeyChar) = Keys.Enter Then txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtStructName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub txtStructName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStructName.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then dtpEffectDate1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub dtpEffectDate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpEffectDate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then dtpEffectDate2.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub dtpEffectDate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpEffectDate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then dtpEffectTime1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub dtpEffectTime1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpEffectTime1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then dtpEffectTime2.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub dtpEffectTime2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpEffectTime2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtRemark.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then txtMaxMultiplier.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub txtMaxMultiplier_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxMultiplier.KeyPress
        Try
            ' Keys other than Enter pass through pc_InputNumeric; a True result sets e.Handled and
            ' the key is not typed.
            If Asc(e.KeyChar) = Keys.Enter Then txtPromoMemberLimit.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub txtMaxMultiplier_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxMultiplier.LostFocus
        Try
            Dim dblAmount As Double
            ' Text that is not numeric leaves dblAmount at 0, so the box then shows "0".
            If IsNumeric(txtMaxMultiplier.Text) = True Then dblAmount = CDbl(txtMaxMultiplier.Text)
            ' Formatting with grouping and no decimals turns "12500" into "12,500".
            txtMaxMultiplier.Text = Format(dblAmount, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            Call InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every activation and attaches CheckBox_Click to each check box found directly in
    ''' pnlDays.
    ''' </summary>
    Private Sub frmMas_Promo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            For Each ctl As Object In pnlDays.Controls
                If TypeOf (ctl) Is CheckBox Then
                    AddHandler DirectCast(ctl, CheckBox).Click, AddressOf CheckBox_Click
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds, once per form instance, the single table of each working dataset and its columns;
    ''' Selected is an Integer column, so a selection is held as a number rather than a Boolean.
    ''' </summary>
    Private Sub frmMas_Promo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' pnlSave is placed at the same height as pnlBtn.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""

            dsDataPromoBranch.Tables.Add(0)
            With dsDataPromoBranch.Tables(0)
                .Columns.Add("Selected", GetType(Integer))
                .Columns.Add("BranchID", GetType(String))
                .Columns.Add("BranchName", GetType(String))
            End With
            dsDataPromoGroupM.Tables.Add(0)
            With dsDataPromoGroupM.Tables(0)
                .Columns.Add("Selected", GetType(Integer))
                .Columns.Add("GroupMemberID", GetType(String))
                .Columns.Add("GroupMemberName", GetType(String))
            End With
            dsDataPromoCouponGrp.Tables.Add(0)
            With dsDataPromoCouponGrp.Tables(0)
                .Columns.Add("Selected", GetType(Integer))
                .Columns.Add("CouponGroupID", GetType(String))
                .Columns.Add("CouponGroupName", GetType(String))
            End With
            dsDataMultiLevelPrice.Tables.Add(0)
            With dsDataMultiLevelPrice.Tables(0)
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("Qty", GetType(Double))
                .Columns.Add("Price", GetType(Double))
            End With
            Call InsertBlank()
            Call InsertCbo()
            Call SetObjectMode(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Column 0 of dg1 holds a 1-based row number: the row at index 4 shows 5. The cell is
            ' written only when its text differs, so rows already numbered are left alone on later
            ' repaints.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' While only the discount tab may be used, a tab page that is disabled cannot be switched to.
    ''' </summary>
    Private Sub TabCData_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabCData.Selecting
        Try
            If m_blnOnlySelectTabDisc = True Then
                If e.TabPage.Enabled = False Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Each edit panel is kept at the location of its input panel, so swapping their visibility
    ''' shows the edit fields in the same spot.
    ''' </summary>
    Private Sub frmMas_Promo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        pnl1_Edit.Location = pnl1_Input.Location
        pnl4_Edit.Location = pnl4_Input.Location
        pnlDA_Edit.Location = pnlDA_Input.Location
    End Sub

    ''' <summary>
    ''' Copies chkAll's state to every check box directly in pnlDays.
    ''' </summary>
    Private Sub chkAll_Click(sender As Object, e As EventArgs) Handles chkAll.Click
        Try
            For Each ctl As Object In pnlDays.Controls
                If TypeOf (ctl) Is CheckBox Then
                    DirectCast(ctl, CheckBox).Checked = chkAll.Checked
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking any single day also unchecks chkAll; sender is read late-bound as a check box.
    ''' </summary>
    Private Sub CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If sender.Checked = False Then
                chkAll.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    Private Sub btn1_AddItem_Click(sender As Object, e As EventArgs) Handles btn1_AddItem.Click
        Dim strTitle As String = "Add Item Discount"
        Try
            ' Checks run in order: item, then quantity, then discount. Zero is rejected as well as
            ' negatives, and text CDbl cannot convert throws, and the exception is shown by the
            ' Catch.
            If Trim(txt1_IDItem.Text) = "" Or Trim(txt1_NameItem.Text) = "" Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, strTitle)
                txt1_IDItem.Focus()
                Exit Sub
            ElseIf CDbl(txt1_Qty.Text) <= 0 Then
                MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, strTitle)
                txt1_Qty.Focus()
                Exit Sub
            ElseIf CDbl(txt1_Disc.Text) <= 0 Then
                MsgBox("Disc Rate must not be lower than 0", MsgBoxStyle.Information, strTitle)
                txt1_Disc.Focus()
                Exit Sub
            End If

            Dim intX As Integer, blnFound As Boolean
            Dim k As Integer

            If dg3.RowCount > 0 Then
                ' An item is a duplicate when its trimmed ID matches column 1 of any existing dg3
                ' row.
                For k = 0 To dg3.RowCount - 1
                    If Trim(dg3.Item(1, k).Value) = Trim(txt1_IDItem.Text) Then
                        blnFound = True
                        Exit For
                    End If
                Next
            End If

            If blnFound = False Then
                ' The new row's index equals the row count read before Rows.Add, so with 3 rows
                ' the new row is at index 3.
                intX = dg3.RowCount
                dg3.Rows.Add()

                dg3.Item(1, intX).Value = Trim(txt1_IDItem.Text)
                dg3.Item(2, intX).Value = Trim(txt1_NameItem.Text)
                dg3.Item(3, intX).Value = Trim(lbl1_UOM.Text)
                ' Quantity is stored with grouping and no decimals (1500 becomes "1,500"), and the
                ' discount with up to two decimals (12.5 stays "12.5", 10 becomes "10").
                dg3.Item(4, intX).Value = Format(CDbl(txt1_Qty.Text), "#,##0")
                dg3.Item(5, intX).Value = Format(CDbl(txt1_Disc.Text), "0.##")

                ' InsertBlankTabDisc is called only after a row was added.
                InsertBlankTabDisc()
            Else
                MsgBox("Item : " & Trim(txt1_IDItem.Text) & "-" & Trim(txt1_NameItem.Text) & " duplicate input", MsgBoxStyle.Information, "Duplicate Inputed")
                Exit Sub
            End If

            txt1_IDItem.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current dg3 row after confirmation; a row with an empty item ID is ignored.
    ''' </summary>
    Private Sub btn1_DelItem_Click(sender As Object, e As EventArgs) Handles btn1_DelItem.Click
        Try
            If dg3.RowCount <= 0 Then Exit Sub

            Dim strItem As String = Trim(dg3.Item(1, dg3.CurrentRow.Index).Value)
            Dim strItemName As String = Trim(dg3.Item(2, dg3.CurrentRow.Index).Value)

            If Trim(strItem) = "" Then Exit Sub

            If MsgBox("Are You Sure To Delete Item : " & Trim(strItem) & " - " & strItemName, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Item ") = MsgBoxResult.Yes Then
                dg3.Rows.RemoveAt(dg3.CurrentRow.Index)
                txt1_IDItem.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the edit panel for the current dg3 row, but only while txtSearch is disabled.
    ''' </summary>
    Private Sub dg3_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg3.CellDoubleClick
        Dim objClass As New clsMaster
        Dim objDataset As DataSet
        Try
            If dg3.RowCount <= 0 Then Exit Sub
            If Trim(dg3.Item(1, dg3.CurrentRow.Index).Value) = "" Then Exit Sub
            If txtSearch.Enabled = True Then Exit Sub

            ' While an item is being edited, pnlSave, the item input panel, pnlDays and the text
            ' boxes, labels and date pickers in pnlData2 are disabled.
            pnlSave.Enabled = False

            pnl1_Input.Enabled = False
            pnl1_Input.Visible = False

            ' This flag makes TabCData_Selecting refuse disabled tab pages.
            m_blnOnlySelectTabDisc = True

            For Each ctl As Control In pnlData2.Controls
                If TypeOf ctl Is TextBox Or TypeOf ctl Is Label Or TypeOf ctl Is DateTimePicker Then
                    ctl.Enabled = False
                End If
            Next

            pnlDays.Enabled = False

            pnl1_Edit.Enabled = True
            pnl1_Edit.Visible = True

            txt1_IDItemEdit.Text = Trim(dg3.Item(1, dg3.CurrentRow.Index).Value)
            txt1_NameItemEdit.Text = Trim(dg3.Item(2, dg3.CurrentRow.Index).Value)
            ' The stored quantity text is converted back to a number and reformatted, so "1,500"
            ' is shown again as "1,500". Text that cannot be converted throws and is reported by
            ' the Catch.
            txt1_QtyEdit.Text = Format(CDbl(dg3.Item(4, dg3.CurrentRow.Index).Value), "#,##0")
            lbl1_UOMEdit.Text = Trim(dg3.Item(3, dg3.CurrentRow.Index).Value)
            txt1_DiscEdit.Text = Format(CDbl(dg3.Item(5, dg3.CurrentRow.Index).Value), "0.##")

            ' Esc now triggers btn1_CancelEditItem while the edit panel is open.
            CancelButton = btn1_CancelEditItem

            txt1_QtyEdit.Focus()
            objClass = Nothing
            objDataset = Nothing
        Catch ex As Exception
            objClass = Nothing
            objDataset = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub
End Class
