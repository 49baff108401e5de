''' <summary>
''' A maintenance screen for member groups and the access groups attached to each. In browse mode,
''' dg1 lists the groups matching the search text. Moving the current cell loads that group's fields
''' and its access-group rows into dg3 through dg1_CurrentCellChanged and InsertData. Add and Edit
''' switch the form to edit mode through m_FormMode and SetObjectMode(False), and fill dg3 with
''' checkable access groups. Save runs IsValid and then SaveData, which passes a header dataset and
''' a detail dataset to the insert or update call chosen by m_FormMode. Cancel, or a successful
''' Save, returns to browse mode, and each activation in browse mode reloads the whole screen.
''' </summary>
Public Class frmMas_MemberGroup
    'Variable
    Dim m_FormMode As modPublic.FormModeEnum

    ''' <summary>
    ''' Clears only the detail fields and the audit labels, not the grids, so callers that need an
    ''' empty dg3 clear or refill it themselves.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            chkStsDefault.Checked = False
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' True puts the form in browse mode and False puts it in edit mode. The command panel and the
    ''' save panel swap visibility, and the search box and dg1 are usable only while browsing.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive
            ' In browse mode TextBoxes become read-only rather than disabled, so their text stays
            ' readable.
            For Each ctl As Control In pnlData2.Controls
                If TypeOf ctl Is TextBox Then
                    CType(ctl, TextBox).ReadOnly = pi_blnActive
                End If
            Next
            For Each ctl As Control In pnlData2.Controls
                ' Every other non-label control in pnlData2, such as the default checkbox, is
                ' disabled while browsing. TextBoxes are skipped here, which is why Add and Edit
                ' set txtID.Enabled themselves.
                If Not ((TypeOf ctl Is TextBox) Or (TypeOf ctl Is Label)) Then
                    ctl.Enabled = Not pi_blnActive
                End If
            Next
            ' The check column of dg3 can be seen and ticked only in edit mode. In browse mode dg3
            ' shows just the IDs and names it was filled with.
            dg3_Check.ReadOnly = pi_blnActive
            dg3_Check.Visible = Not pi_blnActive
            ' Escape closes the form while browsing but cancels the current edit otherwise.
            If pi_blnActive Then
                Me.CancelButton = btnExit
            Else
                Me.CancelButton = btnCancel
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Fills dg3 for a new group with the access groups returned when all four filter arguments are
    ''' empty, each one unchecked. Column 0 is the check, column 1 the ID and column 2 the name.
    ''' </summary>
    Private Sub InsertGridAccGrpBlank()
        Dim lds_display As DataSet
        Dim lobj_master As New clsMaster
        Dim i As Integer

        Try

            lds_display = lobj_master.GET_ACCESSGRP("", "", "", "")
            dg3.Rows.Clear()
            Dim ldt_temp As DataTable = lds_display.Tables(0)
            If ldt_temp.Rows.Count > 0 Then
                For i = 0 To ldt_temp.Rows.Count - 1
                    ' The grid was cleared just above, so the row added on pass i sits at index i,
                    ' and the Item(column, i) writes address that row.
                    dg3.Rows.Add()
                    dg3.Item(0, i).Value = False
                    dg3.Item(1, i).Value = Trim(ldt_temp.Rows(i).Item("AccessGroupID"))
                    dg3.Item(2, i).Value = Trim(ldt_temp.Rows(i).Item("AccessGroupName"))
                Next
            End If
            ldt_temp = Nothing
            lobj_master = Nothing
            lds_display = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lobj_master = Nothing
            lds_display = Nothing
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Used in edit mode. For the current txtID, the call returns access groups with an STS column,
    ''' and a row whose STS is 1 is shown ticked while any other value leaves it unticked.
    ''' </summary>
    Private Sub InsertGridAccGrp()
        Dim lds_display As DataSet
        Dim lobj_master As New clsMaster
        Dim i As Integer

        Try

            lds_display = lobj_master.GET_MEMBERGROUPACCANDNEW(Trim(txtID.Text))
            dg3.Rows.Clear()
            Dim ldt_temp As DataTable = lds_display.Tables(0)
            If ldt_temp.Rows.Count > 0 Then
                For i = 0 To ldt_temp.Rows.Count - 1
                    dg3.Rows.Add()
                    dg3.Item(0, i).Value = IIf(ldt_temp.Rows(i).Item("STS") = 1, True, False)
                    dg3.Item(1, i).Value = Trim(ldt_temp.Rows(i).Item("AccessGroupID"))
                    dg3.Item(2, i).Value = Trim(ldt_temp.Rows(i).Item("AccessGroupName"))
                Next
            End If
            ldt_temp = Nothing
            lobj_master = Nothing
            lds_display = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lobj_master = Nothing
            lds_display = Nothing
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dg1 from the groups matching the trimmed search text, which goes in the fourth
    ''' argument. Column 0 is left empty here because dg1_RowPrePaint numbers it. The cursor is
    ''' restored on both the success and the error path.
    ''' </summary>
    Private Sub InsertGrid()
        Dim lds_display As DataSet
        Dim lobj_master As New clsMaster
        Dim i As Integer
        Dim lstr_search As String

        Try
            Me.Cursor = Cursors.WaitCursor
            lstr_search = Trim(txtSearch.Text)
            lds_display = lobj_master.GET_MEMBERGROUP("", "", "", lstr_search, "", "")
            dg1.Rows.Clear()
            Dim ldt_temp As DataTable = lds_display.Tables(0)
            If ldt_temp.Rows.Count > 0 Then
                For i = 0 To ldt_temp.Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(ldt_temp.Rows(i).Item("GroupMemberID"))
                    dg1.Item(2, i).Value = Trim(ldt_temp.Rows(i).Item("GroupMemberName"))
                Next
            End If
            ldt_temp = Nothing
            ' Loads the group under the current row into the detail area once the list is rebuilt.
            ' With an empty list the handler's error resumption leaves txtID blank, so InsertData
            ' just blanks the form.
            dg1_CurrentCellChanged(dg1, Nothing)
            lobj_master = Nothing
            lds_display = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            lobj_master = Nothing
            lds_display = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Shows one group read-only: the header fields come from the first row returned for the ID,
    ''' and dg3 gets the rows from GET_MEMBERGROUPACC with every check set to False.
    ''' </summary>
    Private Sub InsertData()
        Dim lds_display As DataSet
        Dim lobj_master As New clsMaster
        Dim i As Integer
        Dim lstr_id As String
        Dim lstr_search As String

        Try

            ' The ID must be captured before InsertBlank clears txtID, or nothing could be loaded.
            lstr_id = Trim(txtID.Text)
            Call InsertBlank()
            dg3.Rows.Clear()
            ' A blank ID ends here with the fields cleared and dg3 empty.
            If lstr_id = "" Then
                Exit Sub
            End If
            lstr_search = Trim(txtSearch.Text)

            'Data Member Group
            lds_display = lobj_master.GET_MEMBERGROUP(lstr_id, "", "", "", "", "")
            Dim ldt_temp As DataTable = lds_display.Tables(0)
            If ldt_temp.Rows.Count > 0 Then
                txtID.Text = Trim(ldt_temp.Rows(0).Item("GroupMemberID"))
                txtName.Text = Trim(ldt_temp.Rows(0).Item("GroupMemberName"))
                ' Only a StsDefault of 1 ticks the box; any other value leaves it unticked.
                chkStsDefault.Checked = IIf(ldt_temp.Rows(0).Item("StsDefault") = 1, True, False)
                ' An audit label is filled only when its user column, passed through pc_FixNull
                ' with an empty fallback, is not blank. The date is formatted as day, abbreviated
                ' month, four-digit year and 24-hour time.
                If Not (Trim(pc_FixNull(ldt_temp.Rows(0).Item("EntryUser"), "")) = "") Then
                    lblEntry.Text = "Entry By : " & Trim(ldt_temp.Rows(0).Item("EntryUser")) & ", " & Format(ldt_temp.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                End If
                If Not (Trim(pc_FixNull(ldt_temp.Rows(0).Item("UpdateUser"), "")) = "") Then
                    lblUpdate.Text = "Update By : " & Trim(ldt_temp.Rows(0).Item("UpdateUser")) & ", " & Format(ldt_temp.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End If
            ldt_temp = Nothing

            'Data Detail Member Group Acc Group
            lds_display = lobj_master.GET_MEMBERGROUPACC(lstr_id, True)
            ldt_temp = lds_display.Tables(0)
            If ldt_temp.Rows.Count > 0 Then
                For i = 0 To ldt_temp.Rows.Count - 1
                    dg3.Rows.Add()
                    dg3.Item(0, i).Value = False
                    dg3.Item(1, i).Value = Trim(ldt_temp.Rows(i).Item("AccessGroupID"))
                    dg3.Item(2, i).Value = Trim(ldt_temp.Rows(i).Item("AccessGroupName"))
                Next
            End If
            ldt_temp = Nothing
            lobj_master = Nothing
            lds_display = Nothing
        Catch ex As Exception
            lobj_master = Nothing
            lds_display = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message, focuses the field
    ''' and returns False. The checks are: the ID is filled, in Add mode no group with that ID
    ''' exists yet, the name is filled, and a default group is confirmed. Edit mode skips the
    ''' duplicate check because the Edit button disables txtID.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim lds_display As DataSet
        Dim lobj_master As New clsMaster
        Dim lstr_ValidMessage As String = "Save Member Group"

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, lstr_ValidMessage)
                txtID.Focus()
                Return False
            End If
            If m_FormMode = modPublic.FormModeEnum.Enum_Add Then
                lds_display = lobj_master.GET_MEMBERGROUP(Trim(txtID.Text), "", "", "", "", "")
                ' Any row returned for the entered ID counts as a duplicate.
                If lds_display.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, lstr_ValidMessage)
                    lobj_master = Nothing
                    lds_display = Nothing
                    txtID.Focus()
                    Return False
                End If
                lobj_master = Nothing
                lds_display = Nothing
            End If
            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, lstr_ValidMessage)
                txtName.Focus()
                Return False
            End If
            If chkStsDefault.Checked Then
                ' Answering No aborts the save and leaves the form in edit mode with the checkbox
                ' focused.
                If MsgBox("This member group will be save as default group, Are you sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Set Default") = MsgBoxResult.No Then
                    chkStsDefault.Focus()
                    Return False
                End If
            End If
        Catch ex As Exception
            lobj_master = Nothing
            lds_display = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        Finally

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds one header row from the fields, plus one detail row for each ticked dg3 row, on
    ''' datasets shaped by pc_GetDSTemplate. It hands both to the insert or update call for the
    ''' current mode and returns that call's result. If the mode is neither Add nor Edit, no call is
    ''' made and the function result keeps its default of False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim lds_Header As DataSet
        Dim lds_Detail As DataSet
        Dim lobj_master As New clsMaster
        Dim i As Integer
        Dim l As Integer

        Try
            Me.Cursor = Cursors.WaitCursor

            lds_Header = pc_GetDSTemplate("M_GroupMember")
            lds_Detail = pc_GetDSTemplate("M_AksesGroupMember")

            With lds_Header.Tables(0)
                .Rows.Add()
                .Rows(0)("GroupMemberID") = Trim(txtID.Text)
                .Rows(0)("GroupMemberName") = Trim(txtName.Text)
                .Rows(0)("StsDefault") = IIf(chkStsDefault.Checked, 1, 0)
                ' The entry and update columns both get the current user and one server time
                ' reading each, whatever the mode.
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime()
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
            End With

            If dg3.RowCount > 0 Then
                With lds_Detail.Tables(0)
                    ' l counts only ticked rows, so detail rows stay contiguous. For example, with
                    ' ticks on grid rows 1 and 3 of four, grid row 1 becomes detail row 0 and grid
                    ' row 3 becomes detail row 1.
                    l = 0
                    For i = 0 To dg3.RowCount - 1
                        If dg3.Item(0, i).Value = True Then
                            .Rows.Add(l)
                            .Rows(l)("GroupMemberID") = Trim(txtID.Text)
                            .Rows(l)("AccessGroupID") = Trim(dg3.Item(1, i).Value)
                            .Rows(l)("UpdateUser") = G_strUserID
                            .Rows(l)("UpdateDate") = pc_GetServerDateTime()
                            l = l + 1
                        End If
                    Next
                End With
            End If

            Select Case m_FormMode
                Case modPublic.FormModeEnum.Enum_Add
                    SaveData = lobj_master.INSERT_MEMBERGROUP(lds_Header, lds_Detail)
                Case modPublic.FormModeEnum.Enum_Edit
                    SaveData = lobj_master.UPDATE_MEMBERGROUP(lds_Header, lds_Detail)
            End Select
            lobj_master = Nothing
            lds_Header = Nothing

            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            lobj_master = Nothing
            lds_Header = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Reloads whenever the mode is Enum_None, so each return to the form in browse mode refreshes
    ''' the list and the details. While adding or editing, unsaved input survives switching windows.
    ''' </summary>
    Private Sub frmMas_MemberGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = modPublic.FormModeEnum.Enum_None Then
                frmMas_MemberGroup_Load(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_MemberGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The save panel is placed where the command panel sits, because SetObjectMode shows
            ' only one of the two at a time.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            Call InsertBlank()

            ' Set Active / Non Active
            SetObjectMode(True)

            ' Display Data to the Grid
            InsertGrid()

            'Control key down request
            For Each ctl As Control In pnlData2.Controls
                ' Load also runs from Activated, so the handler is removed before being added.
                ' This keeps one subscription per control instead of piling up duplicates.
                If Not TypeOf ctl Is Panel And Not TypeOf ctl Is Label And Not TypeOf ctl Is DataGridView Then
                    RemoveHandler ctl.KeyDown, AddressOf Control_KeyDown
                    AddHandler ctl.KeyDown, AddressOf Control_KeyDown
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            'Cek User Authorized yang aktif saat ini dengan nama Form ini dan proses insert data
            If Not pc_IsUserValid(G_strUserID, Me.Name, modPublic.ProcessEnum.Enum_Insert, True) Then Exit Sub
            ' After the permission check, the form enters Add mode with blank fields and an
            ' unticked access-group list, and txtID is enabled for a new ID.
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = modPublic.FormModeEnum.Enum_Add
            InsertBlank()
            Call InsertGridAccGrpBlank()
            ' Set Active / Non Active
            SetObjectMode(False)
            txtID.Enabled = True
            txtID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            'Cek User Authorized yang aktif saat ini dengan nama Form ini dan proses Update
            If Not pc_IsUserValid(G_strUserID, Me.Name, modPublic.ProcessEnum.Enum_Update, True) Then Exit Sub
            ' Edit needs a loaded group, so it does nothing when no ID is shown.
            If Trim(txtID.Text) = "" Then Exit Sub
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = modPublic.FormModeEnum.Enum_Edit
            Call InsertGridAccGrp()
            ' Set Active / Non Active
            SetObjectMode(False)
            ' Save and Next is hidden in edit mode because its handler blanks the form for another
            ' entry. btnCancel_Click shows it again.
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False
            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Dim lobj_master As clsMaster

            'Cek User Authorized yang aktif saat ini dengan nama Form ini dan proses Delete
            If Not pc_IsUserValid(G_strUserID, Me.Name, modPublic.ProcessEnum.Enum_Delete, True) Then Exit Sub

            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            ' The confirmation text takes the group name from column 2 of dg1's current row, which
            ' is the row that supplied txtID.
            If MsgBox("Are you sure to Delete This Member Group : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Member Group") = MsgBoxResult.Yes Then
                lobj_master = New clsMaster
                ' A False result is reported as the group being in use elsewhere. On success,
                ' reloading the grid also reloads the details for the new current row.
                If lobj_master.DELETE_MEMBERGROUP(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Member Group can not Delete" & vbCr & "Member Group had been used in other function", MsgBoxStyle.Information)
                End If
                lobj_master = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closes the form without any prompt, so unsaved input is discarded.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps the form in its current mode after a successful save so another group can be entered
    ''' at once.
    ''' </summary>
    Private Sub btnSaveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' Order matters here. InsertGrid reloads a listed group into the fields
                    ' through dg1_CurrentCellChanged, so InsertBlank and the unticked dg3 must
                    ' come after it to leave the form empty.
                    InsertGrid()
                    InsertBlank()
                    InsertGridAccGrpBlank()
                    txtID.Focus()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' Returns to browse mode and resets m_FormMode before the list is reloaded to
                    ' show the saved group.
                    btnCancel_Click(btnCancel, Nothing)
                    Call InsertGrid()
                    InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Discards the edit by reloading the current dg1 row into the fields and dg3. It also re-shows
    ''' Save and Next and enables txtID, undoing what Edit changed.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True
            txtID.Enabled = True
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = modPublic.FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click edits the current row through the same path as the Edit button,
            ' including its permission check.
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Any error, such as dg1 having no current row, is skipped silently. txtID is cleared
        ' first, so a failed read leaves it blank and InsertData then blanks the form.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    Private Sub dg1_RowPrePaint(sender As System.Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If Not e.RowIndex < 0 Then
                ' Column 0 shows a 1-based row number, so row index 4 shows 5. The cell is written
                ' only when its text differs, so rows already numbered are left alone on later
                ' repaints.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            Call InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' The Enter key's code, 13, equals the carriage-return character that KeyPress
            ' delivers, so Enter in the search box runs the search.
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter moves focus forward to the next tab-stop control, looking into nested containers
        ' and wrapping around at the end.
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
    End Sub

End Class
