''' <summary>
''' A Windows Forms screen for browsing and maintaining branch records of the single type held in
''' m_strBranchType. A search grid lists matching branches, and whenever its current row changes,
''' the ID goes into txtID and InsertData refills the detail fields from the database. Add and Edit
''' set m_FormMode and call SetObjectMode(False) to unlock the fields. Save runs IsValid and then
''' SaveData, which reads m_FormMode to choose insert or update through clsMaster, and then returns
''' to browse mode and refreshes the grid. The zone and item tabs load only when they are selected,
''' using whatever ID txtID holds at that moment.
''' </summary>
Public Class frmMas_BranchST
    ''' <summary>
    ''' Set by btnAdd and btnEdit and read by IsValid (the duplicate-ID check runs only in add mode)
    ''' and by SaveData (insert or update); btnCancel resets it to the enum's default value.
    ''' </summary>
    Private m_FormMode As FormModeEnum '1.Add '2.Edit
    ''' <summary>
    ''' Passed as the type filter in the grid search and written to the BranchType column on save,
    ''' so this screen both lists and creates only "STORE" branches.
    ''' </summary>
    Private m_strBranchType As String = "STORE"

    ''' <summary>
    ''' Clears only the direct children of the two tab pages: text boxes on the branch tab and check
    ''' boxes on the TabPJdwl tab. Controls nested inside panels or group boxes are not reached. It
    ''' then rebinds both combo lists and clears the audit labels.
    ''' </summary>
    Private Sub InsertBlank()
        Dim lo_control As Control
        Try
            For Each lo_control In TabPBranch.Controls
                If TypeOf lo_control Is TextBox Then CType(lo_control, TextBox).Text = ""
            Next

            For Each lo_control In TabPJdwl.Controls
                If TypeOf lo_control Is CheckBox Then CType(lo_control, CheckBox).Checked = False
            Next
            InsertObj()
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the two combo boxes to the first table returned for empty filters. ValueMember is the
    ''' ID column, so SelectedValue yields the ID that InsertData matches against and SaveData
    ''' stores. Because InsertBlank calls this, the lookups are re-queried every time a record is
    ''' loaded.
    ''' </summary>
    Private Sub InsertObj()
        Dim lo_dataset As DataSet
        Dim lo_class As New clsMaster

        Try
            '--> Subregion
            lo_dataset = lo_class.GET_SUBREGION("", "", "", "", "")
            cboSubRegion.DataSource = lo_dataset.Tables(0)
            cboSubRegion.DisplayMember = "SubRegionName"
            cboSubRegion.ValueMember = "SubRegionID"

            '--> BranchCategory
            lo_dataset = lo_class.GET_BRANCHCATEGORY("", "", "", "")
            cboBranchCategory.DataSource = lo_dataset.Tables(0)
            cboBranchCategory.DisplayMember = "CategoryName"
            cboBranchCategory.ValueMember = "CategoryId"

            lo_class = Nothing
            lo_dataset = Nothing
        Catch ex As Exception
            lo_class = Nothing
            lo_dataset = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' True gives browse mode: search, grid and button panel are usable, text boxes are read-only,
    ''' and other inputs are disabled, with Esc mapped to btnExit. False reverses all of this, shows
    ''' the save panel over the button panel, and maps Esc to btnCancel. Text boxes and labels are
    ''' left out of the Enabled toggling, so text boxes are only locked through ReadOnly.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Dim lo_control As Control
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive

            dg1.Enabled = pi_blnActive
            btnModify.Visible = Not pi_blnActive

            pnlSave.Visible = Not pi_blnActive

            For Each lo_control In TabPBranch.Controls
                If TypeOf lo_control Is TextBox Then CType(lo_control, TextBox).ReadOnly = pi_blnActive
            Next

            For Each lo_control In TabPBranch.Controls
                If Not (TypeOf lo_control Is TextBox Or TypeOf lo_control Is Label) Then lo_control.Enabled = Not pi_blnActive
            Next

            For Each lo_control In TabPJdwl.Controls
                If Not (TypeOf lo_control Is TextBox Or TypeOf lo_control Is Label) Then lo_control.Enabled = Not pi_blnActive
            Next

            If pi_blnActive Then
                Me.CancelButton = btnExit
            Else
                Me.CancelButton = btnCancel
            End If

            ' Selecting the branch tab raises TabCData_SelectedIndexChanged, which loads nothing
            ' for this tab.
            TabCData.SelectedTab = TabPBranch
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Fills dg1 with columns 0 row number (set by dg1_RowPrePaint), 1 active flag, 2 ID and 3
    ''' name. The rows come from a search on the trimmed txtSearch text, the active filter and the
    ''' branch type.
    ''' </summary>
    Private Sub InsertGrid()
        Dim lo_dataset As DataSet
        Dim lo_class As New clsMaster
        Dim lo_datatable As DataTable
        Dim i As Integer
        Dim ls_value As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ls_value = Trim(txtSearch.Text)

            ' IIf yields 1 when "active only" is checked and an empty string otherwise, the same
            ' empty-string form used for every unused filter argument.
            lo_dataset = lo_class.GET_BRANCH1("", IIf(chkActiveOnly.Checked, 1, ""), m_strBranchType, "", "", ls_value, "", "", False)
            dg1.Rows.Clear()
            lo_datatable = lo_dataset.Tables(0)

            If lo_datatable.Rows.Count > 0 Then
                For i = 0 To lo_datatable.Rows.Count - 1
                    dg1.Rows.Add()
                    ' Only a stored value of 1 shows as checked; 0 or any other number shows
                    ' unchecked.
                    dg1.Item(1, i).Value = IIf(lo_datatable.Rows(i).Item("Active") = 1, True, False)
                    ' Appending "" turns a DBNull into an empty string before Trim, so null IDs or
                    ' names display as blanks.
                    dg1.Item(2, i).Value = Trim(lo_datatable.Rows(i).Item("BranchId") & "")
                    dg1.Item(3, i).Value = Trim(lo_datatable.Rows(i).Item("BranchName") & "")
                Next
            End If

            lo_datatable = Nothing
            ' Called directly so the detail fields match the grid after a refresh. On an empty
            ' grid there is no current row, so the handler's ID assignment fails and is skipped,
            ' txtID stays "", and InsertData leaves the form blank.
            dg1_CurrentCellChanged(dg1, Nothing)

            lo_class = Nothing
            lo_dataset = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            lo_class = Nothing
            lo_dataset = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the branch whose ID is in txtID into every detail field. The ID is read before
    ''' InsertBlank, because InsertBlank empties txtID along with every other text box. An empty ID
    ''' leaves the form blank. If several rows came back, each would overwrite the fields, and the
    ''' last one would win.
    ''' </summary>
    Private Sub InsertData()
        Dim lo_dataset As DataSet
        Dim lo_class As New clsMaster
        Dim lo_datatable As DataTable
        Dim i, z As Integer
        Dim ls_value As String
        Try
            ls_value = Trim(txtID.Text)
            InsertBlank()

            If ls_value = "" Then Exit Sub
            lo_dataset = lo_class.GET_BRANCH1(ls_value, "", "", "", "", "", "", "", False)
            lo_datatable = lo_dataset.Tables(0)
            If lo_datatable.Rows.Count > 0 Then
                For i = 0 To lo_datatable.Rows.Count - 1
                    txtID.Text = Trim(lo_datatable.Rows(i).Item("BranchId") & "")
                    txtName.Text = Trim(lo_datatable.Rows(i).Item("BranchName") & "")
                    chkStsActive.Checked = IIf(lo_datatable.Rows(i).Item("Active") = 1, True, False)
                    txtPIC.Text = Trim(lo_datatable.Rows(i).Item("PIC") & "")
                    chkTax.Checked = IIf(lo_datatable.Rows(i).Item("FreeTax") = 1, True, False)

                    ' Steps SelectedIndex through every item until SelectedValue equals the stored
                    ' ID, compared as strings. If nothing matches, for example a null SubRegionID
                    ' that becomes "", the loop ends with the last item selected.
                    For z = 0 To cboSubRegion.Items.Count - 1
                        cboSubRegion.SelectedIndex = z
                        If cboSubRegion.SelectedValue = lo_datatable.Rows(i).Item("SubRegionID") & "" Then Exit For
                    Next z
                    txtAddress.Text = Trim(lo_datatable.Rows(i).Item("Address") & "")
                    txtPhone1.Text = Trim(lo_datatable.Rows(i).Item("Phone1") & "")
                    txtPhone2.Text = Trim(lo_datatable.Rows(i).Item("Phone2") & "")
                    txtFax1.Text = Trim(lo_datatable.Rows(i).Item("Fax1") & "")
                    txtFax2.Text = Trim(lo_datatable.Rows(i).Item("Fax2") & "")
                    txtEmail.Text = Trim(lo_datatable.Rows(i).Item("Email") & "")

                    ' Uses the same linear search as for the subregion, so an unmatched category
                    ' also leaves the last entry selected.
                    For z = 0 To cboBranchCategory.Items.Count - 1
                        cboBranchCategory.SelectedIndex = z
                        If cboBranchCategory.SelectedValue = lo_datatable.Rows(i).Item("BranchCategory") & "" Then Exit For
                    Next z

                    txtOldBranchID.Text = Trim(lo_datatable.Rows(i).Item("OldBranchId") & "")

                    ' The audit lines appear only when a user name is stored. The format prints
                    ' the day, an abbreviated month name, a four-digit year and 24-hour time.
                    If Trim(pc_FixNull(lo_datatable.Rows(0).Item("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(lo_datatable.Rows(i).Item("EntryUser")) & ", " & Format(lo_datatable.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(lo_datatable.Rows(0).Item("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(lo_datatable.Rows(i).Item("UpdateUser")) & ", " & Format(lo_datatable.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                Next
            End If

            lo_datatable = Nothing
            lo_class = Nothing
            lo_dataset = Nothing
        Catch ex As Exception
            lo_class = Nothing
            lo_dataset = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the items linked to the branch in txtID into dg2, with the prices formatted with
    ''' thousands separators and no decimals, so 1234567 shows as "1,234,567". Columns 6 to 8 are
    ''' not filled here; btnOKEdit writes them.
    ''' </summary>
    Private Sub InsertItemDetail()
        Dim lo_dataset As DataSet
        Dim lo_class As New clsMaster
        Dim lo_datatable As DataTable
        Dim i As Integer
        Dim ls_value As String
        Try
            dg2.Rows.Clear()

            ls_value = Trim(txtID.Text)
            lo_dataset = lo_class.GET_ITEMDETAIL("", ls_value, "", "", "", False)

            lo_datatable = lo_dataset.Tables(0)
            If lo_datatable.Rows.Count > 0 Then
                For i = 0 To lo_datatable.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2.Item(1, i).Value = Trim(lo_datatable.Rows(i).Item("ItemId"))
                    dg2.Item(2, i).Value = Trim(lo_datatable.Rows(i).Item("ItemName"))
                    dg2.Item(3, i).Value = pc_FixNull(lo_datatable.Rows(i).Item("BaseUOM"), "")
                    dg2.Item(4, i).Value = Format(pc_FixNull(lo_datatable.Rows(i).Item("SellingPrice"), 0), "#,##0")
                    dg2.Item(5, i).Value = Format(pc_FixNull(lo_datatable.Rows(i).Item("COGS"), 0), "#,##0")
                Next
            End If

            lo_datatable = Nothing
            lo_class = Nothing
            lo_dataset = Nothing
        Catch ex As Exception
            lo_class = Nothing
            lo_dataset = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the zones linked to the branch in txtID. Because it runs on each selection of the zone
    ''' tab, it always reflects the branch currently loaded.
    ''' </summary>
    Private Sub InsertBranchZone()
        Dim lo_dataset As DataSet
        Dim lo_class As New clsMaster
        Dim lo_datatable As DataTable
        Dim i As Integer
        Dim ls_value As String
        Try
            dgZone.Rows.Clear()

            ls_value = Trim(txtID.Text)
            lo_dataset = lo_class.GET_ZONE_BRANCH("", True, ls_value)

            lo_datatable = lo_dataset.Tables(0)
            If lo_datatable.Rows.Count > 0 Then
                For i = 0 To lo_datatable.Rows.Count - 1
                    dgZone.Rows.Add()
                    dgZone.Item(1, i).Value = Trim(lo_datatable.Rows(i).Item("ZoneID"))
                    dgZone.Item(2, i).Value = Trim(lo_datatable.Rows(i).Item("ZoneName"))
                Next
            End If

            lo_datatable = Nothing
            lo_class = Nothing
            lo_dataset = Nothing
        Catch ex As Exception
            lo_class = Nothing
            lo_dataset = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub




    ''' <summary>
    ''' Checks run in this order: ID present, ID unused (Add mode only), name present. The first
    ''' failure shows its tab, focuses the field and returns False. An exception shows its message
    ''' and returns False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim lo_class As New clsMaster
        Dim lo_dataset As DataSet
        Dim ls_value As String = "Save Branch"

        Try
            'Validation Check
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, ls_value)
                TabCData.SelectedTab = TabPBranch
                txtID.Focus()
                Return False
            End If

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' Uses the same exact-ID lookup as InsertData with the type argument left empty,
                ' unlike InsertGrid. Any returned row blocks the add.
                lo_dataset = lo_class.GET_BRANCH1(Trim(txtID.Text), "", "", "", "", "", "", "", False)
                If lo_dataset.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, ls_value)
                    lo_class = Nothing
                    lo_dataset = Nothing
                    TabCData.SelectedTab = TabPBranch
                    txtID.Focus()
                    Return False
                End If
                lo_class = Nothing
                lo_dataset = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, ls_value)
                TabCData.SelectedTab = TabPBranch
                txtName.Focus()
                Return False
            End If
        Catch ex As Exception
            lo_class = Nothing
            lo_dataset = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds a one-row dataset from the "M_Branch" template, filled from the controls. In add mode
    ''' it calls INSERT_BRANCH1; in edit mode it calls UPDATE_BRANCH1 and also passes the
    ''' "I_ItemDetail" template. The detail datasets go to clsMaster exactly as pc_GetDSTemplate
    ''' returns them, with no rows added here. The result is the call's Boolean, or False after an
    ''' exception.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim lo_class As New clsMaster
        Dim lo_dataset As DataSet
        Dim lo_datasetX As DataSet
        Dim lo_datasetX2 As DataSet
        Dim lo_datasetZ As DataSet

        Try
            Me.Cursor = Cursors.WaitCursor

            lo_dataset = pc_GetDSTemplate("M_Branch")
            With lo_dataset.Tables(0)
                ' Exactly one row is added, so every Rows(0) below refers to it.
                .Rows.Add()

                .Rows(0).Item("BranchId") = Trim(txtID.Text)
                .Rows(0).Item("BranchName") = Trim(txtName.Text)
                .Rows(0).Item("BranchType") = m_strBranchType
                .Rows(0).Item("PIC") = Trim(txtPIC.Text)
                ' SelectedValue is the ID column bound in InsertObj.
                .Rows(0).Item("SubRegionID") = Trim(cboSubRegion.SelectedValue)
                .Rows(0).Item("Address") = Trim(txtAddress.Text)
                .Rows(0).Item("Phone1") = Trim(txtPhone1.Text)
                .Rows(0).Item("Phone2") = Trim(txtPhone2.Text)
                .Rows(0).Item("Fax1") = Trim(txtFax1.Text)
                .Rows(0).Item("Fax2") = Trim(txtFax2.Text)
                .Rows(0).Item("Email") = Trim(txtEmail.Text)
                .Rows(0).Item("BranchCategory") = Trim(cboBranchCategory.SelectedValue)
                ' Flags are stored as 1 or 0, matching the "= 1" tests that InsertData and
                ' InsertGrid use when reading them back.
                .Rows(0).Item("Active") = IIf(chkStsActive.Checked, 1, 0)
                .Rows(0).Item("FreeTax") = IIf(chkTax.Checked, 1, 0)
                .Rows(0).Item("OldBranchId") = Trim(txtOldBranchID.Text)
                ' This form always saves a lead time of 0.
                .Rows(0).Item("LeadTime") = 0
                ' Entry and update fields are both set to the current user and server time on
                ' every save, in add and in edit mode alike.
                .Rows(0).Item("EntryUser") = G_strUserID
                .Rows(0).Item("EntryDate") = pc_GetServerDateTime()
                .Rows(0).Item("UpdateUser") = G_strUserID
                .Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
            End With

            lo_datasetX = pc_GetDSTemplate("M_BranchDetail")
            lo_datasetZ = pc_GetDSTemplate("I_ItemDetail")

            ' If m_FormMode is neither value, no case runs and the function's implicit return
            ' value stays False, so btnSave reports "Save Fail".
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = lo_class.INSERT_BRANCH1(lo_dataset, lo_datasetX)
                Case FormModeEnum.Enum_Edit
                    SaveData = lo_class.UPDATE_BRANCH1(lo_dataset, lo_datasetX, lo_datasetZ)
            End Select

            lo_class = Nothing
            lo_dataset = Nothing
            lo_datasetX2 = Nothing
            lo_datasetZ = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            lo_class = Nothing
            lo_dataset = Nothing
            lo_datasetX2 = Nothing
            lo_datasetZ = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub frmMas_BranchST_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = 0 Then
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Places the save panel exactly over the button panel so SetObjectMode can swap them in place,
    ''' then starts blank in browse mode and wires keyboard helpers onto the tab pages' direct
    ''' children.
    ''' </summary>
    Private Sub frmMas_BranchST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim lo_Control As Control
        Try
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)

            For Each lo_Control In TabPBranch.Controls
                ' TextBox_GotFocus is attached to Click, so clicking a text box selects its whole
                ' text.
                If TypeOf lo_Control Is TextBox Then AddHandler CType(lo_Control, TextBox).Click, AddressOf TextBox_GotFocus
                If Not (TypeOf lo_Control Is Panel Or TypeOf lo_Control Is Label) Then
                    ' txtAddress is excluded, so pressing Enter there does not move focus to the
                    ' next control.
                    If lo_Control.Name <> "txtAddress" Then
                        AddHandler lo_Control.KeyDown, AddressOf Control_KeyDown
                    End If
                End If
            Next

            For Each lo_Control In TabPJdwl.Controls
                If Not (TypeOf lo_Control Is Panel Or TypeOf lo_Control Is Label) Then
                    AddHandler lo_Control.KeyDown, AddressOf Control_KeyDown
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Requires insert permission. The forced values for chkStsActive and chkTax are set after
    ''' SetObjectMode(False), which enables every non-text control; doing it the other way round
    ''' would re-enable them. A new branch is therefore always saved as active and not tax-free.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub

            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            SetObjectMode(False)
            ' Re-enabled because btnEdit disables it, and SetObjectMode never changes Enabled on
            ' text boxes.
            txtID.Enabled = True
            txtID.Focus()
            chkStsActive.Checked = True
            chkStsActive.Enabled = False
            chkTax.Checked = False
            chkTax.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Requires update permission and a loaded ID. InsertData reloads the record fresh before
    ''' unlocking the fields, and txtID is disabled so the key cannot change during an edit.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub

            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit

            InsertData()
            SetObjectMode(False)

            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' The confirmation text takes the name from column 3 of the grid's current row; with no
    ''' current row, the resulting exception is caught and shown. A False result from DELETE_BRANCH
    ''' is reported as the branch being in use. A successful delete refreshes the grid, which also
    ''' reloads the detail panel.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are you sure to Delete This Branch : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(3, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete Branch") = MsgBoxResult.Yes Then
                Dim lo_class As New clsMaster

                If lo_class.DELETE_BRANCH(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Branch can not Delete" & vbCr & "Branch had been used in other function", MsgBoxStyle.Information)
                End If

                lo_class = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Validation must pass before SaveData runs. After a successful save, btnCancel_Click returns
    ''' to browse mode and resets the mode, and InsertGrid then shows the saved data.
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
    ''' Discards any unsaved edits by reloading the grid's current row through
    ''' dg1_CurrentCellChanged, rather than keeping the typed values.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            txtID.Enabled = True
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Same as pressing Edit; the Nothing arguments are harmless because btnEdit_Click does not
    ''' read them.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnEdit_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Keeps txtID in step with column 2 of the grid's current row and reloads the details. txtID
    ''' is cleared first so that, when there is no current row, On Error Resume Next skips the
    ''' failing read and InsertData sees an empty ID and blanks the form instead of showing a stale
    ''' record.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next

        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)

        InsertData()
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
            ' Character code 13 is Enter, so pressing Enter in the search box runs the search.
            If Asc(e.KeyChar) = 13 Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' The sender is late-bound, so it works only for controls that expose SelectionStart,
    ''' SelectionLength and Text; here it is attached only to text boxes.
    ''' </summary>
    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Moves forward in tab order among tab-stop controls, including nested ones, and wraps
            ' from the last control back to the first.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub txtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone1.KeyPress, txtPhone2.KeyPress, txtFax1.KeyPress, txtFax2.KeyPress
        ' pc_InputPhone's result becomes Handled, so a True result stops the typed character from
        ' reaching the box.
        e.Handled = pc_InputPhone(e.KeyChar)
    End Sub
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Dim ln_index As Integer = e.RowIndex

        Try
            ' Column 0 shows the 1-based row number, so row index 4 shows 5. The header (index -1)
            ' is skipped, and the cell is written only when it differs, so repainting does not set
            ' it each time.
            If ln_index >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub


    Private Sub btnModify_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnModify.Click
    End Sub
    Private Sub btnOKEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOKEdit.Click
        Dim ln_index As Integer = 0
        Try
            ' The row is found from its displayed number in column 0 minus 1, relying on
            ' dg2_RowPrePaint's numbering, so a row showing 3 maps to index 2.
            ln_index = CInt(dg2.Item(0, dg2.CurrentRow.Index).Value) - 1
            dg2.Item(6, ln_index).Value = chkSO.Checked
            dg2.Item(7, ln_index).Value = chkPO.Checked
            dg2.Item(8, ln_index).Value = chkActive.Checked

            ' Closes the edit panel through the same path as Cancel once the check states are
            ' copied.
            btnCancelEdit_Click(btnCancelEdit, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Undoes the edit-panel state: re-enables the tab control and the save and cancel buttons,
    ''' hides the panel, and maps Esc back to btnCancel.
    ''' </summary>
    Private Sub btnCancelEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelEdit.Click
        Try
            TabCData.Enabled = True
            pnlEdit.Visible = False

            btnSave.Enabled = True
            btnCancel.Enabled = True
            Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub dg2_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dg2.CellDoubleClick
        Try
            btnModify_Click(btnModify, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg2_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg2.CurrentCellChanged
        On Error Resume Next
        txtIDItem.Text = ""
        ' Mirrors the item ID of dg2's current row; clearing first and On Error Resume Next leave
        ' it empty when there is no current row.
        txtIDItem.Text = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
    End Sub
    Private Sub dg2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dg2.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then btnModify_Click(btnModify, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg2_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Dim ln_index As Integer = e.RowIndex

        Try
            If ln_index >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub chkSO_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles chkSO.KeyPress
        Try
            ' Enter moves through the edit panel in the order chkSO, chkPO, chkActive, then the OK
            ' button.
            If Asc(e.KeyChar) = 13 Then chkPO.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub chkPO_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles chkPO.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then chkActive.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub chkActive_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles chkActive.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then btnOKEdit.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub dgZone_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dgZone.RowPrePaint
        Dim ln_index As Integer = e.RowIndex

        Try
            If ln_index >= 0 AndAlso Convert.ToString(dgZone.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dgZone.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub TabCData_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabCData.SelectedIndexChanged
        ' The zone and item tabs are loaded each time they are selected, using the ID currently in
        ' txtID.
        If TabCData.SelectedTab Is TabPZone Then
            InsertBranchZone()
        ElseIf TabCData.SelectedTab Is TabPItem Then
            InsertItemDetail()
        End If
    End Sub

    Private Sub btnReexportMaster_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReexportMaster.Click
        ' Requires update permission and a confirmation. It then runs the ReexportMasterData
        ' procedure with the branch ID and the current user, each passed through pc_StrToSQL. No
        ' success message is shown; only an exception is reported.
        If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub

        If MsgBox("Reexport branch master data : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reexport Master Data") = MsgBoxResult.Yes Then
            Try
                da_ExecSQL("exec ReexportMasterData " & pc_StrToSQL(txtID.Text) & "," & pc_StrToSQL(G_strUserID))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            End Try
        End If
    End Sub

End Class
