' Saves a purchase return header and its detail lines from the grid, and handles the grid, the
' item edit panel and the supplier and goods-receipt inputs of the detail form. Grid columns 1 to
' 9 hold item ID, name, GR remaining qty, qty, UOM, price, discount rate, discount amount and line
' total; column 0 holds the row number. The edit panel copies the current row into text boxes, and
' btnProcess writes the values back and recomputes through InsertTotalPerItem and InsertTotal.
' Saving runs IsValid and then SaveData, which builds DataSets from template tables, blocks
' already-posted documents and, when posting, checks stock before inserting or updating according
' to m_FormMode.
Partial Public Class frmTrn_PurchReturnDetail
    Inherits System.Windows.Forms.Form

#Region "Procedure"
    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim intCtr As Integer
        Dim dtGRDate As Date
        Dim dsTemplate As DataSet
        Dim dsTemplateDetail As DataSet
        Dim dsDetail As DataSet
        ' Every early Exit Function, and the exception path, leaves the result False, so
        ' btnSave_Click reports "Save Fail" after the specific message.
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            dsTemplate = pc_GetDSTemplate("T_PurchaseReturn")
            dsTemplateDetail = pc_GetDSTemplate("T_PurchaseReturnDetail")

            Dim strPRetNo As String

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' New numbers are built as branch ID, "-PR-", then the server date as two-digit
                ' year and month. For branch "B01" the prefix is "B01-PR-" plus yyMM, and the
                ' result of pc_GetTableAutoNo for that prefix is appended to it.
                Dim strPRetID As String = G_strBranchID & "-PR-" & Format(pc_GetServerDateTime(), "yyMM")
                strPRetNo = strPRetID & pc_GetTableAutoNo("T_PurchaseReturn", "PRetNo", 5, strPRetID)
            Else
                strPRetNo = m_strPRetNo
            End If

            ' Loads any stored header with this number so that a return that is already posted
            ' cannot be overwritten; in Add mode the freshly generated number normally finds no
            ' row.
            Dim dsPRetHd As DataSet = objTrans.GET_PRET1("", "", strPRetNo, "", "", "", "", "", "", "", False)
            With dsPRetHd.Tables(0)
                If .Rows.Count > 0 Then
                    If .Rows(0)("StsPosted") = 1 Then
                        Cursor = Cursors.Default
                        MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                        Exit Function
                    End If
                End If
            End With

            ' When no GR number is entered, dtGRDate keeps Date's default value, and that value is
            ' what gets written to GRDate.
            If Trim(txtGRNo.Text) <> "" Then
                dtGRDate = CDate(txtGRDate.Text)
            End If

            With dsTemplate.Tables(0)
                ' Rows(0) is the row just added only if the template table arrives with no rows;
                ' the same precondition applies to Rows(intCtr) in the detail loop below.
                .Rows.Add()
                .Rows(0)("PRetNo") = strPRetNo
                .Rows(0)("PRetDate") = dtpPRetDate.Value
                .Rows(0)("SupplierID") = Trim(txtSuppID.Text)
                .Rows(0)("SupplierName") = Trim(txtSuppName.Text)
                .Rows(0)("BranchID") = Trim(G_strBranchID)
                .Rows(0)("BranchName") = Trim(G_strBranchNm)
                .Rows(0)("GRNo") = Trim(txtGRNo.Text)
                .Rows(0)("GRDate") = dtGRDate
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                ' The amounts are parsed back from the formatted footer labels and text boxes.
                ' CDbl accepts the "#,##0" grouping, but a blank or non-numeric box throws and
                ' ends in the Catch block.
                .Rows(0)("TotalTransaction") = CDbl(lblCapSubTotal.Text)
                .Rows(0)("DiscRate") = CDbl(txtDiscRate.Text)
                .Rows(0)("DiscAmount") = CDbl(lblCapDiscRateAmount.Text)
                .Rows(0)("DiscAmount1") = CDbl(txtDiscAmount.Text)
                .Rows(0)("TaxRate") = CDbl(txtTaxRate.Text)
                .Rows(0)("TaxAmount") = CDbl(lblCapPPNAmount.Text)
                .Rows(0)("FinalAmount") = CDbl(lblCapTotal.Text)
                .Rows(0)("StsActive") = 1
                .Rows(0)("StsPInv") = 0
                ' Posting is decided by the checkbox alone. PostedUser and PostedDate are stamped
                ' even when the box is unchecked.
                .Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime()
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
                .Rows(0)("PostedUser") = G_strUserID
                .Rows(0)("PostedDate") = pc_GetServerDateTime()
                Dim mst As New clsMaster
                ' The storage location ID is looked up by the combo's display text. If no match is
                ' found, SlocID is left unset.
                Dim dsSloc As DataSet = mst.GET_SLOC("", cboSloc.Text)
                If dsSloc.Tables(0).Rows.Count > 0 Then .Rows(0)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
            End With

            If dg1.RowCount > 0 Then
                With dsTemplateDetail.Tables(0)
                    ' Each grid row becomes one detail row, in grid order, keyed by the same
                    ' return number. Column 3, the GR remaining qty, is only used for validation
                    ' and is not saved.
                    For intCtr = 0 To dg1.RowCount - 1
                        .Rows.Add()
                        .Rows(intCtr)("PRetNo") = strPRetNo
                        .Rows(intCtr)("ItemID") = Trim(dg1.Item(1, intCtr).Value)
                        .Rows(intCtr)("ItemName") = Trim(dg1.Item(2, intCtr).Value)
                        .Rows(intCtr)("UOM") = Trim(dg1.Item(5, intCtr).Value)
                        .Rows(intCtr)("Qty") = CDbl(dg1.Item(4, intCtr).Value)
                        .Rows(intCtr)("Price") = CDbl(dg1.Item(6, intCtr).Value)
                        .Rows(intCtr)("DiscRate") = CDbl(dg1.Item(7, intCtr).Value)
                        .Rows(intCtr)("DiscAmount") = CDbl(dg1.Item(8, intCtr).Value)
                        .Rows(intCtr)("DetailAmount") = CDbl(dg1.Item(9, intCtr).Value)
                    Next
                End With
            End If

            'Check Stock avail
            If dsTemplate.Tables(0).Rows(0)("StsPosted") = 1 Then
                Dim i As Integer
                ' Runs only when posting. For each line, the latest stock movement for branch and
                ' item is fetched, and the save stops if the returned qty exceeds QtyAvailable.
                ' For example, Qty 10 against QtyAvailable 8 aborts the save, and nothing is
                ' written. Items with no movement rows skip the check.
                For i = 0 To dsTemplateDetail.Tables(0).Rows.Count - 1
                    Dim pc As New clsSystem
                    Dim dsMvt As DataSet = pc.GET_LASTSTOCKMOVEMENT(dsTemplate.Tables(0).Rows(0)("BranchID"), dsTemplateDetail.Tables(0).Rows(i)("ItemID"), False)
                    If dsMvt.Tables(0).Rows.Count > 0 Then
                        If dsTemplateDetail.Tables(0).Rows(i)("Qty") > dsMvt.Tables(0).Rows(0)("QtyAvailable") Then
                            MsgBox("Please Check Your Qty " & dsTemplateDetail.Tables(0).Rows(i)("ItemName") & "!!", MsgBoxStyle.Critical, "ERROR")
                            Cursor = Cursors.Default
                            Exit Function
                        End If
                    End If
                Next
            End If

            'Process Posting
            Dim dsTemplateTrn As DataSet = pc_GetDSTemplate("R_Transaction")
            ' Empty templates for R_Transaction and R_StockMovement are handed to ProcessPosted
            ' together with the header and details. Only UPDATE_PRET receives them; INSERT_PRET
            ' gets the header and details only.
            Dim dsTemplateMvt As DataSet = pc_GetDSTemplate("R_StockMovement")
            ProcessPosted(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt)

            'Save
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objTrans.INSERT_PRET(dsTemplate, dsTemplateDetail)
                Case FormModeEnum.Enum_Edit
                    SaveData = objTrans.UPDATE_PRET(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt)
            End Select

            objTrans = Nothing
            dsTemplate = Nothing
            dsDetail = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objTrans = Nothing
            dsTemplate = Nothing
            dsDetail = Nothing
            Cursor = Cursors.Default
        End Try
    End Function
