''' <summary>
''' Maintains item group master records: dg1 lists groups filtered by txtSearch, and moving its
''' current cell loads that group's fields and member items into the detail panel. btnAdd and
''' btnEdit switch the form to entry mode through SetObjectMode(False) and fill dg2 with checkable
''' item rows. btnSave and btnSaveNext run IsValid, then SaveData builds a group row plus one
''' grouping row per checked item and hands both to clsMaster. m_FormMode is the shared state that
''' decides the duplicate check, which save call runs, and whether Activated reloads the form.
''' btnCancel returns to browse mode by reloading the current dg1 row.
''' </summary>
Public Class frmMas_ItemGroup

#Region "Variable"
    ''' <summary>
    ''' btnAdd sets this to Enum_Add and btnEdit to Enum_Edit, and btnCancel sets it back to
    ''' Enum_None. IsValid checks for duplicates only under Enum_Add. SaveData chooses insert or
    ''' update from it, and Activated reruns Load while it equals Enum_None.
    ''' </summary>
    Private m_FormMode As FormModeEnum
#End Region

#Region "Subroutine/Function"
    ''' <summary>
    ''' Clears only the detail fields, including txtID. Callers clear dg2 themselves when they need
    ''' to.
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
    ''' True gives browse mode: the button panel shows, search and dg1 are usable, pnlData2 text
    ''' boxes are read-only, the check column is hidden and Escape maps to btnExit. False gives
    ''' entry mode: pnlSave shows and Escape maps to btnCancel. Only direct children of pnlData2 are
    ''' touched.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive

            pnlSave.Visible = Not pi_blnActive

            For Each oCtl As Control In pnlData2.Controls
                If TypeOf oCtl Is TextBox Then
                    CType(oCtl, TextBox).ReadOnly = pi_blnActive
                End If
            Next

            For Each oCtl As Control In pnlData2.Controls
                ' Text boxes are excluded here, so they stay enabled and are locked only through
                ' ReadOnly above. Labels and grids are also left alone, so dg2 stays scrollable in
                ' browse mode.
                If Not (TypeOf oCtl Is TextBox Or TypeOf oCtl Is Label Or TypeOf oCtl Is DataGridView) Then
                    oCtl.Enabled = Not pi_blnActive
                End If
            Next
            ' Hiding the check column in browse mode makes dg2 a plain list of the group's items.
            dg2_Check.ReadOnly = pi_blnActive
            dg2_Check.Visible = Not pi_blnActive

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
    ''' Refills dg1 from GET_ITEMGROUP, passing the trimmed search text as the fourth argument and
    ''' blanks elsewhere. Column 0 is left empty because dg1_RowPrePaint numbers the rows.
    ''' </summary>
    Private Sub InsertGrid()
        Dim clsMaster As clsMaster = New clsMaster
        Dim sTVP_TXT As String
        Dim ds As DataSet
        Dim i As Integer
        Try
            Cursor = Cursors.WaitCursor
            sTVP_TXT = Trim(txtSearch.Text)

            ds = clsMaster.GET_ITEMGROUP("", "", "", sTVP_TXT)

            dg1.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemGroupID"))
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemGroupName"))
                    Next

                End If
            End With
            ' Loads the detail panel for whichever row is now current. If the list came back
            ' empty, the handler's lookup fails under On Error Resume Next, txtID stays empty and
            ' InsertData just blanks the panel.
            dg1_CurrentCellChanged(dg1, Nothing)
            clsMaster = Nothing
            ds = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            clsMaster = Nothing
            ds = Nothing
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Used for Add: lists items from GET_ITEM, with 1 as the second argument, all unchecked, so a
    ''' new group starts with no members ticked.
    ''' </summary>
    Private Sub InsertGridItemBlank()
        Dim clsMaster As clsMaster = New clsMaster
        Dim ds As DataSet
        Dim i As Integer
        Try
            ds = clsMaster.GET_ITEM("", 1, "", "", "", "", "", "", "", "", "", "")

            dg2.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(0, i).Value = False
                        dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemId"))
                        dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                    Next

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
    ''' Used for Edit: replaces the read-only member list with the full checkable list for the group
    ''' in txtID.
    ''' </summary>
    Private Sub InsertGridItem()
        Dim clsMaster As clsMaster = New clsMaster
        Dim ds As DataSet
        Dim i As Integer
        Try
            ds = clsMaster.GET_ITEMGRPING(Trim(txtID.Text), 0)

            dg2.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        ' Rows whose STS equals 1 come up ticked, and any other STS value comes up
                        ' unticked. The ticks are what SaveData later turns into grouping rows.
                        dg2.Item(0, i).Value = IIf((.Rows(i).Item("STS") = 1), True, False)
                        dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemId"))
                        dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                    Next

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
    ''' Browse-mode loader that shows the group whose ID is in txtID, with its audit labels and
    ''' member items.
    ''' </summary>
    Private Sub InsertData()
        Dim clsMaster As clsMaster = New clsMaster
        Dim skey As String
        Dim sFilterBy As String
        Dim ds As DataSet
        Dim i As Integer

        Try
            ' The key must be read before InsertBlank, because InsertBlank empties txtID.
            skey = Trim(txtID.Text)
            InsertBlank()
            dg2.Rows.Clear()
            ' An empty key leaves the panel blank with no items, which is how an empty dg1 is
            ' shown.
            If skey = "" Then
                Exit Sub
            End If
            sFilterBy = Trim(txtSearch.Text)

            ds = clsMaster.GET_ITEMGROUP(skey, "", "", "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' If no row matches, txtID stays blank because InsertBlank already cleared it.
                    txtID.Text = Trim(.Rows(0).Item("ItemGroupID"))
                    txtName.Text = Trim(.Rows(0).Item("ItemGroupName"))
                    ' The audit label is written only when the user value is non-blank after
                    ' pc_FixNull. The date is shown as day, abbreviated month, four-digit year and
                    ' 24-hour time.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            ' The check value is False because the check column is hidden in browse mode. Ticks
            ' matter only after InsertGridItem reloads dg2 for editing.
            ds = clsMaster.GET_ITEMGRPING(skey, True)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(0, i).Value = False
                        dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemId"))
                        dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                    Next
                End If
            End With

            clsMaster = Nothing
            ds = Nothing
        Catch ex As Exception
            clsMaster = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order: ID filled, then (in Add mode only) ID not already returned by
    ''' GET_ITEMGROUP, then name filled. The first failure shows a message, focuses its field and
    ''' returns False, and an exception also returns False. Edit mode skips the duplicate check
    ''' because txtID is disabled there.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim clsMaster As clsMaster = New clsMaster
        Dim ds As DataSet
        Dim smsg As String = "Save Item Group"
        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, smsg)
                txtID.Focus()
                Return False
            End If

            If m_FormMode = FormModeEnum.Enum_Add Then
                ds = clsMaster.GET_ITEMGROUP(Trim(txtID.Text), "", "", "")
                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, smsg)
                    clsMaster = Nothing
                    ds = Nothing
                    txtID.Focus()
                    Return False
                End If
                clsMaster = Nothing
                ds = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, smsg)
                txtName.Focus()
                Return False
            End If

        Catch ex As Exception
            clsMaster = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds a one-row header dataset from the "I_ItemGroup" template and a detail dataset from
    ''' "I_ItemGrouping", then passes both to INSERT_ITEMGROUP or UPDATE_ITEMGROUP according to
    ''' m_FormMode. With any other mode the function's return variable is never assigned, so it
    ''' returns False.
    ''' </summary>
    Private Function SaveData() As Boolean

        Dim ds As DataSet
        Dim dsI_ItemGroupingAddItem As DataSet
        Dim i As Integer
        Dim iAddItem As Integer

        Dim clsMaster As clsMaster = New clsMaster
        Try
            Cursor = Cursors.WaitCursor
            ds = pc_GetDSTemplate("I_ItemGroup")
            dsI_ItemGroupingAddItem = pc_GetDSTemplate("I_ItemGrouping")
            With ds.Tables(0)
                .Rows.Add()
                .Rows(0).Item("ItemGroupID") = Trim(txtID.Text)
                .Rows(0).Item("ItemGroupName") = Trim(txtName.Text)
                .Rows(0).Item("EntryUser") = G_strUserID
                ' Entry and update stamps are both filled, and pc_GetServerDateTime is called
                ' separately for each.
                .Rows(0).Item("EntryDate") = pc_GetServerDateTime()
                .Rows(0).Item("UpdateUser") = G_strUserID
                .Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
            End With

            If dg2.RowCount > 0 Then
                With dsI_ItemGroupingAddItem.Tables(0)
                    iAddItem = 0
                    For i = 0 To dg2.RowCount - 1
                        ' Only ticked rows become detail rows, packed by iAddItem. For example,
                        ' with grid rows 0 and 2 ticked out of three, the table gets two rows and
                        ' grid row 2 lands at index 1.
                        If dg2.Item(0, i).Value = True Then
                            .Rows.Add(iAddItem)
                            .Rows(iAddItem).Item("ItemGroupID") = Trim(txtID.Text)
                            .Rows(iAddItem).Item("ItemId") = Trim(dg2.Item(1, i).Value)
                            .Rows(iAddItem).Item("UpdateUser") = G_strUserID
                            .Rows(iAddItem).Item("UpdateDate") = pc_GetServerDateTime()
                            iAddItem += 1
                        End If
                    Next
                End With
            End If

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsMaster.INSERT_ITEMGROUP(ds, dsI_ItemGroupingAddItem)
                Case FormModeEnum.Enum_Edit
                    SaveData = clsMaster.UPDATE_ITEMGROUP(ds, dsI_ItemGroupingAddItem)
            End Select

            clsMaster = Nothing
            ds = Nothing
            Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            clsMaster = Nothing
            ds = Nothing
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function
#End Region

#Region "Form Event"
    ''' <summary>
    ''' Runs on every activation while in browse mode, so returning to the form re-queries the list.
    ''' In Add or Edit it does nothing, which keeps unsaved input.
    ''' </summary>
    Private Sub frmMas_ItemGroup_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then frmMas_ItemGroup_Load(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Placing pnlSave at pnlBtn's top lets the two panels swap in the same spot. RemoveHandler
    ''' before AddHandler keeps repeated Load calls from Activated from attaching Control_KeyDown
    ''' more than once.
    ''' </summary>
    Private Sub frmMas_ItemGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()
            For Each oCtl As Control In pnlData2.Controls
                If Not (TypeOf oCtl Is Panel Or TypeOf oCtl Is Label Or TypeOf oCtl Is DataGridView) Then
                    RemoveHandler oCtl.KeyDown, AddressOf Control_KeyDown
                    AddHandler oCtl.KeyDown, AddressOf Control_KeyDown
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Button Event"
    ''' <summary>
    ''' Needs Insert permission from pc_IsUserValid. It then clears the panel, lists all items
    ''' unticked and opens entry mode with txtID editable for the new key.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then
                Exit Sub
            End If
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            InsertGridItemBlank()
            SetObjectMode(False)
            txtID.Enabled = True
            txtID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Needs Update permission and a loaded group. InsertGridItem runs first so dg2 holds the
    ''' checkable list before entry mode shows the check column.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If
            InsertGridItem()
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            ' btnSaveNext is hidden in Edit because it resets the panel for another new entry.
            ' btnCancel shows it again.
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False
            txtID.Enabled = False
            txtName.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Needs Delete permission and a loaded group. The confirmation text takes the name from column
    ''' 2 of dg1's current row.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim clsMaster As clsMaster
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            If MsgBox("Are you sure to Delete This Item Group : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Item Group") = MsgBoxResult.Yes Then
                clsMaster = New clsMaster
                ' A False result is reported to the user as the group being in use elsewhere. On
                ' success the list is reloaded, which also reloads the panel.
                If clsMaster.DELETE_ITEMGROUP(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Item Group can not Delete" & vbCr & "Item Group had been used in other function", MsgBoxStyle.Information)
                End If
                clsMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' After a successful save the form stays in Add mode. InsertGrid reloads the panel from dg1's
    ''' current row, so InsertBlank and InsertGridItemBlank must come after it to leave an empty
    ''' entry for the next group.
    ''' </summary>
    Private Sub btnSaveNext_Click(sender As Object, e As EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    InsertGrid()
                    InsertBlank()
                    InsertGridItemBlank()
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
    ''' btnCancel_Click runs first to return to browse mode and Enum_None, then InsertGrid refreshes
    ''' the list and the shown detail.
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
    ''' Discards entry-mode input by reloading the current dg1 row into the panel. m_FormMode is
    ''' reset last, after the reload.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True
            txtID.Enabled = True
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "DataGridView Event"
    ''' <summary>
    ''' A double-click opens the current row in Edit mode, subject to the same permission check.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' txtID is cleared first, so if dg1 has no current row the failing lookup is skipped.
        ' InsertData then sees an empty key and blanks the panel.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    ''' <summary>
    ''' Writes the 1-based row number into column 0, for example 5 for row index 4. It writes only
    ''' when the value differs, and header paints with negative indexes are skipped.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Search/Filter"
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character 13 is Enter, which runs the same search as btnSearch.
            If Asc(e.KeyChar) = 13 Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Enter As Tab"

    ''' <summary>
    ''' Attached in Load to pnlData2 input controls. Enter moves focus to the next tab-stop control,
    ''' wrapping at the end and including nested controls.
    ''' </summary>
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

#End Region
End Class
