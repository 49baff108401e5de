''' <summary>
''' Maintains access groups and, for each group, a grid of per-menu rights (view, insert, update,
''' delete, print, approve, special) through clsMaster. Selecting a group in dg1 runs
''' dg1_CurrentCellChanged, which calls InsertData to fill the header fields and the dg2 rights
''' grid. Add and Edit refill dg2 and then call SetObjectMode(False) to unlock it. Save runs IsValid
''' and then SaveData, and Cancel returns the form to browse mode. m_FormMode and m_blnEdit are the
''' shared state that tells browse mode from editing, and editing code checks them.
''' </summary>
Public Class frmMas_AccessGroup
    ''' <summary>
    ''' Set to Enum_Add or Enum_Edit by the Add and Edit buttons. Cancel resets it to Nothing, which
    ''' is the enum's zero value, and the Activated handler treats that value as browse mode.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' True only while editing, because SetObjectMode sets it to the opposite of its argument.
    ''' dg2_CellValueChanged checks it so that filling the grid from code does not start the
    ''' header/detail tick cascade.
    ''' </summary>
    Private m_blnEdit As Boolean

    ''' <summary>
    ''' Clears only the ID, name and audit labels. The grids are refilled by separate methods.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""

            lblEntry.Text = ""
            lblUpdate.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True puts the form in browse mode (list and search enabled, fields and rights read-only,
    ''' save panel hidden). False puts it in edit mode and does the reverse.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)

        dg1.Enabled = pi_blnActive
        pnlBtn2.Visible = pi_blnActive

        txtSearch.Enabled = pi_blnActive
        btnSearch.Enabled = pi_blnActive

        ' Esc maps to Exit while browsing and to Cancel while editing, so pressing Esc during an
        ' edit abandons the changes instead of closing the form.
        If pi_blnActive = True Then
            CancelButton = btnExit
        Else
            CancelButton = btnCancel
        End If

        ' The search box's ReadOnly is the inverse of the other two fields, so only one of them is
        ' editable at any time.
        txtID.ReadOnly = pi_blnActive
        txtName.ReadOnly = pi_blnActive
        txtSearch.ReadOnly = Not pi_blnActive

        m_blnEdit = Not pi_blnActive

        ' Columns 3 to 9 hold the seven access checkboxes. Columns 0 to 2 (row kind, form name,
        ' display text) stay as the designer left them.
        dg2.Columns(3).ReadOnly = pi_blnActive
        dg2.Columns(4).ReadOnly = pi_blnActive
        dg2.Columns(5).ReadOnly = pi_blnActive
        dg2.Columns(6).ReadOnly = pi_blnActive
        dg2.Columns(7).ReadOnly = pi_blnActive
        dg2.Columns(8).ReadOnly = pi_blnActive
        dg2.Columns(9).ReadOnly = pi_blnActive

        ' pnlSave sits in pnlBtn2's place (see Load), so exactly one of the two button panels
        ' shows.
        pnlSave.Visible = Not pi_blnActive
    End Sub

    ''' <summary>
    ''' Reloads the group list, filtered by the trimmed search text that is passed as
    ''' GET_ACCESSGRP's fourth argument. Column 1 receives the ID, column 2 the name, and column 0
    ''' is numbered in RowPrePaint.
    ''' </summary>
    Private Sub InsertGrid()
        Dim i As Integer
        Dim ds As DataSet
        Dim clsMaster As New clsMaster
        Dim strSearch As String

        Try
            Me.Cursor = Cursors.WaitCursor

            strSearch = Trim(txtSearch.Text)
            ds = clsMaster.GET_ACCESSGRP("", "", "", strSearch)

            dg1.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Concatenating "" turns a DBNull field into an empty string before Trim
                        ' runs.
                        dg1(1, i).Value = Trim(.Rows(i)("AccessGroupID") & "")
                        dg1(2, i).Value = Trim(.Rows(i)("AccessGroupName") & "")
                    Next i
                End If
            End With

            ' Called directly so the detail panel always matches the row that is current after the
            ' refill. When the list is empty, this clears the details.
            dg1_CurrentCellChanged(dg1, Nothing)

            clsMaster = Nothing
            ds = Nothing

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds the rights grid for a new group from the full menu list, with every flag False. The
    ''' grouping works the same way as in InsertData.
    ''' </summary>
    Private Sub InsertGridMenuBlank()
        Dim i As Integer
        Dim j As Integer
        Dim ds As DataSet
        Dim clsMaster As New clsMaster
        Dim strModule As String

        Try
            ds = clsMaster.GET_ACCESSGRPDET_MENU()

            strModule = ""
            dg2.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    j = 0
                    For i = 0 To .Rows.Count - 1
                        ' A header row ("H", bold, module name in column 2, empty form name) is
                        ' added each time the module differs from the previous row's module. For
                        ' example, modules A, A, B produce H(A), D, D, H(B), D, which is five grid
                        ' rows, and j ends at 5. A module that appears in two separate runs gets
                        ' two headers.
                        If strModule <> Trim(.Rows(i)("Module")) Then
                            dg2.Rows.Add()
                            dg2(0, j).Value = "H"
                            dg2(1, j).Value = ""
                            dg2(2, j).Value = Trim(.Rows(i)("Module"))
                            ' j counts grid rows and i counts query rows. The two drift apart by
                            ' one for each header added, which is why cells are addressed with j.
                            dg2.Rows(j).DefaultCellStyle.Font = New Font(dg2.DefaultCellStyle.Font, FontStyle.Bold)
                            dg2(3, j).Value = False
                            dg2(4, j).Value = False
                            dg2(5, j).Value = False
                            dg2(6, j).Value = False
                            dg2(7, j).Value = False
                            dg2(8, j).Value = False
                            dg2(9, j).Value = False

                            strModule = Trim(.Rows(i)("Module"))

                            j = j + 1
                        End If

                        dg2.Rows.Add()
                        dg2(0, j).Value = "D"
                        dg2(1, j).Value = Trim(.Rows(i)("FormName"))
                        ' The eight spaces indent menu names under their module header. Column 1
                        ' keeps the bare FormName, which SaveData writes back.
                        dg2(2, j).Value = "        " & Trim(.Rows(i)("MenuName"))
                        dg2(3, j).Value = False
                        dg2(4, j).Value = False
                        dg2(5, j).Value = False
                        dg2(6, j).Value = False
                        dg2(7, j).Value = False
                        dg2(8, j).Value = False
                        dg2(9, j).Value = False

                        j = j + 1
                    Next i
                End If
            End With

            clsMaster = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the rights grid for editing the group in txtID, using the same header/detail layout as
    ''' InsertData. The flags come from GET_ACCESSGRPDETANDNEW. j starts at 0 as a local Integer.
    ''' </summary>
    Private Sub InsertGridMenu()
        Dim i As Integer
        Dim j As Integer
        Dim ds As DataSet
        Dim clsMaster As New clsMaster
        Dim strModule As String

        Try
            ds = clsMaster.GET_ACCESSGRPDETANDNEW(Trim(txtID.Text))

            strModule = ""
            dg2.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        If strModule <> Trim(.Rows(i)("Module")) Then
                            dg2.Rows.Add()
                            dg2(0, j).Value = "H"
                            dg2(1, j).Value = ""
                            dg2(2, j).Value = Trim(.Rows(i)("Module"))
                            dg2.Rows(j).DefaultCellStyle.Font = New Font(dg2.DefaultCellStyle.Font, FontStyle.Bold)
                            dg2(3, j).Value = False
                            dg2(4, j).Value = False
                            dg2(5, j).Value = False
                            dg2(6, j).Value = False
                            dg2(7, j).Value = False
                            dg2(8, j).Value = False
                            dg2(9, j).Value = False

                            strModule = Trim(.Rows(i)("Module"))

                            j = j + 1
                        End If

                        dg2.Rows.Add()
                        dg2(0, j).Value = "D"
                        dg2(1, j).Value = Trim(.Rows(i)("FormName"))
                        dg2(2, j).Value = "        " & Trim(.Rows(i)("MenuName"))
                        ' A stored value of exactly 1 shows as ticked, and any other value shows
                        ' as unticked.
                        dg2(3, j).Value = IIf(.Rows(i)("AccessView") = 1, True, False)
                        dg2(4, j).Value = IIf(.Rows(i)("AccessInsert") = 1, True, False)
                        dg2(5, j).Value = IIf(.Rows(i)("AccessUpdate") = 1, True, False)
                        dg2(6, j).Value = IIf(.Rows(i)("AccessDelete") = 1, True, False)
                        dg2(7, j).Value = IIf(.Rows(i)("AccessPrint") = 1, True, False)
                        dg2(8, j).Value = IIf(.Rows(i)("AccessApprove") = 1, True, False)
                        dg2(9, j).Value = IIf(.Rows(i)("AccessSpecial") = 1, True, False)

                        j = j + 1
                    Next i
                End If
            End With

            clsMaster = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Shows the group whose ID is in txtID. Clearing the fields first means that a blank ID, or an
    ''' ID with no matching record, leaves the panel empty rather than showing the previous group's
    ''' data.
    ''' </summary>
    Private Sub InsertData()
        Dim i As Integer
        Dim j As Integer
        Dim ds As DataSet
        Dim clsMaster As New clsMaster
        Dim strID As String
        Dim strModule As String

        Try
            strID = Trim(txtID.Text)

            txtName.Text = ""
            dg2.Rows.Clear()
            lblEntry.Text = ""
            lblUpdate.Text = ""

            ' A blank ID happens when dg1 has no current row, because dg1_CurrentCellChanged
            ' leaves txtID empty in that case.
            If Trim(strID) = "" Then
                Exit Sub
            End If

            ds = clsMaster.GET_ACCESSGRP(strID, "", "", "")

            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtName.Text = Trim(.Rows(0)("AccessGroupName") & "")

                    ' The audit labels are written only when the user field is neither null nor
                    ' blank. The dates use the pattern dd-MMM-yyyy HH:mm.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If

                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If

                End If
            End With

            ' Detail rights are read separately and laid out as module headers followed by menu
            ' rows. Header rows always start unticked, whatever their menus hold.
            ds = clsMaster.GET_ACCESSGRPDET(strID)
            strModule = ""
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        If strModule <> Trim(.Rows(i)("Module")) Then
                            dg2.Rows.Add()
                            dg2(0, j).Value = "H"
                            dg2(1, j).Value = ""
                            dg2(2, j).Value = Trim(.Rows(i)("Module"))
                            dg2.Rows(j).DefaultCellStyle.Font = New Font(dg2.DefaultCellStyle.Font, FontStyle.Bold)
                            dg2(3, j).Value = False
                            dg2(4, j).Value = False
                            dg2(5, j).Value = False
                            dg2(6, j).Value = False
                            dg2(7, j).Value = False
                            dg2(8, j).Value = False
                            dg2(9, j).Value = False

                            strModule = Trim(.Rows(i)("Module"))

                            j = j + 1
                        End If

                        dg2.Rows.Add()
                        dg2(0, j).Value = "D"
                        dg2(1, j).Value = Trim(.Rows(i)("FormName"))
                        dg2(2, j).Value = "        " & Trim(.Rows(i)("MenuName"))
                        dg2(3, j).Value = IIf(.Rows(i)("AccessView") = 1, True, False)
                        dg2(4, j).Value = IIf(.Rows(i)("AccessInsert") = 1, True, False)
                        dg2(5, j).Value = IIf(.Rows(i)("AccessUpdate") = 1, True, False)
                        dg2(6, j).Value = IIf(.Rows(i)("AccessDelete") = 1, True, False)
                        dg2(7, j).Value = IIf(.Rows(i)("AccessPrint") = 1, True, False)
                        dg2(8, j).Value = IIf(.Rows(i)("AccessApprove") = 1, True, False)
                        dg2(9, j).Value = IIf(.Rows(i)("AccessSpecial") = 1, True, False)

                        j = j + 1
                    Next i
                End If
            End With

            clsMaster = Nothing
            ds = Nothing

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Checks that the ID is filled, that the ID is not a duplicate (add mode only), and that the
    ''' name is filled, in that order. It shows a message and focuses the first field that fails.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim ds As DataSet
        Dim clsMaster As New clsMaster
        Dim strCaption As String

        strCaption = "Save Access Group"

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, strCaption)
                txtID.Focus()
                Return False
            End If

            ' Only new groups are checked for duplicates. In edit mode txtID is disabled, so the
            ' key cannot change.
            If m_FormMode = FormModeEnum.Enum_Add Then
                ds = clsMaster.GET_ACCESSGRP(Trim(txtID.Text))

                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, strCaption)

                    clsMaster = Nothing
                    ds = Nothing

                    txtID.Focus()
                    Return False
                End If
                clsMaster = Nothing
                ds = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, strCaption)
                txtName.Focus()
                Return False
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            ds = Nothing
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds one master row and one detail row per "D" grid row from empty table templates, then
    ''' inserts or updates according to m_FormMode. Any other mode leaves the result at its default
    ''' of False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ds As DataSet
        Dim dsDet As DataSet
        Dim clsMaster As New clsMaster
        Dim i As Integer
        Dim j As Integer

        Try
            Me.Cursor = Cursors.WaitCursor

            ' pc_GetDSTemplate supplies datasets shaped like the two tables, so the column names
            ' below must match those tables.
            ds = pc_GetDSTemplate("M_AksesGroup")
            dsDet = pc_GetDSTemplate("M_AksesGroupDetail")

            With ds.Tables(0)
                .Rows.Add()

                .Rows(0)("AccessGroupID") = Trim(txtID.Text)
                .Rows(0)("AccessGroupName") = Trim(txtName.Text)
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime()
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
            End With

            If dg2.RowCount > 0 Then
                j = 0
                With dsDet.Tables(0)
                    For i = 0 To dg2.RowCount - 1
                        ' Header rows exist only for display and are never saved. j indexes the
                        ' detail table separately from the grid row i.
                        If Trim(dg2(0, i).Value) = "D" Then
                            .Rows.Add()

                            .Rows(j)("AccessGroupID") = Trim(txtID.Text)
                            .Rows(j)("FormName") = Trim(dg2(1, i).Value)
                            ' Each checkbox is stored as 1 or 0, which matches the = 1 test used
                            ' when the grid is loaded.
                            .Rows(j)("AccessView") = IIf(dg2(3, i).Value = True, 1, 0)
                            .Rows(j)("AccessInsert") = IIf(dg2(4, i).Value = True, 1, 0)
                            .Rows(j)("AccessUpdate") = IIf(dg2(5, i).Value = True, 1, 0)
                            .Rows(j)("AccessDelete") = IIf(dg2(6, i).Value = True, 1, 0)
                            .Rows(j)("AccessPrint") = IIf(dg2(7, i).Value = True, 1, 0)
                            .Rows(j)("AccessApprove") = IIf(dg2(8, i).Value = True, 1, 0)
                            .Rows(j)("AccessSpecial") = IIf(dg2(9, i).Value = True, 1, 0)
                            .Rows(j)("UpdateUser") = G_strUserID
                            .Rows(j)("UpdateDate") = pc_GetServerDateTime()

                            j = j + 1
                        End If
                    Next i
                End With
            End If

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsMaster.INSERT_ACCESSGRP(ds, dsDet)

                Case FormModeEnum.Enum_Edit
                    SaveData = clsMaster.UPDATE_ACCESSGRP(ds, dsDet)

            End Select

            clsMaster = Nothing
            ds = Nothing

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            SaveData = False
        End Try
    End Function

