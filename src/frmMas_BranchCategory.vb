''' <summary>
''' Master Branch Category list and detail form (code and name), in the style of the other code/name master forms.
''' </summary>
Public Class frmMas_BranchCategory
    ''' <summary>
    ''' Tracks the detail panel's state: Add or Edit while the save panel is shown, None while
    ''' browsing. IsValid and SaveData branch on it, and the Activated handler only reloads while it
    ''' is None.
    ''' </summary>
    Dim m_FormMode As FormModeEnum

#Region "Sub Procedure"
    ''' <summary>
    ''' Clears the detail fields and the audit labels. InsertData calls it first, so a code that is
    ''' not found leaves an empty detail panel rather than the previous record.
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
    ''' True puts the form in browse mode: the toolbar panel, search box and grid are usable, text
    ''' boxes are read-only and the other data controls are disabled. False is editing mode, with
    ''' the save panel shown in the toolbar's place and the inputs writable. Escape is mapped to
    ''' Exit while browsing and to Cancel while editing.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive

            For Each c As Control In pnlData2.Controls
                If TypeOf c Is TextBox Then
                    DirectCast(c, TextBox).ReadOnly = pi_blnActive
                End If
            Next

            For Each c As Control In pnlData2.Controls
                ' Labels and text boxes are skipped here. Text boxes were switched through
                ' ReadOnly above, so they stay focusable and selectable in browse mode.
                If Not (TypeOf c Is TextBox Or TypeOf c Is Label) Then
                    c.Enabled = Not pi_blnActive
                End If
            Next

            If pi_blnActive Then
                CancelButton = btnExit
            Else
                CancelButton = btnCancel
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid from the category lookup, filtered by the trimmed search text, and then
    ''' shows the details of whichever row is current. Column 0 is left empty here; the RowPrePaint
    ''' handler numbers it.
    ''' </summary>
    Private Sub InsertGrid()
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Dim l_Search As String
        Dim I As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            l_Search = Trim(txtSearch.Text)
            l_dsData = l_clsMaster.GET_BRANCHCATEGORY("", "", "", l_Search)
            dg1.Rows.Clear()
            With l_dsData.Tables(0)
                If .Rows.Count > 0 Then

                    For I = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1(1, I).Value = Trim((.Rows(I)("CategoryId") & ""))
                        dg1(2, I).Value = Trim((.Rows(I)("CategoryName") & ""))

                    Next
                End If
            End With

            ' Loads the current row's details. With an empty result there is no current row, so
            ' the handler leaves txtID empty and the detail panel ends up blank.
            dg1_CurrentCellChanged(dg1, Nothing)

            l_clsMaster = Nothing
            l_dsData = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            l_clsMaster = Nothing
            l_dsData = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the code in txtID and fills the detail fields and audit labels from the first
    ''' matching row.
    ''' </summary>
    Private Sub InsertData()
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Dim l_ID As String
        Dim l_Search As String
        Try
            ' The code must be read before InsertBlank, which clears txtID.
            l_ID = Trim(txtID.Text)
            InsertBlank()
            If l_ID = "" Then Exit Sub
            l_Search = Trim(txtSearch.Text)
            l_dsData = l_clsMaster.GET_BRANCHCATEGORY(l_ID, "", "", "")
            With l_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    txtID.Text = Trim((.Rows(0)("CategoryId") & ""))
                    txtName.Text = Trim((.Rows(0)("CategoryName") & ""))

                    ' An audit label is written only when its user is neither null nor blank, so a
                    ' record that was never updated shows no Update By line. Dates are shown as
                    ' day, abbreviated month, year and 24-hour time.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If

                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If

                End If
            End With

            l_clsMaster = Nothing
            l_dsData = Nothing
        Catch ex As Exception
            l_clsMaster = Nothing
            l_dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Function"
    ''' <summary>
    ''' Checks, in order, that the code is filled, that in Add mode the code does not exist yet, and
    ''' that the name is filled. The first failure shows a message, focuses the field concerned and
    ''' returns False; an exception also returns False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet

        Dim l_msg As String
        Try
            l_msg = "Save Branch Category"

            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, l_msg)
                txtID.Focus()
                Return False
            End If

            ' The duplicate lookup runs only when adding, because in Edit mode the code box is
            ' disabled and the key cannot change.
            If m_FormMode = FormModeEnum.Enum_Add Then
                l_dsData = l_clsMaster.GET_BRANCHCATEGORY(Trim(txtID.Text), "", "", "")
                With l_dsData.Tables(0)
                    If .Rows.Count > 0 Then
                        MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, l_msg)

                        l_clsMaster = Nothing
                        l_dsData = Nothing
                        txtID.Focus()
                        Return False
                    End If
                End With

                l_clsMaster = Nothing
                l_dsData = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, l_msg)
                txtName.Focus()
                Return False
            End If

        Catch ex As Exception
            l_clsMaster = Nothing
            l_dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds a one-row dataset from the M_BranchCategory template and passes it to the insert or
    ''' update call chosen by the form mode. Returns False when that call returns False or an
    ''' exception occurs, and restores the cursor on every path.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Dim l_tblData As DataTable

        Try
            Me.Cursor = Cursors.WaitCursor

            l_dsData = pc_GetDSTemplate("M_BranchCategory")
            l_tblData = l_dsData.Tables(0)

            l_tblData.Rows.Add()
            l_tblData.Rows(0)("CategoryId") = Trim(txtID.Text)
            l_tblData.Rows(0)("CategoryName") = Trim(txtName.Text)

            ' Both the entry pair and the update pair receive the current user and a server time,
            ' whichever mode is active.
            l_tblData.Rows(0)("EntryUser") = G_strUserID
            l_tblData.Rows(0)("EntryDate") = pc_GetServerDateTime()
            l_tblData.Rows(0)("UpdateUser") = G_strUserID
            l_tblData.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            l_tblData = Nothing

            ' Only Add and Edit reach the database; with any other mode no call is made and the
            ' function still returns True.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    If Not l_clsMaster.INSERT_BRANCHCATEGORY(l_dsData) Then Me.Cursor = Cursors.Default : Return False
                Case FormModeEnum.Enum_Edit
                    If Not l_clsMaster.UPDATE_BRANCHCATEGORY(l_dsData) Then Me.Cursor = Cursors.Default : Return False
            End Select

            l_clsMaster = Nothing
            l_dsData = Nothing

            Me.Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            l_clsMaster = Nothing
            l_dsData = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Re-runs the load routine on every activation while no add or edit is in progress, which
    ''' blanks the details and restores browse mode. During Add or Edit the typed data is left
    ''' alone.
    ''' </summary>
    Private Sub frmMas_BranchCategory_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then
                Call frmMas_BranchCategory_Load(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_BranchCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""

            InsertBlank()
            SetObjectMode(True)


            ' Every data-panel control except panels, labels and grids gets Enter-to-next-field
            ' handling. Removing the handler first keeps it attached only once, since the load
            ' routine runs again on each activation.
            For Each ctrl As Control In pnlData2.Controls
                If Not (TypeOf ctrl Is Panel Or TypeOf ctrl Is Label Or TypeOf ctrl Is DataGridView) Then
                    RemoveHandler ctrl.KeyDown, AddressOf Control_KeyDown
                    AddHandler ctrl.KeyDown, AddressOf Control_KeyDown
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Requires insert permission, then blanks the fields and opens them for a new code.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add


            InsertBlank()
            SetObjectMode(False)
            txtID.Enabled = True

            txtID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Requires update permission and a loaded record. The code box stays disabled so the key
    ''' cannot change, and save-and-next is hidden until Cancel restores it.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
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

    ''' <summary>
    ''' Requires delete permission and a loaded record. The confirmation takes the name from column
    ''' 2 of the grid's current row, and a False result from the delete call is reported as the
    ''' category being in use elsewhere.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub

            If MsgBox("Are you sure to Delete This Branch Category : " & Trim(txtID.Text) & " - " & Trim(dg1(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Branch Category") = MsgBoxResult.Yes Then
                Dim l_clsMaster As New clsMaster
                If l_clsMaster.DELETE_BRANCHCATEGORY(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Branch Category can not Delete" & Chr(13) & "Branch Category had been used in other function", MsgBoxStyle.Information)
                End If
                l_clsMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closes the form; through CancelButton this is also the Escape action in browse mode.
        Dispose()
    End Sub

    ''' <summary>
    ''' Saves and stays in Add mode for the next entry. InsertGrid reloads the list and fills the
    ''' details from the current row, so InsertBlank must come after it to leave the fields empty.
    ''' </summary>
    Private Sub btnSaveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    InsertGrid()
                    InsertBlank()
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
    ''' After a successful save, Cancel returns to browse mode and resets the mode to None;
    ''' InsertGrid then refreshes the list and shows the current row.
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
    ''' Leaves editing without saving: browse mode returns, save-and-next is restored and the
    ''' current grid row is reloaded, which discards typed changes. The mode is cleared last.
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

    ''' <summary>
    ''' A double-click goes through the same permission and empty-code checks as the Edit button.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Errors are skipped so that with no current row, as in an empty grid, the second assignment
    ''' fails quietly. txtID then stays empty and InsertData blanks the details.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    ''' <summary>
    ''' Keeps column 0 showing the 1-based row number; for example, row index 4 shows 5. The cell is
    ''' written only when its value differs, so an unchanged row is not rewritten on every paint.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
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
    ''' KeyPress reports the character, and the Enter character code 13 equals Keys.Enter, so
    ''' pressing Enter in the search box runs the search.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Call btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Moves focus forward to the next tab stop, including nested controls and wrapping around at
    ''' the end.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SelectNextControl(ActiveControl, True, True, True, True)
        End If
    End Sub
End Class