#End Region

#Region "Grid"
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-clicking any cell opens the edit panel for the current row through the same
            ' guards as the Edit button.
            btnEdit_Click(btnEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When the grid has no current row, CurrentRow is Nothing and the next assignment fails
        ' silently, so txtID stays blank. That blank value is what the Edit and Delete buttons
        ' test.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number into column 0. The value is compared as a string
                ' first, so a row that already shows its number is not set again on every repaint.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Function"
    Private Sub frmTrn_PurchReturnDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every close request is cancelled, so the window cannot be closed from its title bar;
        ' Save and Cancel end the form with Dispose instead.
        e.Cancel = True
    End Sub

    Private Sub frmTrn_PurchReturnDetail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Centers each panel on the form with integer coordinates. For example, a form 800
            ' wide and a panel 400 wide give x = 200.
            pnlEdit.Location = New Point(CInt((Me.Width - pnlEdit.Width) / 2), CInt((Me.Height - pnlEdit.Height) / 2))
            pnlAdd.Location = New Point(CInt((Me.Width - pnlAdd.Width) / 2), CInt((Me.Height - pnlAdd.Height) / 2))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Button Click Event"
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            ' Also called from the double-click handler, so the Enabled check keeps a double-click
            ' from bypassing a disabled button.
            If Not btnEdit.Enabled Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            SetEditMode(True)
            pnlEdit.Visible = True
            pnlEdit.BringToFront()
            ' Escape now triggers btnCancelEdit while the panel is open.
            Me.CancelButton = btnCancelEdit
            txtItemID.Text = Trim(txtID.Text)
            txtItemName.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
            ' The values are re-formatted for display: qty, price and amounts as whole numbers
            ' with grouping, and the discount rate with up to two decimals.
            txtQty.Text = Format(CDbl(dg1.Item(4, dg1.CurrentRow.Index).Value), "#,##0")
            lblUOM.Text = Trim(dg1.Item(5, dg1.CurrentRow.Index).Value)
            lblCapPrice.Text = Format(CDbl(dg1.Item(6, dg1.CurrentRow.Index).Value), "#,##0")
            txtDiscRateEdit.Text = Format(CDbl(dg1.Item(7, dg1.CurrentRow.Index).Value), "0.##")
            lblCapDiscEditAmt.Text = Format(CDbl(dg1.Item(8, dg1.CurrentRow.Index).Value), "#,##0")
            lblCapSubTotalEdit.Text = Format(CDbl(dg1.Item(9, dg1.CurrentRow.Index).Value), "#,##0")
            txtQty.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            If dg1.RowCount <= 0 Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Detail Item") = MsgBoxResult.Yes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                ' Refreshes txtID from the row that becomes current after the removal, or clears
                ' it when the grid is now empty; the footer totals are then recomputed.
                dg1_CurrentCellChanged(dg1, Nothing)
                InsertTotal()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim strMessage As String = "Edit Item Purchase Return"
        Try
            Dim blnFound As Boolean
            ' Qty must be positive and must not exceed the GR remaining qty in column 3. For
            ' example, with 5 left, entering 6 is rejected and focus returns to the qty box.
            If CDbl(txtQty.Text) <= 0 Then
                MsgBox("Qty cannot lower than 0", MsgBoxStyle.Information, strMessage)
                txtQty.Focus()
                Exit Sub
            End If

            ' Column 3 is read from the current row, but the update below finds its row by item
            ' ID.
            If CDbl(txtQty.Text) > CDbl(dg1.Item(3, dg1.CurrentRow.Index).Value) Then
                MsgBox("Qty cannot higher than GR left qty" & vbCr & "GR left qty = " & Format(CDbl(dg1.Item(3, dg1.CurrentRow.Index).Value), "#,##0"), MsgBoxStyle.Information, strMessage)
                txtQty.Focus()
                Exit Sub
            End If

            If dg1.RowCount > 0 Then
                Dim intCtr As Integer
                ' This first pass only confirms that the item is still in the grid. The second
                ' pass updates the first row whose item ID matches, so with duplicate IDs only
                ' that first row changes.
                For intCtr = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, intCtr).Value) = Trim(txtItemID.Text) Then
                        blnFound = True
                        Exit For
                    End If
                Next
            End If

            If blnFound = True Then
                Dim intCtr As Integer
                For intCtr = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, intCtr).Value) = Trim(txtItemID.Text) Then
                        dg1.Item(4, intCtr).Value = Format(CDbl(txtQty.Text), "#,##0")
                        dg1.Item(7, intCtr).Value = Format(CDbl(txtDiscRateEdit.Text), "0.##")
                        Dim dblDiscAmt As Double
                        Dim dblSubTotal As Double
                        ' The last two arguments are read back as the recomputed discount amount
                        ' and line total for qty × price at the entered rate. InsertTotal then
                        ' rebuilds the footer from the updated grid.
                        InsertTotalPerItem(CDbl(txtQty.Text), CDbl(dg1.Item(6, intCtr).Value), CDbl(txtDiscRateEdit.Text), dblDiscAmt, dblSubTotal)
                        dg1.Item(8, intCtr).Value = Format(CDbl(dblDiscAmt), "#,##0")
                        dg1.Item(9, intCtr).Value = Format(CDbl(dblSubTotal), "#,##0")
                        InsertTotal()
                        Exit For
                    End If
                Next
                ' Closes the edit panel only after a successful update; when the item is not
                ' found, the panel stays open.
                btnCancelEdit_Click(btnCancelEdit, Nothing)
            Else
                MsgBox("Item : " & Trim(txtItemID.Text) & "-" & Trim(txtItemName.Text) & " not found in grid", MsgBoxStyle.Information, "Item not Found")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelEdit.Click
        Try
            SetEditMode(False)
            pnlEdit.Visible = False
            dg1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' On success the form is disposed before the parent list is refreshed through
            ' frmTrn_PurchReturn's InsertGrid.
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Me.Dispose()
                    frmTrn_PurchReturn.InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' View mode has nothing unsaved, so the form closes without asking.
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
                Exit Sub
            End If
            If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit Transaction") = MsgBoxResult.Yes Then Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Input Control Event"
    Private Sub txtSuppID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuppID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' F1 opens the supplier browser. Focus moves on to the GR number only if a
                ' supplier name was filled. MainForm and then this form are brought to the front
                ' to restore the window order after browsing.
                BrowseSupplier()
                If Trim(txtSuppName.Text) <> "" Then txtGRNo.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuppID.KeyPress
        Try
            ' Enter (character 13) looks up a typed supplier ID, or opens the browser when the box
            ' is blank. Focus advances only when the lookup succeeds.
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtSuppID.Text) <> "" Then
                    If GetSupplierInfo() Then txtGRNo.Focus()
                Else
                    BrowseSupplier()
                    If Trim(txtSuppName.Text) <> "" Then txtGRNo.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSuppID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuppID.LostFocus
        Try
            ' Leaving the box always re-runs the lookup, so a typed ID is resolved even without
            ' pressing Enter.
            GetSupplierInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtGRNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGRNo.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                BrowseGR()
                ' The GR date is used as the sign that a goods receipt was chosen; only then does
                ' focus move to the Add Item button.
                If Trim(txtGRDate.Text) <> "" Then btnAddItem.Focus()
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtGRNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGRNo.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtGRNo.Text) <> "" Then
                    ' Mirrors the supplier Enter logic: look up a typed GR number, or browse when
                    ' the box is blank.
                    If GetGRInfo() Then btnAddItem.Focus()
                Else
                    BrowseGR()
                    If Trim(txtGRDate.Text) <> "" Then btnAddItem.Focus()
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtGRNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGRNo.LostFocus
        Try
            GetGRInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dtpPRetDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpPRetDate.KeyPress
        Try
            ' Enter on the return date moves focus to the supplier ID, continuing the keyboard
            ' entry order.
            If Asc(e.KeyChar) = 13 Then txtSuppID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

End Class
