' Maintains zone master records: a zone list grid (dg1) for browsing, a branch grid and an item
' grid whose ticked rows are saved with the zone, and the add, edit, delete, save and cancel
' buttons. The form moves between browse mode (m_FormMode = 0) and add or edit mode. btnAdd_Click
' and btnEdit_Click rebuild dsBranchGrid and dsItemGrid with the columns that SaveData later
' reads. btnSave_Click runs IsValid and then SaveData, which builds header, branch and item-zone
' datasets from templates and hands them to clsMaster. While m_FormMode is 0, each activation of
' the form reloads it through frmMas_Zone_Load.
Partial Public Class frmMas_Zone
    Inherits System.Windows.Forms.Form

#Region "Function"
    ''' <summary>
    ''' Checks run in a fixed order (ID, duplicate ID, name) and stop at the first failure, putting
    ''' focus on the control to fix. Any exception also returns False after showing its message.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim objMaster As New clsMaster
        Dim strCaption As String = "Save Master User"
        Dim ds As DataSet

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, strCaption)
                txtID.Focus()
                Return False
            End If
            ' The duplicate check runs only when adding, because btnEdit_Click disables txtID so
            ' an edit cannot change the key. GET_ZONE is given the trimmed ID with three empty
            ' arguments, and any returned row counts as a duplicate.
            If m_FormMode = FormModeEnum.Enum_Add Then
                ds = objMaster.GET_ZONE(Trim(txtID.Text), "", "", "")
                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, strCaption)
                    objMaster = Nothing
                    ds = Nothing
                    txtID.Focus()
                    Return False
                End If
                objMaster = Nothing
                ds = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, strCaption)
                txtName.Focus()
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objMaster = Nothing
            ds = Nothing
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns the result of INSERT_ZONE or UPDATE_ZONE. If m_FormMode is neither add nor edit, no
    ''' case matches and the function's default False is returned. Exceptions show a message, reset
    ''' the cursor and return False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objMaster As New clsMaster
        Dim dsUser As DataSet
        Dim dsBranch As DataSet
        Dim dsItemZone As DataSet
        Dim dtUser As DataTable
        Dim dtBranch As DataTable
        Dim dtItemZone As DataTable
        Dim ix, iCount, jCount As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            ' A tick still in edit in the item or branch grid (Mono raises no dirty-state change for a
            ' check box click, and Alt+S leaves the grid focused) is committed, so CellValueChanged
            ' copies it into dsItemGrid / dsBranchGrid before they are read.
            dg2.EndEdit() : dg3.EndEdit()

            ' Each dataset comes from a template keyed by table name, so the column names assigned
            ' below must exist in those templates.
            dsUser = pc_GetDSTemplate("M_Zone")
            dsBranch = pc_GetDSTemplate("M_Branch")
            dsItemZone = pc_GetDSTemplate("I_ItemZone")

            dtUser = dsUser.Tables(0)
            ' The header table always holds exactly one row, row 0, for the zone being saved.
            dtUser.Rows.Add()
            dtUser.Rows(0)("ZoneID") = Trim(txtID.Text)
            dtUser.Rows(0)("ZoneName") = Trim(txtName.Text)
            dtUser.Rows(0)("EntryUser") = G_strUserID
            dtUser.Rows(0)("EntryDate") = pc_GetServerDateTime()
            dtUser.Rows(0)("UpdateUser") = G_strUserID
            dtUser.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            ' Active is stored as 1 or 0. When adding, chkPosted is disabled, so its current state
            ' is saved unchanged.
            If chkPosted.Checked Then
                dtUser.Rows(0)("Active") = 1
            Else
                dtUser.Rows(0)("Active") = 0
            End If
            dtUser = Nothing

            ' If the branch grid has no rows, dsBranch stays an empty template and is still passed
            ' to the insert or update call.
            If dsBranchGrid.Tables(0).Rows.Count > 0 Then
                dtBranch = dsBranch.Tables(0)
                iCount = 0
                For ix = 0 To dsBranchGrid.Tables(0).Rows.Count - 1
                    If dsBranchGrid.Tables(0).Rows(ix)("Check") = True Then
                        ' A row is added only for ticked entries, so iCount always equals the
                        ' number of rows already added and Rows(iCount) is the row just created.
                        ' Example: if grid rows 0 and 2 are ticked, they become dtBranch rows 0
                        ' and 1.
                        dtBranch.Rows.Add({iCount})

                        dtBranch.Rows(iCount)("BranchId") = Trim(dsBranchGrid.Tables(0).Rows(ix)("BranchID"))
                        dtBranch.Rows(iCount)("ZoneID") = Trim(txtID.Text)
                        dtBranch.Rows(iCount)("EntryUser") = G_strUserID
                        dtBranch.Rows(iCount)("EntryDate") = pc_GetServerDateTime()
                        dtBranch.Rows(iCount)("UpdateUser") = G_strUserID
                        dtBranch.Rows(iCount)("UpdateDate") = pc_GetServerDateTime()

                        iCount += 1
                    End If
                Next
                dtBranch = Nothing
            End If

            If dsItemGrid.Tables(0).Rows.Count > 0 Then
                dtItemZone = dsItemZone.Tables(0)
                jCount = 0
                For ix = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                    ' Works like the branch loop, with jCount as the row index. The grid's
                    ' SellingPrice is converted with CDbl, and StsSO and StsPO are set to 1 for
                    ' every saved item.
                    If dsItemGrid.Tables(0).Rows(ix)("Check") = True Then
                        dtItemZone.Rows.Add({jCount})

                        dtItemZone.Rows(jCount)("ItemId") = Trim(dsItemGrid.Tables(0).Rows(ix)("ItemID"))
                        dtItemZone.Rows(jCount)("ZoneID") = Trim(txtID.Text)
                        dtItemZone.Rows(jCount)("SellingPrice") = CDbl(dsItemGrid.Tables(0).Rows(ix)("SellingPrice"))
                        dtItemZone.Rows(jCount)("StsSO") = 1
                        dtItemZone.Rows(jCount)("StsPO") = 1
                        dtItemZone.Rows(jCount)("EntryUser") = G_strUserID
                        dtItemZone.Rows(jCount)("EntryDate") = pc_GetServerDateTime()
                        dtItemZone.Rows(jCount)("UpdateUser") = G_strUserID
                        dtItemZone.Rows(jCount)("UpdateDate") = pc_GetServerDateTime()

                        jCount += 1
                    End If
                Next
                dtItemZone = Nothing
            End If

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objMaster.INSERT_ZONE(dsUser, dsBranch, dsItemZone)
                Case FormModeEnum.Enum_Edit
                    SaveData = objMaster.UPDATE_ZONE(dsUser, dsBranch, dsItemZone)
            End Select

            ' MappingZone runs for the zone ID after both insert and update, whatever they
            ' returned. Any exception from it is caught here and ignored, so it never changes
            ' SaveData's result.
            Try
                da_ExecSQL2("exec MappingZone " & pc_StrToSQL(Trim(txtID.Text)))
            Catch ex As Exception
            End Try

            objMaster = Nothing
            dsUser = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objMaster = Nothing
            dsUser = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only row 0 of pi_dsData is used. The method finds the item grid row with the same trimmed
    ''' ItemID, overwrites its UOM and SellingPrice, then refreshes the item grid using the current
    ''' item search text and returns True. If no row matches, it reports the item and returns False.
    ''' An empty table, or an exception, also returns False.
    ''' </summary>
    Public Function Grid_Edit(ByVal pi_dsData As DataSet) As Boolean
        Dim dtData As DataTable
        Dim ix As Integer
        Dim bVal As Boolean
        Try
            dtData = pi_dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                bVal = False
                For ix = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                    If Trim(dsItemGrid.Tables(0).Rows(ix)("ItemID")) = Trim(dtData.Rows(0)("ItemID")) Then
                        dsItemGrid.Tables(0).Rows(ix)("UOM") = Trim(dtData.Rows(0)("SendUOM"))
                        ' SellPrice is formatted with thousands separators and no decimals, so
                        ' 1500 becomes "1,500" before it is stored in the column.
                        dsItemGrid.Tables(0).Rows(ix)("SellingPrice") = Format(dtData.Rows(0)("SellPrice"), "#,##0")
                        bVal = True
                        InsertItemGrid(dsItemGrid, Trim(txtSearchItem.Text), "")
                        Return True
                    End If
                Next
                If bVal = False Then
                    MsgBox("Item : " & Trim(dtData.Rows(0)("ItemID")) & " - " & Trim(dtData.Rows(0)("ItemName")) & " not found", MsgBoxStyle.Information, "Update data not found")
                    Return False
                End If
            End If
            dtData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
        End Try
        Return False
    End Function
#End Region

#Region "Event Button"
    ''' <summary>
    ''' Blocked unless pc_IsUserValid grants insert rights. Both grid datasets are rebuilt with the
    ''' column names that SaveData and Grid_Edit read by name (Check, BranchID, ItemID,
    ''' SellingPrice), and the grids are then filled with blank rows.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            InsertBlank()

            dsBranchGrid = Nothing
            dsBranchGrid = New DataSet
            dsBranchGrid.Tables.Add(0)
            With dsBranchGrid.Tables(0)
                .Columns.Add("Check", GetType(Boolean))
                .Columns.Add("BranchID", GetType(String))
                .Columns.Add("BranchName", GetType(String))
            End With

            dsItemGrid = Nothing
            dsItemGrid = New DataSet
            dsItemGrid.Tables.Add(0)
            With dsItemGrid.Tables(0)
                .Columns.Add("Check", GetType(Boolean))
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("ItemName", GetType(String))
                .Columns.Add("UOM", GetType(String))
                .Columns.Add("SellingPrice", GetType(Double))
            End With

            chkPosted.Enabled = False
            InsertGridItemAndBranchBlank()
            SetObjectMode(False)

            txtID.Enabled = True
            txtID.Focus()
            lblMode.Text = "FORM MODE ADD NEW DATA"
            ' A non-zero mode stops frmMas_Zone_Activated from reloading the form, so pending
            ' input survives when focus returns, for example after the item detail dialog closes.
            m_FormMode = FormModeEnum.Enum_Add

            '--- use in grid ----
            m_blnEditCheck = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Needs a selected zone ID and update rights. Same grid schemas as btnAdd_Click, but
    ''' InsertGridItemAndBranch fills the grids instead of the blank version. txtID is locked
    ''' because it identifies the record being updated.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Trim(txtID.Text) = "" Then Exit Sub

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub

            dsBranchGrid = Nothing
            dsBranchGrid = New DataSet
            dsBranchGrid.Tables.Add(0)
            With dsBranchGrid.Tables(0)
                .Columns.Add("Check", GetType(Boolean))
                .Columns.Add("BranchID", GetType(String))
                .Columns.Add("BranchName", GetType(String))
            End With

            dsItemGrid = Nothing
            dsItemGrid = New DataSet
            dsItemGrid.Tables.Add(0)
            With dsItemGrid.Tables(0)
                .Columns.Add("Check", GetType(Boolean))
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("ItemName", GetType(String))
                .Columns.Add("UOM", GetType(String))
                .Columns.Add("SellingPrice", GetType(Double))
            End With

            chkPosted.Enabled = True
            InsertGridItemAndBranch()
            SetObjectMode(False)
            txtID.Enabled = False
            txtName.Focus()
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit

            '--- use in grid ----
            m_blnEditCheck = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objMaster As clsMaster

        If Trim(txtID.Text) = "" Then Exit Sub

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            ' The confirmation text takes the zone name from column 2 of dg1's current row. After
            ' a successful delete, InsertGrid reloads the list. A False result from DELETE_ZONE is
            ' reported as the zone still being used elsewhere.
            If MsgBox("Are you sure to Delete This Zone : " & Trim(txtID.Text) & " - " & Trim(dg1(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Zone") = vbYes Then
                objMaster = New clsMaster
                If objMaster.DELETE_ZONE(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Zone can not Delete" & Chr(13) & "Zone had been used in other function", MsgBoxStyle.Information)
                End If
                objMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Saving is attempted only after IsValid passes. On success, btnCancel_Click returns the form
    ''' to browse mode and reloads the list.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            '//----- Validasi Save -----//
            If IsValid() = True Then
                If SaveData() = True Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    btnCancel_Click(btnCancel, Nothing)
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Restores browse mode. Calling dg1_CurrentCellChanged reloads txtID and the detail fields
    ''' from the current list row, and setting m_FormMode to 0 lets activation reload the form
    ''' again.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            txtID.Enabled = True
            InsertGrid()
            dg1_CurrentCellChanged(dg1, Nothing)

            m_FormMode = 0
            m_blnEditCheck = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Event Grid"
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnEdit_Click(btnEdit, Nothing)
    End Sub
    ''' <summary>
    ''' Column 1 of dg1 holds the zone ID (column 0 shows the row number). With no current row the
    ''' read fails, and On Error Resume Next leaves txtID empty while InsertData still runs.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub
    ''' <summary>
    ''' Double-clicking an item row behaves like the modify button, which has its own enabled check.
    ''' </summary>
    Private Sub dg2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellDoubleClick
        btnModify_Click(btnModify, Nothing)
    End Sub
    ''' <summary>
    ''' Copies the item ID from column 1 into txtIDItem. btnModify_Click relies on this and does
    ''' nothing while txtIDItem is empty.
    ''' </summary>
    Private Sub dg2_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg2.CurrentCellChanged
        On Error Resume Next
        txtIDItem.Text = ""
        txtIDItem.Text = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
    End Sub
#End Region

#Region "Event Form"
    ''' <summary>
    ''' Enter (character code 13) moves focus from the ID box to the name box.
    ''' </summary>
    Private Sub txtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtName.Focus()
        End If
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' In browse mode every activation re-runs the load logic, refreshing the zone list. In add or
    ''' edit mode it is skipped so unsaved input is kept.
    ''' </summary>
    Private Sub frmMas_Zone_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = 0 Then
                frmMas_Zone_Load(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub frmMas_Zone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' pnlSave is placed at the same vertical position as pnlBtn.
            pnlSave.Top = pnlBtn.Top

            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()

            '--- use in grid ----
            m_blnEditCheck = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' The enabled check matters because dg2_CellDoubleClick calls this handler directly. Columns
    ''' 0, 1, 3 and 4 of dg2's current row supply the index, item ID, UOM and price, and the detail
    ''' dialog opens only if SetFormZoneDetailItem accepts them.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Dim _index As Integer
        Dim _ItemID As String
        Dim _UOM As String
        Dim _Price As Double

        Try
            If btnModify.Enabled = False Then Exit Sub
            If Trim(txtIDItem.Text) = "" Then Exit Sub

            _index = dg2.Item(0, dg2.CurrentRow.Index).Value
            _ItemID = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            _UOM = Trim(dg2.Item(3, dg2.CurrentRow.Index).Value)
            _Price = CDbl(dg2.Item(4, dg2.CurrentRow.Index).Value)

            With frmMas_ZoneDetailItem
                If .SetFormZoneDetailItem(FormModeEnum.Enum_Edit, _index, _ItemID, _UOM, _Price) = True Then
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Writes a 1-based row number into column 0, and only when the value differs, so rows are not
    ''' rewritten on every repaint. Example: row index 4 shows 5.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Centres pnlCopy and pnlImport in the form. Example: a form 800 wide with a panel 300 wide
    ''' gives x = (800 - 300) / 2 = 250.
    ''' </summary>
    Private Sub frmMas_Zone_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            pnlCopy.Location = New Point((Me.Width - pnlCopy.Width) / 2, (Me.Height - pnlCopy.Height) / 2)
            pnlImport.Location = New Point((Me.Width - pnlImport.Width) / 2, (Me.Height - pnlImport.Height) / 2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Hides and disables the copy panel and re-enables the list, header and data areas.
    ''' </summary>
    Private Sub btnCancelCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelCopy.Click
        Try
            dg1.Enabled = True
            pnlHeader.Enabled = True
            pnlData.Enabled = True

            pnlCopy.Enabled = False
            pnlCopy.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

End Class
