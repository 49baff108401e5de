' Maintains branch groups: a searchable list on the left, the selected group's fields and member
' branches on the right, and add, edit, delete and save actions against clsMaster. Moving the
' current row in dg1 fires dg1_CurrentCellChanged, which reads the ID into txtID and calls
' InsertData to refill the fields and the member grid dg2. Add and Edit switch the form into input
' mode through SetObjectMode(False) and set m_FormMode, which later decides between insert and
' update. The dsDatabranch table keeps branch check states in memory so Edit can rebuild dg2 with
' every branch while keeping the ticks. Save or Cancel return to browse mode and reload the detail
' from the current dg1 row.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGridView

Public Class frmMas_BranchGroup
    ''' <summary>
    ''' Holds Enum_Add or Enum_Edit while input mode is open; IsValid uses it to run the
    ''' duplicate-ID check only for adds, and SaveData uses it to pick INSERT_BRANCHGROUP or
    ''' UPDATE_BRANCHGROUP. btnCancel_Click resets it to the enum's default value.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' In-memory table with Selected (1 or 0), BranchID and BranchName columns, built once in the
    ''' Load handler. InsertBlank empties it, so it only holds state gathered since the last reload
    ''' of the detail.
    ''' </summary>
    Dim dsDatabranch As New DataSet

    ''' <summary>
    ''' Resets every detail field to its empty state: the three rates become "0", because Format(0,
    ''' "0.##") drops the unused decimals. It also clears dsDatabranch, so any check states gathered
    ''' earlier are lost.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            txtServiceCharge.Text = Format(0, "0.##")
            txtPPN.Text = Format(0, "0.##")
            txtPB1.Text = Format(0, "0.##")
            chkQueue.Checked = False
            chkIsmart.Checked = False
            lblEntry.Text = ""
            lblUpdate.Text = ""
            ' Tables(0) must already exist, so this method is only safe after the Load handler has
            ' created the table.
            dsDatabranch.Tables(0).Clear()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' pi_blnActive True means browse mode: the list, search box and action buttons are usable, and
    ''' the detail is read-only. False means input mode: the detail is editable and the save panel
    ''' is shown.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            Dim lo_ctl As Control
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive
            ' Text boxes are switched with ReadOnly rather than Enabled, so their text stays
            ' selectable and readable in browse mode.
            For Each lo_ctl In pnlData2.Controls
                If TypeOf lo_ctl Is TextBox Then
                    CType(lo_ctl, TextBox).ReadOnly = pi_blnActive
                End If
            Next
            ' All other input controls in pnlData2, such as the check boxes, are enabled only in
            ' input mode; labels and grids are left as they are.
            For Each lo_ctl In pnlData2.Controls
                If Not (TypeOf lo_ctl Is TextBox Or TypeOf lo_ctl Is Label Or TypeOf lo_ctl Is DataGridView) Then
                    lo_ctl.Enabled = Not pi_blnActive
                End If
            Next
            ' The dg2 check column can only be ticked, and is only shown, in input mode.
            dg2_Check.ReadOnly = pi_blnActive
            dg2_Check.Visible = Not pi_blnActive
            ' Esc closes the form in browse mode, but only cancels the edit in input mode.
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
    ''' Rebuilds dg1 from GET_BRANCHGROUP, using the trimmed search text as the only filter. Column
    ''' 0 is left empty here because dg1_RowPrePaint fills in the row numbers.
    ''' </summary>
    Private Sub InsertGrid()
        Dim lo_clsMaster As New clsMaster
        Dim lo_ds As DataSet
        Dim lv_strTrim As String
        Dim lv_Id As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            lv_strTrim = Trim(txtSearch.Text)
            lo_ds = lo_clsMaster.GET_BRANCHGROUP("", "", "", lv_strTrim)
            dg1.Rows.Clear()
            With lo_ds.Tables(0)
                If .Rows.Count > 0 Then
                    For lv_Id = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, lv_Id).Value = Trim(.Rows(lv_Id).Item("BranchGroupID"))
                        dg1.Item(2, lv_Id).Value = Trim(.Rows(lv_Id).Item("BranchGroupName"))
                    Next lv_Id
                End If
            End With
            ' Loads the detail of whatever row is now current; if the list came back empty, the ID
            ' stays blank and InsertData only clears the panel.
            dg1_CurrentCellChanged(dg1, Nothing)
            lo_clsMaster = Nothing
            lo_ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            lo_clsMaster = Nothing
            lo_ds = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Fills dg2 with branches from GET_BRANCH1, with every check box cleared; it is used for a new
    ''' group, which has no members yet.
    ''' </summary>
    Private Sub InsertGridBranchBlank()
        Dim lo_clsMaster As New clsMaster
        Dim lo_ds As DataSet
        Dim lv_Id As Integer
        Try
            lo_ds = lo_clsMaster.GET_BRANCH1("", "", "", "", "", "", "", "", False)
            dg2.Rows.Clear()
            With lo_ds.Tables(0)
                If .Rows.Count > 0 Then
                    For lv_Id = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(0, lv_Id).Value = False
                        dg2.Item(1, lv_Id).Value = Trim(.Rows(lv_Id).Item("BranchId"))
                        dg2.Item(2, lv_Id).Value = Trim(.Rows(lv_Id).Item("BranchName"))
                    Next lv_Id
                End If
            End With
            lo_clsMaster = Nothing
            lo_ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_clsMaster = Nothing
            lo_ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Used by Edit: it lists all branches from GET_BRANCHGRPING with False, and sets each tick
    ''' from the STS column. When dsDatabranch already holds a state for that branch, that state
    ''' wins, so ticks the user changed earlier survive the rebuild.
    ''' </summary>
    Private Sub InsertGridBranch()
        Dim lo_clsMaster As New clsMaster
        Dim lo_ds, lo_dsfilter As DataSet
        Dim lv_Id, lv_Id2, lv_NewRow As Integer
        Dim lv_isFound As Boolean
        Try
            ' This result is the one that fills the grid.
            lo_ds = lo_clsMaster.GET_BRANCHGRPING(Trim(txtID.Text), False)
            lo_dsfilter = lo_clsMaster.GET_BRANCHGRPING("", False)
            dg2.Rows.Clear()
            With lo_ds.Tables(0)
                If .Rows.Count > 0 Then
                    For lv_Id = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(0, lv_Id).Value = IIf(.Rows(lv_Id).Item("STS") = 1, True, False)
                        dg2.Item(1, lv_Id).Value = Trim(.Rows(lv_Id).Item("BranchId"))
                        dg2.Item(2, lv_Id).Value = Trim(.Rows(lv_Id).Item("BranchName"))
                        lv_isFound = False
                        ' Linear search by BranchId. For n grid rows and m stored rows the cost is
                        ' n*m, which is fine for the small branch lists this form expects.
                        For lv_Id2 = 0 To dsDatabranch.Tables(0).Rows.Count - 1
                            If dsDatabranch.Tables(0).Rows(lv_Id2).Item("BranchId") = Trim(.Rows(lv_Id).Item("BranchId")) Then
                                dg2.Item(0, lv_Id).Value = IIf(dsDatabranch.Tables(0).Rows(lv_Id2).Item("Selected") = 1, True, False)
                                lv_isFound = True
                                Exit For
                            End If
                        Next lv_Id2
                        ' A branch seen for the first time is added to dsDatabranch with its
                        ' server state. For example, STS = 1 is stored as Selected = 1, so a later
                        ' rebuild keeps it ticked.
                        If Not lv_isFound Then
                            lv_NewRow = dsDatabranch.Tables(0).Rows.Count
                            dsDatabranch.Tables(0).Rows.Add()
                            dsDatabranch.Tables(0).Rows(lv_NewRow).Item("Selected") = IIf(.Rows(lv_Id).Item("STS") = 1, 1, 0)
                            dsDatabranch.Tables(0).Rows(lv_NewRow).Item("BranchId") = Trim(.Rows(lv_Id).Item("BranchId"))
                            dsDatabranch.Tables(0).Rows(lv_NewRow).Item("BranchName") = Trim(.Rows(lv_Id).Item("BranchName"))
                        End If
                    Next lv_Id
                End If
            End With
            lo_clsMaster = Nothing
            lo_ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_clsMaster = Nothing
            lo_ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads the group whose ID is in txtID into the detail panel. The ID is read before
    ''' InsertBlank runs because InsertBlank clears txtID. A blank ID leaves the panel empty.
    ''' </summary>
    Private Sub InsertData()
        Dim lo_clsMaster As New clsMaster
        Dim lo_ds As DataSet
        Dim lv_strID, lv_strTrim As String
        Dim lv_Id As Integer
        Try
            lv_strID = Trim(txtID.Text)
            InsertBlank()
            dg2.Rows.Clear()
            If lv_strID = "" Then
                Exit Sub
            End If
            lv_strTrim = Trim(txtSearch.Text)
            ' The ID is the only filter passed, so at most the first matching row is used.
            lo_ds = lo_clsMaster.GET_BRANCHGROUP(lv_strID, "", "", "")
            With lo_ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtID.Text = Trim(.Rows(0).Item("BranchGroupID"))
                    txtName.Text = Trim(.Rows(0).Item("BranchGroupName"))
                    txtServiceCharge.Text = Format(.Rows(0).Item("ServiceCharge"), "0.##")
                    txtPPN.Text = Format(.Rows(0).Item("PPN"), "0.##")
                    txtPB1.Text = Format(.Rows(0).Item("PB1"), "0.##")
                    ' Flags are stored as 1 or 0; any other value shows as unticked.
                    chkQueue.Checked = IIf(.Rows(0).Item("StsQueue") = 1, True, False)
                    chkIsmart.Checked = IIf(.Rows(0).Item("StsIsmart") = 1, True, False)
                    ' pc_FixNull guards against a null user. Audit labels are only written when a
                    ' user name is present, otherwise they stay blank from InsertBlank.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With
            ' GET_BRANCHGRPING with True returns only the branches that belong to the group, so
            ' every row shown here is ticked.
            lo_ds = lo_clsMaster.GET_BRANCHGRPING(lv_strID, True)
            With lo_ds.Tables(0)
                If .Rows.Count > 0 Then
                    For lv_Id = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(0, lv_Id).Value = True
                        dg2.Item(1, lv_Id).Value = Trim(.Rows(lv_Id).Item("BranchId"))
                        dg2.Item(2, lv_Id).Value = Trim(.Rows(lv_Id).Item("BranchName"))
                    Next lv_Id
                End If
            End With
            lo_clsMaster = Nothing
            lo_ds = Nothing
        Catch ex As Exception
            lo_clsMaster = Nothing
            lo_ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks in order: ID filled, ID not already used (only in add mode), name filled, and each
    ''' rate at least 0. At the first failure it shows a message, focuses the offending box and
    ''' returns False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim lo_clsMaster As New clsMaster
        Dim lo_ds As DataSet
        Dim lv_strTitle As String
        lv_strTitle = "Save Branch Group"
        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, lv_strTitle)
                txtID.Focus()
                Return False
            End If
            If m_FormMode = FormModeEnum.Enum_Add Then
                lo_ds = lo_clsMaster.GET_BRANCHGROUP(Trim(txtID.Text), "", "", "")
                If lo_ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, lv_strTitle)
                    lo_clsMaster = Nothing
                    lo_ds = Nothing
                    txtID.Focus()
                    Return False
                End If
                lo_clsMaster = Nothing
                lo_ds = Nothing
            End If
            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, lv_strTitle)
                txtName.Focus()
                Return False
            End If
            ' CDbl throws on text that is not a number; the Catch then shows the message and
            ' returns False. The LostFocus handlers normally leave a number here, for example
            ' "abc" becomes "0".
            If CDbl(txtServiceCharge.Text) < 0 Then
                MsgBox(lblServiceC.Text & " must not be lower than 0", MsgBoxStyle.Information, lv_strTitle)
                txtServiceCharge.Focus()
                Return False
            End If
            If CDbl(txtPPN.Text) < 0 Then
                MsgBox(lblPPN.Text & " must not be lower than 0", MsgBoxStyle.Information, lv_strTitle)
                txtPPN.Focus()
                Return False
            End If
            If CDbl(txtPB1.Text) < 0 Then
                MsgBox(lblPB1.Text & " must not be lower than 0", MsgBoxStyle.Information, lv_strTitle)
                txtPB1.Focus()
                Return False
            End If
        Catch ex As Exception
            lo_clsMaster = Nothing
            lo_ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds two datasets from the M_BranchGroup and M_BranchGrouping templates: one header row
    ''' from the detail fields, and one grouping row per chosen branch. Both are passed to clsMaster
    ''' in a single insert or update call, and the result of that call is returned.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim lo_clsMaster As New clsMaster
        Dim lo_ds, lo_ds2 As DataSet
        Dim lv_Id, lv_NewRow As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Rates are assigned as text, and the DataRow converts them to the column types;
            ' IsValid has already checked that they parse as numbers.
            lo_ds = pc_GetDSTemplate("M_BranchGroup")
            lo_ds2 = pc_GetDSTemplate("M_BranchGrouping")
            With lo_ds.Tables(0)
                .Rows.Add()
                .Rows(0).Item("BranchGroupID") = Trim(txtID.Text)
                .Rows(0).Item("BranchGroupName") = Trim(txtName.Text)
                .Rows(0).Item("ServiceCharge") = txtServiceCharge.Text
                .Rows(0).Item("PPN") = txtPPN.Text
                .Rows(0).Item("PB1") = txtPB1.Text
                .Rows(0).Item("StsQueue") = IIf(chkQueue.Checked, 1, 0)
                .Rows(0).Item("StsIsmart") = IIf(chkIsmart.Checked, 1, 0)
                ' Entry and update audit fields are both set on every save; each timestamp comes
                ' from the server clock rather than the local one.
                .Rows(0).Item("EntryUser") = G_strUserID
                .Rows(0).Item("EntryDate") = pc_GetServerDateTime()
                .Rows(0).Item("UpdateUser") = G_strUserID
                .Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
            End With
            If dg2.RowCount > 0 Then
                With lo_ds2.Tables(0)
                    ' lv_NewRow counts the grouping rows added so far, so it indexes the row just
                    ' appended. Only rows whose dg2 check box is True are written.
                    lv_NewRow = 0
                    For lv_Id = 0 To dg2.RowCount - 1
                        If dg2.Item(0, lv_Id).Value = True Then
                            .Rows.Add(lv_NewRow)
                            .Rows(lv_NewRow).Item("BranchGroupID") = Trim(txtID.Text)
                            .Rows(lv_NewRow).Item("BranchID") = Trim(dg2.Item(1, lv_Id).Value)
                            .Rows(lv_NewRow).Item("UpdateUser") = G_strUserID
                            .Rows(lv_NewRow).Item("UpdateDate") = pc_GetServerDateTime()
                            lv_NewRow += 1
                        End If
                    Next lv_Id
                    ' In add mode, branches marked Selected = 1 in dsDatabranch are also written
                    ' after the grid's ticked rows, using the same running counter.
                    If m_FormMode = FormModeEnum.Enum_Add Then
                        If dsDatabranch.Tables(0).Rows.Count > 0 Then
                            For lv_Id = 0 To dsDatabranch.Tables(0).Rows.Count - 1
                                If dsDatabranch.Tables(0).Rows(lv_Id).Item("Selected") = 1 Then
                                    .Rows.Add(lv_NewRow)
                                    .Rows(lv_NewRow).Item("BranchGroupID") = Trim(txtID.Text)
                                    .Rows(lv_NewRow).Item("BranchID") = Trim(dsDatabranch.Tables(0).Rows(lv_Id).Item("BranchID"))
                                    .Rows(lv_NewRow).Item("UpdateUser") = G_strUserID
                                    .Rows(lv_NewRow).Item("UpdateDate") = pc_GetServerDateTime()
                                    lv_NewRow += 1
                                End If
                            Next lv_Id
                        End If
                    End If
                End With
            End If
            ' If m_FormMode is neither add nor edit, no call is made and the function returns its
            ' default False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = lo_clsMaster.INSERT_BRANCHGROUP(lo_ds, lo_ds2)
                Case FormModeEnum.Enum_Edit
                    SaveData = lo_clsMaster.UPDATE_BRANCHGROUP(lo_ds, lo_ds2)
            End Select
            lo_clsMaster = Nothing
            lo_ds = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            lo_clsMaster = Nothing
            lo_ds = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns at once, so activating the form reloads nothing.
    ''' </summary>
    Private Sub frmMas_BranchGroup_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_BranchGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Creates the branch state table before InsertBlank runs, because InsertBlank clears
            ' Tables(0).
            dsDatabranch.Tables.Add(0)
            With dsDatabranch.Tables(0)
                .Columns.Add("Selected", GetType(Integer))
                .Columns.Add("BranchID", GetType(String))
                .Columns.Add("BranchName", GetType(String))
            End With
            ' pnlSave sits at the same position as pnlBtn, so SetObjectMode swaps one for the
            ' other in place.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()
            ' Set Handler Enter
            Dim lo_controls As Control
            ' Enter in any input control of pnlData2 moves focus to the next control through
            ' Control_KeyDown. Panels, labels and grids are skipped.
            For Each lo_controls In pnlData2.Controls
                If Not (TypeOf lo_controls Is Panel Or TypeOf lo_controls Is Label Or TypeOf lo_controls Is DataGridView) Then
                    AddHandler lo_controls.KeyDown, AddressOf Control_KeyDown
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#Region "Button"

    ''' <summary>
    ''' pc_IsUserValid is given the form name and the insert right, and stops the action when it
    ''' returns False. The form is cleared and dg2 is filled with unticked branches before input
    ''' mode is turned on.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then
                Exit Sub
            End If
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            InsertGridBranchBlank()
            SetObjectMode(False)
            txtID.Enabled = True
            txtID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. syncUserBranchDataset first copies the current dg2 ticks (the members
    ''' loaded by InsertData) into dsDatabranch. InsertGridBranch then rebuilds dg2 with all
    ''' branches and restores those ticks. The ID cannot change while editing, and save-and-next is
    ''' hidden.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If
            Call syncUserBranchDataset()
            InsertGridBranch()
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False
            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim lo_clsMaster As clsMaster
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If
            ' The confirmation text takes the name from dg1's current row; a False result from
            ' DELETE_BRANCHGROUP is reported as the group being in use elsewhere.
            If MsgBox("Are you sure to Delete This Branch Group : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Branch Group") = MsgBoxResult.Yes Then
                lo_clsMaster = New clsMaster
                If lo_clsMaster.DELETE_BRANCHGROUP(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Branch Group can not Delete" & vbCr & "Branch Group had been used in other function", MsgBoxStyle.Information)
                End If
                lo_clsMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' After a successful save, the form stays in input mode: the list is refreshed, the fields and
    ''' branch grid are reset, and focus returns to the ID for the next entry.
    ''' </summary>
    Private Sub btnSaveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    InsertGrid()
                    InsertBlank()
                    InsertGridBranchBlank()
                    txtID.Focus()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' btnCancel_Click returns the form to browse mode and reloads the detail. InsertGrid then
    ''' rebuilds the list so the saved group appears, and loads the current row's detail once more.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    btnCancel_Click(btnCancel, Nothing)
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
    ''' Leaving input mode discards unsaved edits, because dg1_CurrentCellChanged reloads the detail
    ''' of the current list row. It also re-enables the controls that Edit had hidden or locked.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True
            txtID.Enabled = True
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Grid"

    ''' <summary>
    ''' A double-click opens the current group in edit mode, with the same rights check and order of
    ''' steps as the Edit button.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' When dg1 has no current row, the error is skipped and txtID stays blank, so InsertData just
    ''' clears the panel. The same path runs when InsertGrid and btnCancel_Click call this handler
    ''' directly.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number into column 0, but only when the shown text
                ' differs. For example, row index 4 shows "5", and repaints of an already numbered
                ' row write nothing.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Search"

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is the Enter key, which starts the search.
            If Asc(e.KeyChar) = 13 Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Enter KeyDown"

    ''' <summary>
    ''' Attached in the Load handler rather than through Handles. With wrap on, Enter in the last
    ''' control goes back to the first.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

#End Region

#Region "Numeric"

    ''' <summary>
    ''' Enter jumps to the PPN box; any other key is passed to pc_InputNumeric, whose return value
    ''' is stored in Handled to decide whether the character is dropped.
    ''' </summary>
    Private Sub txtServiceCharge_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtServiceCharge.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPPN.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the box as a number with at most two decimals. For example, "10.456" becomes
    ''' "10.46", "12.5" stays "12.5", and text that is not numeric becomes "0" because lv_decQty
    ''' starts at 0.
    ''' </summary>
    Private Sub txtServiceCharge_LostFocus(sender As Object, e As System.EventArgs) Handles txtServiceCharge.LostFocus
        Dim lv_decQty As Double
        Try
            If IsNumeric(txtServiceCharge.Text) Then
                lv_decQty = CDbl(txtServiceCharge.Text)
            End If
            txtServiceCharge.Text = Format(lv_decQty, "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter jumps to the PB1 box; other keys go through the same numeric filter as the service
    ''' charge.
    ''' </summary>
    Private Sub txtPPN_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPPN.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPB1.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same rewrite as for the service charge, so IsValid can rely on a number being present.
    ''' </summary>
    Private Sub txtPPN_LostFocus(sender As Object, e As System.EventArgs) Handles txtPPN.LostFocus
        Dim lv_decQty As Double
        Try
            If IsNumeric(txtPPN.Text) Then
                lv_decQty = CDbl(txtPPN.Text)
            End If
            txtPPN.Text = Format(lv_decQty, "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter focuses save-and-next when it is available (add mode), otherwise the plain save
    ''' button.
    ''' </summary>
    Private Sub txtPB1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPB1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If btnSaveNext.Enabled Then
                    btnSaveNext.Focus()
                Else
                    btnSave.Focus()
                End If
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same rewrite as for the other rate boxes; for example, an empty box becomes "0".
    ''' </summary>
    Private Sub txtPB1_LostFocus(sender As Object, e As System.EventArgs) Handles txtPB1.LostFocus
        Dim lv_decQty As Double
        Try
            If IsNumeric(txtPB1.Text) Then
                lv_decQty = CDbl(txtPB1.Text)
            End If
            txtPB1.Text = Format(lv_decQty, "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Copies each dg2 row's check state into dsDatabranch, keyed by branch ID: existing entries
    ''' are updated and unseen branches are appended with their name. A ticked row stores 1, an
    ''' unticked row stores 0.
    ''' </summary>
    Private Sub syncUserBranchDataset()
        Dim lv_i As Integer, lv_NewRow As Integer, lv_j As Integer
        Dim lv_isFound As Boolean
        Try

            If dg2.RowCount > 0 Then

                For lv_i = 0 To dg2.RowCount - 1

                    lv_isFound = False
                    For lv_j = 0 To dsDatabranch.Tables(0).Rows.Count - 1
                        If dsDatabranch.Tables(0).Rows(lv_j).Item("BranchId") = dg2.Item(1, lv_i).Value Then
                            ' The grid value is used directly as the IIf condition, so a cell
                            ' whose value is not a Boolean would throw here and be reported by the
                            ' Catch.
                            dsDatabranch.Tables(0).Rows(lv_j).Item("Selected") = IIf(dg2.Item(0, lv_i).Value, 1, 0)
                            lv_isFound = True
                            Exit For
                        End If
                    Next lv_j

                    If Not lv_isFound Then
                        lv_NewRow = dsDatabranch.Tables(0).Rows.Count
                        dsDatabranch.Tables(0).Rows.Add()
                        dsDatabranch.Tables(0).Rows(lv_NewRow).Item("Selected") = IIf(dg2.Item(0, lv_i).Value, 1, 0)
                        dsDatabranch.Tables(0).Rows(lv_NewRow).Item("BranchId") = dg2.Item(1, lv_i).Value
                        dsDatabranch.Tables(0).Rows(lv_NewRow).Item("BranchName") = dg2.Item(2, lv_i).Value
                    End If

                Next lv_i
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