#Region "FORM CONTROL"

    ''' <summary>
    ''' Checks the user's insert right on this form. It then blanks the fields and fills the menu
    ''' grid before SetObjectMode(False), so the fill runs while m_blnEdit is still False.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then
                Exit Sub
            End If

            InsertBlank()
            InsertGridMenuBlank()
            SetObjectMode(False)

            ' txtID may have been disabled by an earlier edit, so it is re-enabled here so a new
            ' key can be typed.
            txtID.Enabled = True
            txtID.Focus()

            lblMode.Text = "FORM MODE ADD NEW DATA"

            m_FormMode = FormModeEnum.Enum_Add
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when no group is selected. Otherwise it checks the update right, reloads the
    ''' rights grid and only then unlocks it, for the same reason as in Add.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Trim(txtID.Text) = "" Then Exit Sub

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then
                Exit Sub
            End If

            InsertGridMenu()
            SetObjectMode(False)

            ' The key is locked during an edit, because IsValid skips the duplicate check in edit
            ' mode.
            txtID.Enabled = False
            txtName.Focus()

            lblMode.Text = "FORM MODE EDIT DATA"

            m_FormMode = FormModeEnum.Enum_Edit

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected group after checking the delete right and asking for confirmation. A
    ''' False result from DELETE_ACCESSGRP is reported as the group being in use elsewhere.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim clsMaster As clsMaster

        If Trim(txtID.Text) = "" Then Exit Sub

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then
                Exit Sub
            End If

            ' The name in the prompt is read from dg1's current row, while the ID comes from
            ' txtID.
            If MsgBox("Are you sure to Delete This Access Group : " & Trim(txtID.Text) & " - " & Trim(dg1(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Access Group") = MsgBoxResult.Yes Then
                clsMaster = New clsMaster
                If clsMaster.DELETE_ACCESSGRP(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Access Group can not Delete" & vbCr & "Access Group had been used in other function", MsgBoxStyle.Information)
                End If

                clsMaster = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try

    End Sub

    ''' <summary>
    ''' Disposing the form closes it.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = True Then
                If SaveData() = True Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' A successful save returns to browse mode first, so that reloading the list
                    ' does not run the rights grid's edit handlers.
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
    ''' Returns to browse mode and reloads the current list row. This discards any unsaved changes
    ''' in the fields and the rights grid.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""

            SetObjectMode(True)

            txtID.Enabled = True

            ' SetObjectMode(True) runs first, so m_blnEdit is already False while dg2 is refilled
            ' here.
            dg1_CurrentCellChanged(dg1, Nothing)

            ' Nothing resets the mode to the enum's zero value, which the Activated handler treats
            ' as browse mode.
            m_FormMode = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

#End Region

#Region "TEXTBOX & COMBOBOX"

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnEdit_Click(btnEdit, Nothing)
    End Sub

    ''' <summary>
    ''' Copies the current row's ID into txtID and loads that group.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When dg1 has no current row, the ID line fails and is skipped. txtID stays empty, so
        ' InsertData just clears the panel.
        On Error Resume Next

        txtID.Text = ""
        txtID.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)

        InsertData()
    End Sub

    ''' <summary>
    ''' Enter moves focus from the ID to the name field.
    ''' </summary>
    Private Sub txtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtName.Focus()
        End If
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If Asc(e.KeyChar) = 13 Then
            dg2.Focus()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' In browse mode, every time the form is activated it reruns Load, which refreshes the list
    ''' and details. An add or edit in progress is left untouched.
    ''' </summary>
    Private Sub frmMas_AccessGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = Nothing Then

                frmMas_AccessGroup_Load(Nothing, Nothing)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Sets up browse mode and fills the list, which in turn loads the first group's details.
    ''' </summary>
    Private Sub frmMas_AccessGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The save panel is moved into the button panel's spot, because SetObjectMode shows
            ' only one of the two at a time.
            pnlSave.Top = pnlBtn2.Top
            lblMode.Text = ""

            InsertBlank()

            m_blnEdit = False
            SetObjectMode(True)

            InsertGrid()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Commits checkbox clicks right away, so CellValueChanged fires on each click instead of only
    ''' when the cell loses focus.
    ''' </summary>
    Private Sub EndEditMode(ByVal sender As Object, ByVal e As EventArgs) Handles dg2.CurrentCellDirtyStateChanged
        If dg2.IsCurrentCellDirty Then
            dg2.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Keeps module headers and their menu rows consistent for the column that was clicked, but
    ''' only while editing.
    ''' </summary>
    Private Sub dg2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellValueChanged
        Dim i As Integer
        Dim j As Integer

        If m_blnEdit = False Then
            Exit Sub
        End If

        If dg2.Rows.Count <= 0 Then
            Exit Sub
        End If

        Try
            ' On a header row, the new value is copied to every following detail row until the
            ' next header. For example, ticking View on H(A) in H(A), D, D, H(B) ticks View on the
            ' two A rows only.
            If Trim(dg2(0, dg2.CurrentRow.Index).Value) = "H" Then
                For i = dg2.CurrentRow.Index + 1 To dg2.Rows.Count - 1
                    If Trim(dg2(0, i).Value) = "H" Then
                        Exit For
                    Else
                        If CBool(dg2.CurrentCell.EditedFormattedValue) = True Then
                            dg2(dg2.CurrentCell.ColumnIndex, i).Value = True
                        Else
                            dg2(dg2.CurrentCell.ColumnIndex, i).Value = False
                        End If
                    End If
                Next i
            Else
                ' On a detail row, unticking clears that column on every header row from this row
                ' up to the top of the grid. Ticking a detail row changes no header.
                For j = dg2.CurrentRow.Index To 0 Step -1
                    If CBool(dg2.CurrentCell.EditedFormattedValue) = False Then
                        If Trim(dg2(0, j).Value) = "H" Then
                            dg2(dg2.CurrentCell.ColumnIndex, j).Value = False
                        End If
                    End If
                Next j
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps column 0 showing a 1-based row number. For example, row index 4 shows 5.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' The number is written only when it differs, so repaints do not keep changing the
                ' cell's value.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The search runs through InsertGrid, which reads txtSearch directly.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the search box runs the same search as the button.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
