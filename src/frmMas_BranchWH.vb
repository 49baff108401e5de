' Maintains warehouse branches in a browse/edit form: a searchable list of warehouses (dg1), a
' detail panel for the selected one, and a grid of store branches (dg2) with per-weekday flags
' linked to that warehouse. Selecting a dg1 row copies its ID into txtID and InsertData loads the
' panel and store links. Add and Edit switch the form to edit mode through SetObjectMode(False).
' Save runs IsValid, then SaveData builds master and detail DataSets from template tables and
' hands them to clsMaster. m_FormMode carries the current mode between the button handlers and
' decides both the duplicate check and insert versus update. An Excel import can mark stores and
' their day flags in dg2 before the user saves.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports Microsoft.Office.Interop
Public Class frmMas_BranchWH
    '===============================================
    'Procedure:     frmMas_BranchWH
    'Purpose:       DATA MASTER Branch
    '===============================================

#Region "Declaration"
    ''' <summary>
    ''' Set by btnAdd_Click and btnEdit_Click and reset by btnCancel_Click. IsValid checks for
    ''' duplicates only in Enum_Add, and SaveData picks INSERT_BRANCH1 or UPDATE_BRANCH1 from it.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' Filters the dg1 list in InsertGrid and is written as BranchType on save. The store list in
    ''' dg2 is queried with "STORE" instead.
    ''' </summary>
    Private m_strBranchType As String = "WAREHOUSE"
    ''' <summary>
    ''' Held at form level so the error path in btnOKImp_Click can still reach the workbook and
    ''' application that importExcel opened.
    ''' </summary>
    Dim xlApp As Excel.Application
    Dim xlWBook As Excel.Workbook
    Dim xlWSht As Excel.Worksheet
#End Region

#Region "Procedure"
    ''' <summary>
    ''' Clears every TextBox placed directly in pnlData2, rebinds the sub-region combo and empties
    ''' the audit labels. Controls nested deeper than pnlData2's own children are not reached by the
    ''' loop.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            Dim lObjCtl As Control
            For Each lObjCtl In pnlData2.Controls
                If TypeOf lObjCtl Is TextBox Then
                    CType(lObjCtl, TextBox).Text = ""
                End If
            Next
            ' Rebinding resets the combo's selection; InsertData sets it again afterwards by
            ' scanning the items.
            InsertObj()
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Binds cboSubRegion to the sub-regions returned with every filter empty. SubRegionName is
    ''' shown, and SubRegionID becomes SelectedValue, which SaveData writes into the master row.
    ''' </summary>
    Private Sub InsertObj()
        Dim clsMaster As New clsMaster
        Dim dsData As DataSet
        Try
            dsData = clsMaster.GET_SUBREGION("", "", "", "", "")
            cboSubRegion.DataSource = dsData.Tables(0)
            cboSubRegion.DisplayMember = "SubRegionName"
            cboSubRegion.ValueMember = "SubRegionID"
            clsMaster = Nothing
            dsData = Nothing
        Catch ex As Exception
            clsMaster = Nothing
            dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True gives browse mode: the button panel, search and list are usable, text boxes are
    ''' read-only, and the other controls in pnlData2 (combo, check box and similar) are disabled.
    ''' False reverses all of this and shows pnlSave in place of pnlBtn.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive
            Dim lObjCtl As Control
            For Each lObjCtl In pnlData2.Controls
                If TypeOf lObjCtl Is TextBox Then
                    CType(lObjCtl, TextBox).ReadOnly = pi_blnActive
                End If
            Next
            For Each lObjCtl In pnlData2.Controls
                ' TextBoxes are left out here because ReadOnly above already governs them. Labels
                ' and grids are left out so they keep their current Enabled state.
                If Not (TypeOf lObjCtl Is TextBox Or TypeOf lObjCtl Is Label Or TypeOf lObjCtl Is System.Windows.Forms.DataGridView) Then
                    lObjCtl.Enabled = Not pi_blnActive
                End If
            Next
            ' Escape maps to Exit while browsing and to Cancel while editing, so Escape never
            ' closes the form mid-edit.
            If pi_blnActive Then
                Me.CancelButton = btnExit
            Else
                Me.CancelButton = btnCancel
            End If

            ' The selection column of dg2 exists only in edit mode. The day columns become
            ' editable only in edit mode.
            dg2_Check.ReadOnly = pi_blnActive
            dg2_Check.Visible = Not pi_blnActive
            dg2_Monday.ReadOnly = pi_blnActive
            dg2_Tuesday.ReadOnly = pi_blnActive
            dg2_Wednesday.ReadOnly = pi_blnActive
            dg2_Thursday.ReadOnly = pi_blnActive
            dg2_Friday.ReadOnly = pi_blnActive
            dg2_Saturday.ReadOnly = pi_blnActive
            dg2_Sunday.ReadOnly = pi_blnActive
            btnImport.Visible = Not pi_blnActive
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
        ' Placed outside the Try, so the info tab is selected even if a step above raised an
        ' error.
        TabCData.SelectedTab = TabPInfo
    End Sub

    ''' <summary>
    ''' Reloads dg1 with warehouse branches whose data matches the trimmed search text. When
    ''' chkActiveOnly is checked, 1 is passed as the active filter; otherwise an empty string is
    ''' passed. Column 0 is left for the row number that dg1_RowPrePaint paints. Columns 1 to 3 get
    ''' the active flag, the ID and the name.
    ''' </summary>
    Private Sub InsertGrid()
        Dim clsMaster As New clsMaster
        Dim dsData As DataSet
        Dim lstrSearch As String
        Dim i As Int32
        Try
            Me.Cursor = Cursors.WaitCursor
            lstrSearch = Trim(txtSearch.Text)
            dsData = clsMaster.GET_BRANCH1("", IIf(chkActiveOnly.Checked, 1, ""), m_strBranchType, "", "", lstrSearch, "", "", False)
            dg1.Rows.Clear()
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Active = 1 shows as checked; any other value shows as unchecked.
                        dg1(1, i).Value = IIf(.Rows(i)("Active") = 1, True, False)
                        dg1(2, i).Value = Trim(.Rows(i)("BranchId"))
                        dg1(3, i).Value = Trim(.Rows(i)("BranchName"))
                    Next
                End If
            End With
            ' Called directly so the detail panel follows the refreshed list, since clearing and
            ' refilling the rows need not raise the current-cell event.
            dg1_CurrentCellChanged(dg1, Nothing)
            clsMaster = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            clsMaster = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Fills dg2 with every store branch, each unchecked and with all seven day flags False. Used
    ''' when adding a warehouse and before an Excel import, which then marks only the stores in the
    ''' file.
    ''' </summary>
    Private Sub InsertGridBranchBlank()
        Dim clsMaster As New clsMaster
        Dim dsData As DataSet
        Dim i As Int32
        Try
            dsData = clsMaster.GET_BRANCH1("", "", "STORE", "", "", "", "", "", False)
            dg2.Rows.Clear()
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2(0, i).Value = False
                        dg2(1, i).Value = Trim(.Rows(i)("BranchId"))
                        dg2(2, i).Value = Trim(.Rows(i)("BranchName"))
                        dg2(3, i).Value = False
                        dg2(4, i).Value = False
                        dg2(5, i).Value = False
                        dg2(6, i).Value = False
                        dg2(7, i).Value = False
                        dg2(8, i).Value = False
                        dg2(9, i).Value = False
                    Next
                End If
            End With
            clsMaster = Nothing
            dsData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            dsData = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills dg2 for the warehouse in txtID by calling GET_BRANCHDET1 with False. Column 0 comes
    ''' from STS, where 1 means checked. Columns 3 to 9 map Monday through Sunday, read from the
    ''' fields as named.
    ''' </summary>
    Private Sub InsertGridBranch()
        Dim clsMaster As New clsMaster
        Dim dsData As DataSet
        Dim i As Int32
        Try
            dsData = clsMaster.GET_BRANCHDET1(Trim(txtID.Text), False)
            dg2.Rows.Clear()
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2(0, i).Value = IIf(.Rows(i)("STS") = 1, True, False)
                        dg2(1, i).Value = Trim(.Rows(i)("BranchId"))
                        dg2(2, i).Value = Trim(.Rows(i)("BranchName"))
                        ' A day of 1 gives True. A null day is turned into 0 by pc_FixNull and
                        ' gives False, as does any other value.
                        dg2(3, i).Value = pc_FixNull(.Rows(i)("Monday"), 0) = 1
                        dg2(4, i).Value = pc_FixNull(.Rows(i)("Tuesday"), 0) = 1
                        dg2(5, i).Value = pc_FixNull(.Rows(i)("Wednesday"), 0) = 1
                        dg2(6, i).Value = pc_FixNull(.Rows(i)("Thurday"), 0) = 1
                        dg2(7, i).Value = pc_FixNull(.Rows(i)("Friday"), 0) = 1
                        dg2(8, i).Value = pc_FixNull(.Rows(i)("Saturday"), 0) = 1
                        dg2(9, i).Value = pc_FixNull(.Rows(i)("Sunday"), 0) = 1
                    Next
                End If
            End With
            Me.Cursor = Cursors.Default
            clsMaster = Nothing
            dsData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            dsData = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads the branch whose ID is in txtID into the panel, then lists its linked stores in dg2
    ''' through GET_BRANCHDET1 with True. The ID is captured before InsertBlank because InsertBlank
    ''' clears txtID. With an empty ID, the panel and dg2 are left blank.
    ''' </summary>
    Private Sub InsertData()
        Dim dsData As DataSet
        Dim i, j As Int32
        Dim clsMaster As New clsMaster
        Dim lstrID As String
        Try
            lstrID = Trim(txtID.Text)
            InsertBlank()
            dg2.Rows.Clear()
            If lstrID = "" Then Exit Sub
            ' The loop below writes each returned row into the same controls, so with several rows
            ' the last one shown wins.
            dsData = clsMaster.GET_BRANCH1(lstrID, "", "", "", "", "", "", "", False)
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        txtID.Text = Trim(.Rows(i)("BranchId") & "")
                        txtName.Text = Trim(.Rows(i)("BranchName") & "")
                        chkStsActive.Checked = IIf(.Rows(i)("Active") = 1, True, False)

                        txtPIC.Text = Trim(.Rows(i)("PIC") & "")
                        ' Selects each combo item in turn until SelectedValue equals the row's
                        ' SubRegionID. If no item matches, the last item stays selected.
                        For j = 0 To cboSubRegion.Items.Count - 1
                            cboSubRegion.SelectedIndex = j
                            If cboSubRegion.SelectedValue = .Rows(i)("SubRegionID") Then
                                Exit For
                            End If
                        Next
                        txtAddress.Text = Trim(.Rows(i)("Address") & "")
                        txtPhone1.Text = Trim(.Rows(i)("Phone1") & "")
                        txtPhone2.Text = Trim(.Rows(i)("Phone2") & "")
                        txtFax1.Text = Trim(.Rows(i)("Fax1") & "")
                        txtFax2.Text = Trim(.Rows(i)("Fax2") & "")
                        txtEmail.Text = Trim(.Rows(i)("Email") & "")
                        ' The audit label is filled only when the user field, with null mapped to
                        ' "", is non-empty. Otherwise it stays as InsertBlank left it.
                        If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                            lblEntry.Text = "Entry By : " & Trim(.Rows(i)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If

                        If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                            lblUpdate.Text = "Update By : " & Trim(.Rows(i)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If

                    Next
                End If
            End With

            dsData = clsMaster.GET_BRANCHDET1(lstrID, True)

            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        ' The check column is hidden in browse mode, so it is simply set False
                        ' here. InsertGridBranch, used for editing, sets it from STS.
                        dg2(0, i).Value = False
                        dg2(1, i).Value = Trim(.Rows(i)("BranchId"))
                        dg2(2, i).Value = Trim(.Rows(i)("BranchName"))
                        dg2(3, i).Value = pc_FixNull(.Rows(i)("Monday"), 0) = 1
                        dg2(4, i).Value = pc_FixNull(.Rows(i)("Tuesday"), 0) = 1
                        dg2(5, i).Value = pc_FixNull(.Rows(i)("Wednesday"), 0) = 1
                        dg2(6, i).Value = pc_FixNull(.Rows(i)("Thurday"), 0) = 1
                        dg2(7, i).Value = pc_FixNull(.Rows(i)("Friday"), 0) = 1
                        dg2(8, i).Value = pc_FixNull(.Rows(i)("Saturday"), 0) = 1
                        dg2(9, i).Value = pc_FixNull(.Rows(i)("Sunday"), 0) = 1
                    Next
                End If
            End With
            Me.Cursor = Cursors.Default
            clsMaster = Nothing
            dsData = Nothing
        Catch ex As Exception
            clsMaster = Nothing
            dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the ID first, then duplicates (add mode only), then the name. Any exception shows its
    ''' message and returns False, so Save does nothing.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim dsData As DataSet
        Dim clsMaster As New clsMaster
        Dim lstrCaption As String = "Save Branch"
        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, lstrCaption)
                txtID.Focus()
                Return False
            End If
            ' Duplicates are looked up only when adding. In edit mode txtID is disabled, so the
            ' key cannot change.
            If m_FormMode = FormModeEnum.Enum_Add Then
                '==== Cek Data Duplicate
                dsData = clsMaster.GET_BRANCH1(Trim(txtID.Text), "", "", "", "", "", "", "", False)
                If dsData.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, lstrCaption)
                    clsMaster = Nothing
                    dsData = Nothing
                    txtID.Focus()
                    Return False
                End If

                clsMaster = Nothing
                dsData = Nothing
            End If
            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, lstrCaption)
                txtName.Focus()
                Return False
            End If
        Catch ex As Exception
            clsMaster = Nothing
            dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds one M_Branch row from the panel and one M_BranchDetail row for each checked dg2 row.
    ''' Both sets go to INSERT_BRANCH1 in add mode, or to UPDATE_BRANCH1 together with the
    ''' I_ItemDetail template in edit mode. No rows are added to that template here. The result of
    ''' that call is returned; an exception shows its message and returns False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim dsMaster, dsDetail, dsItem As DataSet
        Dim tblMaster, tblDetail As DataTable
        Dim i, j As Int32
        Dim clsMaster As New clsMaster

        Try
            Me.Cursor = Cursors.WaitCursor
            ' pc_GetDSTemplate supplies a table with the target's columns. Exactly one row is
            ' added and filled below.
            dsMaster = pc_GetDSTemplate("M_Branch")
            tblMaster = dsMaster.Tables(0)

            tblMaster.Rows.Add()
            tblMaster.Rows(0)("BranchId") = Trim(txtID.Text)
            tblMaster.Rows(0)("BranchName") = Trim(txtName.Text)
            tblMaster.Rows(0)("BranchType") = m_strBranchType
            tblMaster.Rows(0)("PIC") = Trim(txtPIC.Text)
            ' SelectedValue holds the SubRegionID from the combo binding set up in InsertObj.
            tblMaster.Rows(0)("SubRegionID") = Trim(cboSubRegion.SelectedValue)
            tblMaster.Rows(0)("Address") = Trim(txtAddress.Text)
            tblMaster.Rows(0)("Phone1") = Trim(txtPhone1.Text)
            tblMaster.Rows(0)("Phone2") = Trim(txtPhone2.Text)
            tblMaster.Rows(0)("Fax1") = Trim(txtFax1.Text)
            tblMaster.Rows(0)("Fax2") = Trim(txtFax2.Text)
            tblMaster.Rows(0)("Email") = Trim(txtEmail.Text)
            ' Every branch saved from this form gets BranchCategory "DC", and LeadTime and FreeTax
            ' are fixed at 0 below.
            tblMaster.Rows(0)("BranchCategory") = "DC"
            tblMaster.Rows(0)("Active") = IIf(chkStsActive.Checked, 1, 0)
            tblMaster.Rows(0)("EntryUser") = G_strUserID
            ' Entry and update fields both get the current user and server time on every save,
            ' including in edit mode.
            tblMaster.Rows(0)("EntryDate") = pc_GetServerDateTime()
            tblMaster.Rows(0)("UpdateUser") = G_strUserID
            tblMaster.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            tblMaster.Rows(0)("LeadTime") = 0
            tblMaster.Rows(0)("FreeTax") = 0

            tblMaster = Nothing
            dsDetail = pc_GetDSTemplate("M_BranchDetail")
            dsItem = pc_GetDSTemplate("I_ItemDetail")
            If dg2.RowCount > 0 Then
                tblDetail = dsDetail.Tables(0)
                ' j counts only the checked rows, so detail rows stay contiguous. For example, if
                ' dg2 rows 0 and 2 are checked, they become detail rows 0 and 1.
                j = 0
                For i = 0 To dg2.RowCount - 1
                    ' Unchecked stores are left out, so the detail set holds only the store links
                    ' to keep.
                    If dg2(0, i).Value = True Then
                        tblDetail.Rows.Add(j)
                        tblDetail.Rows(j)("BranchWarehouseID") = Trim(txtID.Text)
                        tblDetail.Rows(j)("BranchStoreID") = Trim(dg2(1, i).Value)
                        tblDetail.Rows(j)("UpdateUser") = G_strUserID
                        tblDetail.Rows(j)("UpdateDate") = pc_GetServerDateTime()
                        ' Grid booleans are stored as 1 or 0.
                        tblDetail.Rows(j)("Monday") = IIf(CType(dg2(3, i).Value, Boolean), 1, 0)
                        tblDetail.Rows(j)("Tuesday") = IIf(CType(dg2(4, i).Value, Boolean), 1, 0)
                        tblDetail.Rows(j)("Wednesday") = IIf(CType(dg2(5, i).Value, Boolean), 1, 0)
                        tblDetail.Rows(j)("Thurday") = IIf(CType(dg2(6, i).Value, Boolean), 1, 0)
                        tblDetail.Rows(j)("Friday") = IIf(CType(dg2(7, i).Value, Boolean), 1, 0)
                        tblDetail.Rows(j)("Saturday") = IIf(CType(dg2(8, i).Value, Boolean), 1, 0)
                        tblDetail.Rows(j)("Sunday") = IIf(CType(dg2(9, i).Value, Boolean), 1, 0)
                        j = j + 1

                    End If
                Next
                tblDetail = Nothing
            End If
            ' In Enum_None neither case runs, and the function's implicit value False is returned.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsMaster.INSERT_BRANCH1(dsMaster, dsDetail)
                Case FormModeEnum.Enum_Edit
                    SaveData = clsMaster.UPDATE_BRANCH1(dsMaster, dsDetail, dsItem)
            End Select
            clsMaster = Nothing
            dsMaster = Nothing
            dsItem = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            clsMaster = Nothing
            dsMaster = Nothing
            dsItem = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region


#Region "Activated"
    Private Sub frmMas_BranchWH_Activated( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles MyBase.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Form Load"
    ''' <summary>
    ''' Centres the import panel and stacks pnlSave over pnlBtn, since SetObjectMode shows only one
    ''' of them at a time. It then clears the panel, enters browse mode and loads the list. Finally
    ''' it hooks Enter-to-next-control on the input controls of pnlData2.
    ''' </summary>
    Private Sub frmMas_BranchWH_Load( _
        ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Try
            ' Centring example: a form 800 wide and a panel 400 wide give X = (800 - 400) / 2 =
            ' 200.
            pnlImport.Location = New Point((Me.Width - pnlImport.Width) / 2, (Me.Height - pnlImport.Height) / 2)

            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()
            Dim lObjCtl As Control
            For Each lObjCtl In pnlData2.Controls
                If Not (TypeOf lObjCtl Is Panel Or TypeOf lObjCtl Is Label Or TypeOf lObjCtl Is System.Windows.Forms.DataGridView) Then
                    ' txtAddress is skipped, so Enter there is not turned into a move to the next
                    ' control.
                    If lObjCtl.Name <> "txtAddress" Then
                        AddHandler lObjCtl.KeyDown, AddressOf Control_KeyDown
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Button"
    ''' <summary>
    ''' Requires insert permission. The panel is cleared, dg2 gets every store unchecked, and the
    ''' active box is forced on and locked so a new branch starts active.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            InsertGridBranchBlank()
            SetObjectMode(False)
            txtID.Enabled = True
            txtID.Focus()
            chkStsActive.Checked = True
            chkStsActive.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Requires update permission. InsertData reloads the panel, then InsertGridBranch replaces dg2
    ''' with check states taken from STS. txtID is locked because the duplicate check runs only in
    ''' add mode.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub
            InsertData()
            InsertGridBranch()
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Requires delete permission and a loaded ID. The confirmation shows the ID and the name from
    ''' the current dg1 row. A False result from DELETE_BRANCH is reported as the branch being in
    ''' use elsewhere, and the list is reloaded only on success.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim clsMaster As clsMaster
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are you sure to Delete This Branch : " & Trim(txtID.Text) & " - " & Trim(dg1(3, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Branch") = MsgBoxResult.Yes Then
                clsMaster = New clsMaster
                If clsMaster.DELETE_BRANCH(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Branch can not Delete" & Chr(13) & "Branch had been used in other function", MsgBoxStyle.Information)
                End If
                clsMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' Disposing the form closes it.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Runs only when IsValid passes. If SaveData returns False, the form stays in edit mode so the
    ''' user can correct the data and save again.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' Returns to browse mode and reloads the panel from the row still selected in
                    ' dg1; the list itself is reloaded after that.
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
    ''' Discards edits by returning to browse mode and reloading the panel from the current dg1 row.
    ''' The mode is reset last.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            txtID.Enabled = True
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Double-click goes straight to Edit, with the same permission check.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnEdit_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Copies the ID from column 2 of the current dg1 row into txtID, and InsertData loads it. When
    ''' there is no current row, On Error Resume Next skips the failing copy, txtID stays empty, and
    ''' InsertData just blanks the panel.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(2, dg1.CurrentRow.Index).Value)

        InsertData()

    End Sub
#End Region


    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter in the search box runs the same search as the button.
            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next tab-stop control, searching nested controls and wrapping
    ''' around at the end.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(ActiveControl, True, True, True, True)
        End If
    End Sub
    Private Sub txtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone1.KeyPress, txtPhone2.KeyPress, txtFax1.KeyPress, txtFax2.KeyPress
        ' pc_InputPhone's result becomes Handled, so a True result drops the typed character.
        e.Handled = pc_InputPhone(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Writes the 1-based row number into column 0 just before each row is painted, only when it
    ''' differs. For example, row index 4 shows 5.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Import needs an ID and a name in the panel. The import panel opens with an empty path, and
    ''' focus goes to Browse.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            If txtID.Text = "" Then Exit Sub
            If txtName.Text = "" Then Exit Sub

            pnlImport.Visible = True
            txtFileExcel.Text = ""

            btnBrowseImp.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub importExcel(ByVal pi_str As String)
        Dim lstrCaption As String = "Import Excel File"
        Dim dsHead, dsDetail As DataSet
        Dim i As Int32
        Me.Cursor = Cursors.WaitCursor
        Dim clsMaster As clsMaster
        Try
            xlWBook = Nothing
            xlApp = New Excel.Application
            xlWBook = xlApp.Workbooks.Open(Trim(pi_str))
            xlWSht = xlWBook.Sheets(1)

            Dim lCol As Long = 1 'A = Nomor
            Dim lRow As Long = 2

            Dim tblDetail As DataTable
            i = 0
            dsHead = pc_GetDSTemplate("M_Branch")
            dsDetail = pc_GetDSTemplate("M_BranchDetail")
            ' Example: IDs in A2 to A4 with A5 blank give three detail rows, i = 0 to 2, and the
            ' loop ends at lRow 5.
            Do While Trim(xlWSht.Cells(lRow, 1).value) <> "" 'Kolom I.D : kosong
                tblDetail = dsDetail.Tables(0)
                tblDetail.Rows.Add(i)

                'M_BranchDetail

                tblDetail.Rows(i)("BranchWarehouseID") = Trim(txtID.Text)
                tblDetail.Rows(i)("BranchStoreID") = Trim(xlWSht.Cells(lRow, 1).value)
                tblDetail.Rows(i)("UpdateUser") = G_strUserID
                tblDetail.Rows(i)("UpdateDate") = pc_GetServerDateTime()
                ' Val reads the leading number of the cell, so "1" gives 1 and a blank or text
                ' cell gives 0. Only exactly 1 later shows as checked.
                tblDetail.Rows(i)("Monday") = Val(xlWSht.Cells(lRow, 3).value)
                tblDetail.Rows(i)("Tuesday") = Val(xlWSht.Cells(lRow, 4).value)
                tblDetail.Rows(i)("Wednesday") = Val(xlWSht.Cells(lRow, 5).value)
                tblDetail.Rows(i)("Thurday") = Val(xlWSht.Cells(lRow, 6).value)
                tblDetail.Rows(i)("Friday") = Val(xlWSht.Cells(lRow, 7).value)
                tblDetail.Rows(i)("Saturday") = Val(xlWSht.Cells(lRow, 8).value)
                tblDetail.Rows(i)("Sunday") = Val(xlWSht.Cells(lRow, 9).value)

                tblDetail = Nothing

                i = i + 1
                lRow = lRow + 1
            Loop
            insertdg2(dsDetail)

            dsDetail = Nothing

            xlWSht = Nothing

            Me.Cursor = Cursors.Default

            ' The workbook is closed and Excel quit on success as well; the catch block repeats
            ' this for failures.
            xlWBook.Close()
            xlApp.UserControl = True
            xlApp.Quit()
        Catch ex As Exception
            clsMaster = Nothing
            dsHead = Nothing
            xlWSht = Nothing
            If xlWBook IsNot Nothing Then xlWBook.Close()
            xlApp.UserControl = True
            xlApp.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' For each dg2 row, looks for file rows with the same store ID, trimming the file value before
    ''' comparing. On a match, it checks the row and copies its day flags. Stores not in the file
    ''' keep their state, which after InsertGridBranchBlank is unchecked. A store listed twice takes
    ''' the flags of its later file row.
    ''' </summary>
    Public Sub insertdg2(ByVal pi_dsData As DataSet)
        Dim clsMaster As New clsMaster
        Dim i, j As Integer
        Try
            With pi_dsData.Tables(0)
                For i = 0 To dg2.Rows.Count - 1
                    For j = 0 To .Rows.Count - 1
                        ' Store IDs in the file that match no dg2 row are ignored.
                        If dg2(1, i).Value = Trim(.Rows(j)("BranchStoreID")) Then
                            dg2(0, i).Value = True
                            dg2(3, i).Value = pc_FixNull(.Rows(j)("Monday"), 0) = 1
                            dg2(4, i).Value = pc_FixNull(.Rows(j)("Tuesday"), 0) = 1
                            dg2(5, i).Value = pc_FixNull(.Rows(j)("Wednesday"), 0) = 1
                            dg2(6, i).Value = pc_FixNull(.Rows(j)("Thurday"), 0) = 1
                            dg2(7, i).Value = pc_FixNull(.Rows(j)("Friday"), 0) = 1
                            dg2(8, i).Value = pc_FixNull(.Rows(j)("Saturday"), 0) = 1
                            dg2(9, i).Value = pc_FixNull(.Rows(j)("Sunday"), 0) = 1
                        End If
                    Next
                Next

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Builds one INSERT into M_BranchDetail per row, passing each value through pc_StrToSQL, and
    ''' joins the statements with SQL_DELI. It runs them in a single da_ExecSQL call, then clears
    ''' dg2 and reloads the branch through InsertData.
    ''' </summary>
    Public Sub INSERT_BRANCHDET(ByVal pi_dsData As DataSet)
        Dim strSQL As String = ""
        Dim j As Integer
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then 'adaaa datanya
                    For j = 0 To .Rows.Count - 1
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                        " INSERT INTO " & "M_BranchDetail" & "(" & "BranchWarehouseID" & ", " & "BranchStoreID" & ", " & "UpdateUser" & ", " & "UpdateDate" & ", " & "Monday" & ", " & "Tuesday" & ", " & "Wednesday" & ", " & "Thurday" & ", " & "Friday" & ", " & "Saturday" & ", " & "Sunday" & _
                        ") VALUES (" & pc_StrToSQL(.Rows(j)("BranchWarehouseID")) & ", " & pc_StrToSQL(.Rows(j)("BranchStoreID")) & ", " & pc_StrToSQL(.Rows(j)("UpdateUser")) & ", " & pc_StrToSQL(.Rows(j)("UpdateDate")) & ", " & pc_StrToSQL(.Rows(j)("Monday")) & ", " & pc_StrToSQL(.Rows(j)("Tuesday")) & ", " & pc_StrToSQL(.Rows(j)("Wednesday")) & ", " & pc_StrToSQL(.Rows(j)("Thurday")) & ", " & pc_StrToSQL(.Rows(j)("Friday")) & ", " & pc_StrToSQL(.Rows(j)("Saturday")) & ", " & pc_StrToSQL(.Rows(j)("Sunday")) & ")"
                    Next
                End If
            End With
            da_ExecSQL(strSQL)
            dg2.Rows.Clear()
            InsertData()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a path is given and that the file exists; either failure keeps the import panel
    ''' open with focus on Browse. On success, dg2 is reset to all stores unchecked so only stores
    ''' in the file end up checked, and then the panel is hidden.
    ''' </summary>
    Private Sub btnOKImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKImp.Click
        Dim lstrCaption As String = "Import Excel File"
        Dim lblnValid As Boolean
        Dim dsData As DataSet
        Dim clsMaster As clsMaster

        Try
            If Trim(txtFileExcel.Text) = "" Then
                MsgBox("File Location not Found", MsgBoxStyle.Information, lstrCaption)
                btnBrowseImp.Focus()
                Exit Sub
            ElseIf Not File.Exists(Trim(txtFileExcel.Text)) Then
                MsgBox("The File is not Exist" & Chr(13) & "Please configure again", MsgBoxStyle.Information, lstrCaption)
                btnBrowseImp.Focus()
                Exit Sub
            Else
                lblnValid = True
            End If


            If lblnValid Then
                InsertGridBranchBlank()
                ' importExcel catches its own errors, so the panel is hidden even when reading the
                ' file fails.
                importExcel(txtFileExcel.Text)
                pnlImport.Visible = False
            End If

        Catch ex As Exception
            clsMaster = Nothing
            dsData = Nothing
            xlWSht = Nothing
            xlWBook.Close()
            xlApp.UserControl = True
            xlApp.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Offers .xls* files first, and RestoreDirectory puts the working directory back after the
    ''' dialog. A chosen path goes to txtFileExcel, and focus moves to OK.
    ''' </summary>
    Private Sub btnBrowseImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseImp.Click
        Try

            ofdExcel.Filter = "Excel files (*.xls*)|*.xls*|All files (*.*)|*.*"
            ofdExcel.FilterIndex = 1
            ofdExcel.RestoreDirectory = True
            If ofdExcel.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtFileExcel.Text = ofdExcel.FileName
                btnOKImp.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the import panel without touching dg2.
    ''' </summary>
    Private Sub btnCancelImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelImp.Click
        Try
            pnlImport.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
