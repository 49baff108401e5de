Partial Public Class frmTrn_ReconcileDetail
    Inherits System.Windows.Forms.Form

#Region "Save"
    ''' <summary>
    ''' Builds the header row and one detail row per line in dsItemGrid, lets ProcessPosted fill the
    ''' posting templates, then passes all four data sets to INSERT_RECONCILE or UPDATE_RECONCILE
    ''' according to m_FormMode. The result is True only when that call reports success. In a mode
    ''' other than Add or Edit no call is made and the result stays False. Any exception shows its
    ''' message and returns False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim dsTemplate As DataSet
        Dim dsTemplateDetail As DataSet
        Dim strReconcileNo As String
        Dim dtNow As DateTime
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The server time is read once, so the number prefix, entry, update and posted stamps
            ' and the final UPDATE_RECONCILE_DATETIME all carry the same value.
            dtNow = pc_GetServerDateTime()
            dsTemplate = pc_GetDSTemplate("T_Reconcile")
            dsTemplateDetail = pc_GetDSTemplate("T_ReconcileDetail")

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' Branch, "-RC-" and the server year and month, then the running number.
                Dim strPrefix As String = G_strBranchID & "-RC-" & Format(dtNow, "yyMM")
                ' The prefix goes to pc_GetTableAutoNo as well as in front of its result, so the
                ' running number, requested with width 5, is looked up against that prefix.
                strReconcileNo = strPrefix & pc_GetTableAutoNo("T_Reconcile", "ReconcileNo", 5, strPrefix)
            Else
                ' Edit reuses the number the form was opened with, so the update targets the same
                ' record.
                strReconcileNo = m_strReconcileNo
            End If

            With dsTemplate.Tables(0)
                ' Only row 0 is written, which relies on the header template coming back empty.
                .Rows.Add()
                .Rows(0)("ReconcileNo") = strReconcileNo
                .Rows(0)("ReconcileDate") = dtpReconcileDate.Value.Date
                .Rows(0)("BranchID") = G_strBranchID
                .Rows(0)("BranchName") = G_strBranchNm
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                ' The header total is read back from the label InsertTotal last wrote. Text CDbl
                ' cannot convert raises an exception and lands in the Catch.
                .Rows(0)("Total") = CDbl(lblCapSubTotal.Text)
                .Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = dtNow
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = dtNow
                ' Unchecked, the posted user and date are left as the template's new row holds
                ' them.
                If chkPosted.Checked Then
                    .Rows(0)("PostedUser") = G_strUserID
                    .Rows(0)("PostedDate") = dtNow
                End If
                Dim mst As New clsMaster
                ' The storage location is looked up by the name shown in the combo box. With no
                ' match, SlocID is not set.
                Dim dsSloc As DataSet = mst.GET_SLOC("", cboSloc.Text)
                If dsSloc.Tables(0).Rows.Count > 0 Then .Rows(0)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
            End With

            ' The lines come from dsItemGrid, which holds every line even when the grid is
            ' filtered by the item search.
            With dsTemplateDetail.Tables(0)
                ' Index i addresses both tables, which holds only while the detail template starts
                ' empty.
                For i As Integer = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                    .Rows.Add()
                    .Rows(i)("ReconcileNo") = strReconcileNo
                    .Rows(i)("ItemID") = dsItemGrid.Tables(0).Rows(i)("ItemID")
                    .Rows(i)("ItemName") = dsItemGrid.Tables(0).Rows(i)("ItemName")
                    .Rows(i)("UOM") = dsItemGrid.Tables(0).Rows(i)("UOM")
                    ' Null numbers from the grid source are saved as 0 through pc_FixNull.
                    .Rows(i)("Qty") = pc_FixNull(dsItemGrid.Tables(0).Rows(i)("Qty"), 0)
                    .Rows(i)("COGS") = pc_FixNull(dsItemGrid.Tables(0).Rows(i)("COGS"), 0)
                    ' The grid source's QtyAft and COGSAft columns map to QtyAfter and COGSAfter
                    ' in the table.
                    .Rows(i)("QtyAfter") = pc_FixNull(dsItemGrid.Tables(0).Rows(i)("QtyAft"), 0)
                    .Rows(i)("COGSAfter") = pc_FixNull(dsItemGrid.Tables(0).Rows(i)("COGSAft"), 0)
                    .Rows(i)("QtyDiff") = pc_FixNull(dsItemGrid.Tables(0).Rows(i)("QtyDiff"), 0)
                    .Rows(i)("SubTotal") = pc_FixNull(dsItemGrid.Tables(0).Rows(i)("SubTotal"), 0)
                    .Rows(i)("ExpireDate") = dsItemGrid.Tables(0).Rows(i)("ExpireDate")
                Next
            End With

            Dim dsTemplateTrn As DataSet = pc_GetDSTemplate("R_Transaction")
            Dim dsTemplateMvt As DataSet = pc_GetDSTemplate("R_StockMovement")
            ' When Posted is unchecked, ProcessPosted returns before touching the templates, so
            ' both posting templates are saved as fetched. Its return value is not checked here.
            ProcessPosted(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt)

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objTrans.INSERT_RECONCILE(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt)
                Case FormModeEnum.Enum_Edit
                    SaveData = objTrans.UPDATE_RECONCILE(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt)
            End Select
            ' The date stamp runs only after a successful insert or update, with the same dtNow.
            If SaveData Then objTrans.UPDATE_RECONCILE_DATETIME(strReconcileNo, dtNow)

            objTrans = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objTrans = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' When Posted is checked, fills the transaction and movement templates: each line moves the
    ''' stock by its difference (count minus system quantity) at the cost after the count.
    ''' </summary>
    Private Function ProcessPosted(ByRef dsData As DataSet, ByRef dsData2 As DataSet, ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim objTrans As New clsTransaction
        Dim dtLine As New DataTable
        ' Checked before any column is built, so an unposted save costs nothing here.
        If Not chkPosted.Checked Then Return False
        dtLine.Columns.Add("ItemID", GetType(String))
        dtLine.Columns.Add("ItemName", GetType(String))
        dtLine.Columns.Add("Qty", GetType(Double))
        dtLine.Columns.Add("UOM", GetType(String))
        dtLine.Columns.Add("COGS", GetType(Double))
        For i As Integer = 0 To dsData2.Tables(0).Rows.Count - 1
            With dsData2.Tables(0).Rows(i)
                ' Each line is posted by its difference, including lines whose difference is 0. A
                ' system quantity of 12 counted as 10 gives QtyDiff -2 at the COGSAfter price.
                dtLine.Rows.Add(.Item("ItemID"), .Item("ItemName"), .Item("QtyDiff"), .Item("UOM"), .Item("COGSAfter"))
            End With
        Next
        With dsData.Tables(0).Rows(0)
            ' The header supplies number, date and branch. A null remark becomes an empty string.
            ' The FILL_STOCKPOST result is what this function returns.
            Return objTrans.FILL_STOCKPOST(.Item("ReconcileNo"), .Item("ReconcileDate"), "RECONCILE", .Item("BranchID"), .Item("BranchName"), pc_FixNull(.Item("Remark"), ""), dtLine, 1, dsPost, dsPost2)
        End With
    End Function
#End Region

#Region "Form and Button Events"
    Private Sub frmTrn_ReconcileDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The edit and import panels are opened by the buttons, centred on the form.
            pnlEdit.Visible = False
            pnlImport.Visible = False
            pnlEdit.Location = New Point(CInt((Me.Width - pnlEdit.Width) / 2), CInt((Me.Height - pnlEdit.Height) / 2))
            pnlImport.Location = New Point(CInt((Me.Width - pnlImport.Width) / 2), CInt((Me.Height - pnlImport.Height) / 2))
            ' Called with no event args, to load the detail fields from whichever row is current
            ' when the form opens.
            dg1_CurrentCellChanged(dg1, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmTrn_ReconcileDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close box does nothing while the form shows; Save and Cancel hide it first, then close it.
        e.Cancel = Me.Visible
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' Hidden when all items or fast-moving items are preloaded, or in view mode, so adding
            ' is refused there even if this handler is reached.
            If Not btnAdd.Visible Then Exit Sub
            m_FormModeItem = FormModeEnum.Enum_Add
            ' Locks the main form, grid and Cancel included, while the edit panel is open.
            SetEditMode(True)
            lblModeEdit.Text = "Add Item"
            txtItemID.Text = ""
            txtItemID.Enabled = True
            ' Clears the quantity, cost and expiry fields so no values carry over from an earlier
            ' item.
            InsertBlankDetail()
            pnlEdit.Visible = True
            ' Esc now closes the edit panel. SetEditMode(False) sets it back to btnCancel.
            Me.CancelButton = btnCancelEdit
            txtItemID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            ' The grid double-click and Enter call this directly, so the button state is checked.
            If Not btnEdit.Visible Or Not btnEdit.Enabled Then Exit Sub
            ' Nothing is selected to edit when the ID box is blank.
            If Trim(txtID.Text) = "" Then Exit Sub

            m_FormModeItem = FormModeEnum.Enum_Edit
            SetEditMode(True)
            lblModeEdit.Text = "Edit Item"
            txtItemID.Text = Trim(txtID.Text)
            txtItemID.Enabled = False
            ' The values come from dsItemGrid, not the grid cells. The first row whose trimmed ID
            ' matches wins. With no match, the fields keep their earlier contents.
            For i As Integer = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                With dsItemGrid.Tables(0).Rows(i)
                    If Trim(.Item("ItemID")) = Trim(txtID.Text) Then
                        txtItemName.Text = Trim(.Item("ItemName"))
                        lblUOM.Text = Trim(.Item("UOM"))
                        lblUOMAft.Text = lblUOM.Text
                        lblUOMDiff.Text = lblUOM.Text
                        ' Quantities are shown as whole numbers and costs with thousands
                        ' separators, so fractional values appear rounded in the panel.
                        txtQty.Text = Format(pc_FixNull(.Item("Qty"), 0), "#0")
                        txtCOGS.Text = Format(pc_FixNull(.Item("COGS"), 0), "#,##0")
                        txtQtyAft.Text = Format(pc_FixNull(.Item("QtyAft"), 0), "#0")
                        txtCOGSAft.Text = Format(pc_FixNull(.Item("COGSAft"), 0), "#,##0")
                        txtQtyDiff.Text = Format(pc_FixNull(.Item("QtyDiff"), 0), "#0")
                        txtSubTotal.Text = Format(pc_FixNull(.Item("SubTotal"), 0), "#,##0")
                        ' A null expiry leaves the date picker at its previous value.
                        If Not IsDBNull(.Item("ExpireDate")) Then dtExp.Value = .Item("ExpireDate")
                        Exit For
                    End If
                End With
            Next
            pnlEdit.Visible = True
            Me.CancelButton = btnCancelEdit
            ' Focus goes to the counted quantity, since the item ID is locked in edit.
            txtQtyAft.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            ' An empty grid has no current row to read the confirmation text from.
            If dg1.RowCount <= 0 Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Detail Item") = MsgBoxResult.Yes Then
                ' The line goes from dsItemGrid as well, which is what is saved.
                For i As Integer = dsItemGrid.Tables(0).Rows.Count - 1 To 0 Step -1
                    If Trim(dsItemGrid.Tables(0).Rows(i)("ItemID")) = Trim(txtID.Text) Then
                        dsItemGrid.Tables(0).Rows.RemoveAt(i)
                        Exit For
                    End If
                Next
                ' The grid row is removed separately and is assumed to be the same item as txtID.
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                ' Refreshes the detail fields for the new current row before the total is
                ' recalculated.
                dg1_CurrentCellChanged(dg1, Nothing)
                InsertTotal()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

End Class
