''' <summary>
''' Maintains user master records in a WinForms screen: the left grid lists users from a search, and
''' the right side shows one user's details, assigned branches and access groups. Selecting a row
''' loads details through InsertData. Add and Edit put the form into edit mode through
''' SetObjectMode(False) and record the mode in m_FormMode. Save runs IsValid, then SaveData sends
''' three template datasets to clsMaster, then Cancel restores browse mode. The branch grid shows
''' only a filtered slice of branches, so dsDataUserBranch keeps every branch's check state across
''' filter changes. syncUserBranchDataset must copy grid checks into it before each refilter or
''' save.
''' </summary>
Public Class frmMas_User
    ''' <summary>
    ''' Holds Enum_Add or Enum_Edit while editing; btnCancel resets it to vbEmpty (0), which
    ''' SaveData and the LostFocus handler treat as browse mode.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Table 0, built in Load with columns Selected (1/0), BranchID and BranchName, holds one row
    ''' per branch seen while editing; it outlives each refill of dg2, so checks on branches hidden
    ''' by the filter are not lost.
    ''' </summary>
    Private dsDataUserBranch As New DataSet
    ''' <summary>
    ''' Resets the detail panel for a new entry; it also empties the branch selection table, so Load
    ''' must create that table before calling this.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            txtPassword.Text = ""
            txtConfPassword.Text = ""
            ' Join date defaults to the value from pc_GetServerDateTime rather than the local
            ' clock.
            dtpJoinDate.Value = pc_GetServerDateTime()
            txtKTPNo.Text = ""
            txtAddress.Text = ""
            txtPhone1.Text = ""
            txtPhone2.Text = ""
            txtPhone2.Text = ""
            chkStsActive.Checked = True
            lblEntry.Text = ""
            lblUpdate.Text = ""
            dsDataUserBranch.Tables(0).Clear()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' True gives browse mode: the user list and search are usable and the detail fields are
    ''' read-only. False gives edit mode, which is the reverse and shows the Save panel in place of
    ''' the button panel.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            dg1.Enabled = pi_blnActive
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            If pi_blnActive = True Then
                ' Escape closes the form while browsing but triggers Cancel while editing.
                Me.CancelButton = Me.btnExit
            Else
                Me.CancelButton = Me.btnCancel
            End If
            txtID.ReadOnly = pi_blnActive
            txtName.ReadOnly = pi_blnActive
            txtPassword.ReadOnly = pi_blnActive
            txtConfPassword.ReadOnly = pi_blnActive
            txtKTPNo.ReadOnly = pi_blnActive
            txtAddress.ReadOnly = pi_blnActive
            txtPhone1.ReadOnly = pi_blnActive
            txtPhone2.ReadOnly = pi_blnActive
            dtpJoinDate.Enabled = Not pi_blnActive
            chkStsActive.Enabled = Not pi_blnActive

            txtSearch.ReadOnly = Not pi_blnActive
            cboZone.Enabled = Not pi_blnActive
            chkSelectAll.Enabled = Not pi_blnActive
            txtFilterBranch.Enabled = Not pi_blnActive
            btnFilterBranch.Enabled = Not pi_blnActive
            dg2_Check.ReadOnly = pi_blnActive
            ' The check columns of the branch and access group grids are hidden in browse mode, so
            ' the grids then act only as lists.
            dg2_Check.Visible = Not pi_blnActive
            dg3_Check.ReadOnly = pi_blnActive
            dg3_Check.Visible = Not pi_blnActive

            pnlSave.Visible = Not pi_blnActive
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the user list using the branch ID box and the free-text search box as filters, then
    ''' refreshes the detail panel for whichever row is current.
    ''' </summary>
    Private Sub InsertGrid()
        Dim objData As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        Dim strSearchBranchID As String
        Dim strSearch As String
        Dim intX As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            strSearch = Trim(txtSearch.Text)
            strSearchBranchID = Trim(txtSearchBranchID.Text)
            ds = objData.GET_USER(strSearchBranchID, "", "", "", "", "", "", strSearch)

            dg1.Rows.Clear()
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For intX = 0 To dt.Rows.Count - 1
                    dg1.Rows.Add()
                    ' Active is stored as 1/0; any other value shows as unchecked.
                    dg1(1, intX).Value = IIf(dt.Rows(intX)("Active") = 1, True, False)
                    dg1(2, intX).Value = Trim(dt.Rows(intX)("UserId"))
                    dg1(3, intX).Value = Trim(dt.Rows(intX)("Username"))
                Next
            End If
            dt = Nothing
            ' Called directly because clearing and refilling the rows does not reliably leave the
            ' detail panel matching the current row.
            dg1_CurrentCellChanged(dg1, Nothing)

            objData = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objData = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Fills dg2 with branches for the current user ID, limited by the chosen zone and filter text.
    ''' Checks come from dsDataUserBranch where a branch is already known, and from the server STS
    ''' flag otherwise. Branches not seen before are appended to dsDataUserBranch with that STS
    ''' state. For example, if branch B2 was ticked under an earlier filter and the server says STS
    ''' 0, it still shows ticked.
    ''' </summary>
    Private Sub InsertGridBranch()
        Dim objData As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        Dim blnSelect As Boolean
        Dim intRXBranch As Integer
        Dim intX As Integer
        Dim intY As Integer
        Try
            ds = objData.GET_USERBRANCHANDNEW(Trim(txtID.Text), cboZone.SelectedValue, Trim(txtFilterBranch.Text))
            dg2.Rows.Clear()
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For intX = 0 To dt.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2(0, intX).Value = IIf(dt.Rows(intX)("STS") = 1, True, False)
                    dg2(1, intX).Value = Trim(dt.Rows(intX)("BranchId"))
                    dg2(2, intX).Value = Trim(dt.Rows(intX)("BranchName"))
                    blnSelect = False
                    ' Linear search through the stored selections; for each branch, the first
                    ' matching BranchId wins.
                    For intY = 0 To dsDataUserBranch.Tables(0).Rows.Count - 1
                        If dsDataUserBranch.Tables(0).Rows(intY)("BranchId") = Trim(dt.Rows(intX)("BranchId")) Then
                            dg2(0, intX).Value = IIf(dsDataUserBranch.Tables(0).Rows(intY)("Selected") = 1, True, False)
                            blnSelect = True
                            Exit For
                        End If
                    Next
                    If blnSelect = False Then
                        ' The new row's index equals the old row count, so the values below fill
                        ' the row just added.
                        intRXBranch = dsDataUserBranch.Tables(0).Rows.Count
                        dsDataUserBranch.Tables(0).Rows.Add()
                        dsDataUserBranch.Tables(0).Rows(intRXBranch)("Selected") = IIf(dt.Rows(intX)("STS") = 1, 1, 0)
                        dsDataUserBranch.Tables(0).Rows(intRXBranch)("BranchId") = Trim(dt.Rows(intX)("BranchId"))
                        dsDataUserBranch.Tables(0).Rows(intRXBranch)("BranchName") = Trim(dt.Rows(intX)("BranchName"))
                    End If
                Next

            End If
            dt = Nothing
            objData = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objData = Nothing
            ds = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Lists every access group unchecked, for a new user who has no groups yet.
    ''' </summary>
    Private Sub InsertGridAccGrpBlank()
        Dim objData As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        Dim intX As Integer

        Try
            ds = objData.GET_ACCESSGRP("", "", "", "")
            dg3.Rows.Clear()
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For intX = 0 To dt.Rows.Count - 1
                    dg3.Rows.Add()
                    dg3(0, intX).Value = False
                    dg3(1, intX).Value = Trim(dt.Rows(intX)("AccessGroupID"))
                    dg3(2, intX).Value = Trim(dt.Rows(intX)("AccessGroupName"))
                Next
            End If
            dt = Nothing
            objData = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objData = Nothing
            ds = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Lists access groups for the user in txtID, checked where the server STS flag is 1.
    ''' </summary>
    Private Sub InsertGridAccGrp()
        Dim objData As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        Dim intX As Integer

        Try
            ds = objData.GET_USERACCGRPANDNEW(Trim(txtID.Text))
            dg3.Rows.Clear()
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For intX = 0 To dt.Rows.Count - 1
                    dg3.Rows.Add()
                    dg3(0, intX).Value = IIf(dt.Rows(intX)("STS") = 1, True, False)
                    dg3(1, intX).Value = Trim(dt.Rows(intX)("AccessGroupID"))
                    dg3(2, intX).Value = Trim(dt.Rows(intX)("AccessGroupName"))
                Next

            End If
            dt = Nothing
            objData = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objData = Nothing
            ds = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads the user whose ID is in txtID into the detail panel and its two grids. Everything is
    ''' cleared first, so a blank ID leaves an empty panel and returns early.
    ''' </summary>
    Private Sub InsertData()
        Dim objData As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        Dim strID As String
        Dim intX As Integer
        Dim intY As Integer

        Dim dtBranch As DataTable
        Dim intTotalDataBranch As Integer

        Dim dtAccGrp As DataTable
        Dim intTotalDataAccGrp As Integer

        Try
            strID = Trim(txtID.Text)

            txtName.Text = ""
            txtPassword.Text = ""
            txtConfPassword.Text = ""
            dtpJoinDate.Value = pc_GetServerDateTime()
            txtKTPNo.Text = ""
            txtAddress.Text = ""
            txtPhone1.Text = ""
            txtPhone2.Text = ""
            chkStsActive.Checked = True
            lblEntry.Text = ""
            lblUpdate.Text = ""
            dg2.Rows.Clear()
            dg3.Rows.Clear()
            ' The branch selection table is emptied, so selections from a previously viewed user
            ' cannot carry over.
            dsDataUserBranch.Tables(0).Clear()

            If Trim(strID) = "" Then Exit Sub
            ds = objData.GET_USER("", strID, "", "", "", "", "", "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                txtName.Text = Trim(dt.Rows(0)("Username") & "")
                ' The stored Password passes through pc_Decryption before it is shown; the confirm
                ' box is set to the same text so an untouched edit passes the match check in
                ' IsValid.
                txtPassword.Text = pc_Decryption(Trim(dt.Rows(0)("Password") & ""))
                txtConfPassword.Text = txtPassword.Text
                dtpJoinDate.Value = dt.Rows(0)("JoinDate")
                txtKTPNo.Text = Trim(dt.Rows(0)("NoKTP") & "")
                txtAddress.Text = Trim(dt.Rows(0)("Address") & "")
                txtPhone1.Text = Trim(dt.Rows(0)("Phone1") & "")
                txtPhone2.Text = Trim(dt.Rows(0)("Phone2") & "")
                ' Read before the audit labels; the & "" concatenations above turn DBNull into an
                ' empty string before Trim.
                chkStsActive.Checked = IIf(dt.Rows(0)("Active") = 1, True, False)
                ' Audit labels are filled only when a user name is recorded, with the timestamp
                ' formatted like 05-Mar-2024 14:30.
                If Trim(pc_FixNull(dt.Rows(0)("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(dt.Rows(0)("EntryUser")) & ", " & Format(dt.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                If Trim(pc_FixNull(dt.Rows(0)("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(dt.Rows(0)("UpdateUser")) & ", " & Format(dt.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
            End If
            dt = Nothing

            txtFilterBranch.Text = ""
            ' An empty value selects the "ALL" row that Load inserted at the top of the zone list.
            cboZone.SelectedValue = ""

            ' Only branches already assigned to the user are listed here, each one ticked; btnEdit
            ' later widens this to the full branch list.
            ds = objData.GET_USERBRANCH(strID, True)
            dtBranch = ds.Tables(0)
            intTotalDataBranch = dtBranch.Rows.Count
            If intTotalDataBranch > 0 Then
                For intX = 0 To intTotalDataBranch - 1
                    dg2.Rows.Add()
                    dg2(0, intX).Value = True
                    dg2(1, intX).Value = Trim(dtBranch.Rows(intX)("BranchId"))
                    dg2(2, intX).Value = Trim(dtBranch.Rows(intX)("BranchName"))
                Next
            End If
            dtBranch = Nothing

            ds = objData.GET_USERACCGRP(strID, True)

            dtAccGrp = ds.Tables(0)
            intTotalDataAccGrp = dtAccGrp.Rows.Count
            If intTotalDataAccGrp > 0 Then
                For intY = 0 To intTotalDataAccGrp - 1
                    dg3.Rows.Add()
                    ' Access group rows are loaded unticked here; edit mode replaces this grid
                    ' through InsertGridAccGrp, which sets ticks from the server.
                    dg3(0, intY).Value = False
                    dg3(1, intY).Value = Trim(dtAccGrp.Rows(intY)("AccessGroupID"))
                    dg3(2, intY).Value = Trim(dtAccGrp.Rows(intY)("AccessGroupName"))
                Next
            End If
            dtAccGrp = Nothing

            objData = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objData = Nothing
            ds = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in this order and stop at the first failure: ID present; in Add mode, ID not
    ''' already used; name present; password present; password equals its confirmation; at least one
    ''' branch selected. An Exit Function leaves the Boolean at its default False, so the only path
    ''' to True is the final Return.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim objData As New clsMaster
        Dim ds As DataSet
        Dim strMsg As String = "Save Master User"
        Dim intX As Integer
        Dim AllDataOnGridNotSelected As Boolean
        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(Me.lblID.Text & " must be filled", MsgBoxStyle.Information, strMsg)
                txtID.Focus()
                Exit Function
            End If
            ' The duplicate ID check applies only when adding, because an edited user's ID always
            ' exists.
            If m_FormMode = FormModeEnum.Enum_Add Then
                ds = objData.GET_USER("", Trim(txtID.Text), "", "", "", "", "", "")
                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(Me.lblID.Text & " Duplicate Input", MsgBoxStyle.Information, strMsg)
                    objData = Nothing
                    ds = Nothing
                    txtID.Focus()
                    Exit Function
                End If
                objData = Nothing
                ds = Nothing
            End If
            If Trim(txtName.Text) = "" Then
                MsgBox(Me.lblName.Text & " must be filled", MsgBoxStyle.Information, strMsg)
                txtName.Focus()
                Exit Function
            End If
            If Trim(txtPassword.Text) = "" Then
                MsgBox(Me.lblPass.Text & " must be filled", MsgBoxStyle.Information, strMsg)
                txtPassword.Focus()
                Exit Function
            End If
            ' Both sides are trimmed, so passwords differing only in leading or trailing spaces
            ' count as equal.
            If Trim(txtPassword.Text) <> Trim(txtConfPassword.Text) Then
                MsgBox("Password Do Not match With Confirm Password", MsgBoxStyle.Exclamation, strMsg)
                txtPassword.Focus()
                Exit Function
            End If


            ' Grid checks are pushed into dsDataUserBranch first, so a tick made since the last
            ' filter change is counted.
            syncUserBranchDataset()
            If dsDataUserBranch.Tables(0).Rows.Count > 0 Then
                'PengecekanBranch

                For intX = 0 To dsDataUserBranch.Tables(0).Rows.Count - 1
                    ' The flag ends True only if no row has Selected = 1. For example, with rows 0
                    ' and 1: row 0 sets True, then row 1 finds 1, sets False and exits the loop.
                    If dsDataUserBranch.Tables(0).Rows(intX)("Selected") = 1 Then
                        AllDataOnGridNotSelected = False
                        Exit For
                    End If
                    AllDataOnGridNotSelected = True
                Next
                If AllDataOnGridNotSelected = True Then
                    MsgBox("No Branch selected found", MsgBoxStyle.Information, strMsg)
                    tabC.SelectedTab = tabPBranch
                    Exit Function
                End If
            Else
                MsgBox("No Branch found", MsgBoxStyle.Information, strMsg)
                tabC.SelectedTab = tabPBranch
                Exit Function
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objData = Nothing
            ds = Nothing
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds three datasets from server templates: one user row, one row per selected branch, and
    ''' one row per ticked access group. It then inserts or updates them depending on m_FormMode,
    ''' and returns the clsMaster result. If the mode is neither Add nor Edit, nothing is sent and
    ''' the result is False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ds As DataSet
        Dim dsBranch As DataSet
        Dim dsAccGrp As DataSet
        Dim intX As Integer
        Dim intY As Integer
        Dim objMaster As New clsMaster
        Dim dt As DataTable
        Dim dtBranch As DataTable
        Dim intTotalDataBranch As Integer
        Dim dtAccGrp As DataTable
        Dim intTotalDataAccGrp As Integer
        Dim blnCek As Boolean

        Try
            Me.Cursor = Cursors.WaitCursor

            'GET DATASET PARA
            ds = pc_GetDSTemplate("M_User")
            dsBranch = pc_GetDSTemplate("M_UserBranch")
            dsAccGrp = pc_GetDSTemplate("M_UserAccessGroup")

            'TABEL USER MASTER
            dt = ds.Tables(0)
            dt.Rows.Add()
            dt.Rows(0)("UserId") = Trim(txtID.Text)
            dt.Rows(0)("Username") = Trim(txtName.Text)
            ' The password is stored in the form returned by pc_Encryption, matching the
            ' pc_Decryption done when loading.
            dt.Rows(0)("Password") = pc_Encryption(Trim(txtPassword.Text))
            dt.Rows(0)("JoinDate") = dtpJoinDate.Value
            dt.Rows(0)("NoKTP") = Trim(txtKTPNo.Text)
            dt.Rows(0)("Address") = Trim(txtAddress.Text)
            dt.Rows(0)("Phone1") = Trim(txtPhone1.Text)
            dt.Rows(0)("Phone2") = Trim(txtPhone2.Text)
            dt.Rows(0)("Active") = IIf(chkStsActive.Checked = True, 1, 0)
            ' Entry and update fields are both filled on every save; which ones are kept on update
            ' is left to UPDATE_USER.
            dt.Rows(0)("EntryUser") = G_strUserID
            dt.Rows(0)("EntryDate") = pc_GetServerDateTime()
            dt.Rows(0)("UpdateUser") = G_strUserID
            dt.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            dt = Nothing

            'TABLE USER BRANCH
            dtBranch = dsBranch.Tables(0)
            intTotalDataBranch = 0
            ' Branch rows come from dsDataUserBranch, not dg2, so selected branches hidden by the
            ' current zone or filter are still saved.
            If dsDataUserBranch.Tables(0).Rows.Count > 0 Then
                For intX = 0 To dsDataUserBranch.Tables(0).Rows.Count - 1
                    If dsDataUserBranch.Tables(0).Rows(intX)("Selected") = 1 Then
                        ' Rows.Add with one value puts the counter into the first column; the
                        ' counter also indexes the row just added, so the named columns are then
                        ' set on that row.
                        dtBranch.Rows.Add(intTotalDataBranch)
                        dtBranch.Rows(intTotalDataBranch)("UserId") = Trim(txtID.Text)
                        dtBranch.Rows(intTotalDataBranch)("BranchID") = Trim(dsDataUserBranch.Tables(0).Rows(intX)("BranchID"))
                        dtBranch.Rows(intTotalDataBranch)("UpdateUser") = G_strUserID
                        dtBranch.Rows(intTotalDataBranch)("UpdateDate") = pc_GetServerDateTime()
                        intTotalDataBranch = intTotalDataBranch + 1
                    End If
                Next
            End If
            dtBranch = Nothing

            'TABEL ACCESS GROUP
            If dg3.RowCount > 0 Then
                dtAccGrp = dsAccGrp.Tables(0)
                intTotalDataAccGrp = 0
                For intX = 0 To dg3.RowCount - 1
                    If dg3(0, intX).Value = True Then
                        dtAccGrp.Rows.Add(intTotalDataAccGrp)
                        dtAccGrp.Rows(intTotalDataAccGrp)("UserId") = Trim(txtID.Text)
                        dtAccGrp.Rows(intTotalDataAccGrp)("AksesGroupCode") = Trim(dg3(1, intX).Value)
                        dtAccGrp.Rows(intTotalDataAccGrp)("UpdateUser") = G_strUserID
                        dtAccGrp.Rows(intTotalDataAccGrp)("UpdateDate") = pc_GetServerDateTime()
                        intTotalDataAccGrp = intTotalDataAccGrp + 1
                    End If
                Next
                dtAccGrp = Nothing
            End If
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    blnCek = objMaster.INSERT_USER(ds, dsBranch, dsAccGrp)
                Case FormModeEnum.Enum_Edit
                    blnCek = objMaster.UPDATE_USER(ds, dsBranch, dsAccGrp)
            End Select

            objMaster = Nothing
            ds = Nothing

            Me.Cursor = Cursors.Default
            Return blnCek
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objMaster = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Opens the branch search dialog; when a branch is picked, its ID goes into po_txtId and its
    ''' name is looked up into po_txtName. An empty p_strID means the dialog closed without a
    ''' choice, and the boxes are left as they were.
    ''' </summary>
    Private Sub BrowseBranch(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Try
            With frmSearch_Branch
                If .SetFormSearchBranch("", "", False, False) = True Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        po_txtId.Text = .p_strID
                        GetBranchInfo(po_txtId, po_txtName)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the name box, then fills it from GET_BRANCH1 if the ID matches a branch. It returns
    ''' False for a blank ID or a failed query. It returns True even when no branch matches, leaving
    ''' the name empty.
    ''' </summary>
    Private Function GetBranchInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)
        Dim objData As New clsMaster
        Dim ds As DataSet
        Dim dt As DataTable
        po_txtName.Text = ""
        If Trim(po_txtId.Text) = "" Then
            Return False
        End If

        Try
            ds = objData.GET_BRANCH1(Trim(po_txtId.Text), "", "", "", "", "", "", "", False)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                po_txtName.Text = Trim(dt.Rows(0)("BranchName"))
            End If
            dt = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#Region "Command Button"
    ''' <summary>
    ''' Add needs insert permission. It blanks the panel, lists all branches and all access groups
    ''' unticked, then turns on edit mode.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            InsertBlank()
            ' txtID is blank at this point, so the branch list carries no per-user STS from the
            ' server.
            InsertGridBranch()
            InsertGridAccGrpBlank()
            SetObjectMode(False)
            ' Re-disabled after SetObjectMode enabled it, so a new user is always saved as Active,
            ' the value InsertBlank set.
            chkStsActive.Enabled = False
            txtID.Enabled = True
            txtID.Focus()
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Edit needs update permission and a selected user. InsertData loads the assigned branches
    ''' ticked. The sync copies them into dsDataUserBranch as Selected = 1. InsertGridBranch then
    ''' shows the full branch list, keeping those ticks. This order is what keeps existing
    ''' assignments ticked.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub
            InsertData()
            syncUserBranchDataset()
            InsertGridBranch()
            InsertGridAccGrp()
            SetObjectMode(False)
            ' The ID is the key sent to UPDATE_USER, so it cannot be changed while editing.
            txtID.Enabled = False
            txtName.Focus()
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objData As clsMaster

        If Trim(txtID.Text) = "" Then Exit Sub
        ' The logged-in user's own account cannot be deleted; the button silently does nothing.
        If Trim(txtID.Text) = G_strUserID Then Exit Sub
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            ' The confirmation reads the name from column 3 of the current list row, so it needs a
            ' current row in dg1.
            If MsgBox("Are you sure to Delete This User : " & Trim(txtID.Text) & " - " & Trim(dg1(3, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Delete Product") = vbYes Then

                objData = New clsMaster
                ' A False result is reported as the user being referenced elsewhere, and the list
                ' is left unchanged.
                If objData.DELETE_USER(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("User can not Delete" & vbCr & "User had been used in other function", MsgBoxStyle.Information)
                End If
                objData = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' IsValid already synchronised the branch table; running it again changes nothing, because the
    ''' grid has not changed in between.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = True Then

                syncUserBranchDataset()

                If SaveData() = True Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' Returns to browse mode before reloading, so the reload's detail refresh runs
                    ' with list controls enabled.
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
    ''' Leaves edit mode without saving, discarding edits by reloading the current list row into the
    ''' panel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            txtID.Enabled = True
            dg1_CurrentCellChanged(dg1, Nothing)
            ' vbEmpty is 0, so the mode matches neither Add nor Edit.
            m_FormMode = vbEmpty
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the detail panel in step with the selected list row.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row, CurrentRow.Index raises an error that is skipped. txtID then stays
        ' empty from the line above, and InsertData clears the panel.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(2, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub
    ''' <summary>
    ''' Enter moves focus through the detail fields in order: ID, name, password, join date, ID card
    ''' number, address; the phone fields then lead into the branch grid.
    ''' </summary>
    Private Sub txtID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then txtPassword.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then dtpJoinDate.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpJoinDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpJoinDate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then txtKTPNo.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtKTPNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKTPNo.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then txtAddress.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPhone1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone1.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                txtPhone2.Focus()
            Else
                ' pc_InputPhone decides whether the key is swallowed; True sets Handled, so the
                ' character is not typed.
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtPhone2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone2.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                dg2.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the search box runs the same search as the button.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region
    Private Sub frmMas_User_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Setup order matters: the branch selection table and its columns must exist before
    ''' InsertBlank clears it, and the zone list must be bound before any branch grid query reads
    ''' cboZone.SelectedValue.
    ''' </summary>
    Private Sub frmMas_User_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objData As New clsMaster
        Dim ds As DataSet
        Dim dr_New As DataRow

        Try
            ' The Save panel is placed where the button panel sits; SetObjectMode shows one or the
            ' other.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            dsDataUserBranch.Tables.Add(0)
            With dsDataUserBranch.Tables(0)
                .Columns.Add("Selected", GetType(Integer))
                .Columns.Add("BranchID", GetType(String))
                .Columns.Add("BranchName", GetType(String))
            End With

            'COMBOBOX ZONE
            ds = objData.GET_ZONE("", "", "", "")
            dr_New = ds.Tables(0).NewRow()
            dr_New("ZoneID") = ""
            dr_New("ZoneName") = "ALL"
            ' An "ALL" row with an empty ZoneID is put first, so the zone filter can be left
            ' blank.
            ds.Tables(0).Rows.InsertAt(dr_New, 0)
            cboZone.DataSource = ds.Tables(0)
            cboZone.DisplayMember = "ZoneName"
            cboZone.ValueMember = "ZoneID"

            InsertBlank()
            SetObjectMode(True)
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Writes a 1-based row number into column 0; for example, row index 4 shows 5. The comparison
    ''' skips the write when the number is already right, so a paint does not cause another value
    ''' change.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearchBranchID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchBranchID.KeyDown
        Try
            ' F1 opens the branch search; the list is refreshed only if a branch name was found.
            If e.KeyCode = Keys.F1 Then
                BrowseBranch(txtSearchBranchID, txtSearchBranchName)
                If Trim(txtSearchBranchName.Text) <> "" Then btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearchBranchID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchBranchID.KeyPress
        Try
            ' Enter with an ID looks the branch up and reloads the list. Enter on an empty box
            ' opens the search dialog instead.
            If Asc(e.KeyChar) = 13 Then
                If Trim(txtSearchBranchID.Text) <> "" Then
                    If GetBranchInfo(txtSearchBranchID, txtSearchBranchName) Then
                        InsertGrid()
                    End If
                Else
                    BrowseBranch(txtSearchBranchID, txtSearchBranchName)
                    If Trim(txtSearchBranchName.Text) <> "" Then InsertGrid()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearchBranchID_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchBranchID.LostFocus
        Try
            GetBranchInfo(txtSearchBranchID, txtSearchBranchName)
            ' In browse mode, leaving the branch box also blanks the detail panel, since the list
            ' may now be filtered differently.
            If m_FormMode <> FormModeEnum.Enum_Add And m_FormMode <> FormModeEnum.Enum_Edit Then InsertBlank()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Saves the current ticks before refiltering; doing it the other way round would drop ticks
    ''' made under the old filter.
    ''' </summary>
    Private Sub btnFilterBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterBranch.Click
        syncUserBranchDataset()
        InsertGridBranch()
    End Sub


    ''' <summary>
    ''' Only rows visible under the current filter are changed; branches hidden by the filter keep
    ''' their stored state.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Dim intX As Integer
        Try
            If dg2.RowCount > 0 Then
                For intX = 0 To dg2.RowCount - 1
                    dg2(0, intX).Value = chkSelectAll.Checked
                Next
                syncUserBranchDataset()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtFilterBranch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilterBranch.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then btnFilterBranch_Click(btnFilterBranch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Copies each dg2 row's tick into dsDataUserBranch, matching on branch ID. An existing row is
    ''' updated and a branch not yet stored is appended. Running it twice with the same grid gives
    ''' the same table. It never removes rows, so branches dropped from the grid by a filter keep
    ''' their last state.
    ''' </summary>
    Private Sub syncUserBranchDataset()
        Dim blnSelect As Boolean
        Dim intAddRow As Integer
        Dim intX As Integer
        Dim intY As Integer
        Try
            If dg2.RowCount > 0 Then
                For intX = 0 To dg2.RowCount - 1
                    blnSelect = False
                    For intY = 0 To dsDataUserBranch.Tables(0).Rows.Count - 1
                        If dsDataUserBranch.Tables(0).Rows(intY)("BranchId") = dg2(1, intX).Value Then
                            ' The cell value is used directly as the IIf condition; a ticked cell
                            ' gives 1 and an unticked one gives 0.
                            dsDataUserBranch.Tables(0).Rows(intY)("Selected") = IIf(dg2(0, intX).Value, 1, 0)
                            blnSelect = True
                            Exit For
                        End If
                    Next
                    If blnSelect = False Then
                        intAddRow = dsDataUserBranch.Tables(0).Rows.Count
                        dsDataUserBranch.Tables(0).Rows.Add()
                        dsDataUserBranch.Tables(0).Rows(intAddRow)("Selected") = IIf(dg2(0, intX).Value, 1, 0)
                        dsDataUserBranch.Tables(0).Rows(intAddRow)("BranchId") = dg2(1, intX).Value
                        dsDataUserBranch.Tables(0).Rows(intAddRow)("BranchName") = dg2(2, intX).Value
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


End Class
