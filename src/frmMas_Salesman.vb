''' <summary>
''' Maintains salesman master records through a grid-plus-detail form that switches between a browse
''' state and an edit state. InsertGrid fills the grid from the search text, and each change of the
''' current cell copies the selected ID into txtID and lets InsertData load the full record into the
''' detail fields. Add and Edit record the mode in m_FormMode and unlock the fields; Save or Save
''' Next runs IsValid and then SaveData, which picks insert or update from that mode. Cancel
''' restores browse state, reloads the current row and resets the mode to None.
''' </summary>
Public Class frmMas_Salesman
    ''' <summary>
    ''' Add or Edit while the detail fields are unlocked, None while browsing; IsValid checks for
    ''' duplicate IDs only in Add, and SaveData uses it to choose insert or update.
    ''' </summary>
    Dim m_FormMode As FormModeEnum

    ''' <summary>
    ''' Clears the detail fields and both audit labels but leaves txtSearch alone, so the grid
    ''' filter survives a reset.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            txtKTPNo.Text = ""
            txtAddress.Text = ""
            txtEmail.Text = ""
            txtPhone1.Text = ""
            txtPhone2.Text = ""
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True gives browse state: button panel shown, search and grid usable, detail text boxes
    ''' read-only, and Escape mapped to Exit. False is the reverse, with Escape mapped to Cancel.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            Me.pnlBtn.Visible = pi_blnActive
            Me.txtSearch.Enabled = pi_blnActive
            Me.btnSearch.Enabled = pi_blnActive
            Me.dg1.Enabled = pi_blnActive

            Me.pnlSave.Visible = Not pi_blnActive
            ' Only direct children of pnlData2 are visited, so text boxes nested in an inner
            ' container are not switched.
            For Each obj As Control In pnlData2.Controls
                If TypeOf obj Is TextBox Then
                    DirectCast(obj, TextBox).ReadOnly = pi_blnActive
                End If
            Next

            For Each obj As Control In pnlData2.Controls
                ' Labels and text boxes are left enabled; text boxes are locked through ReadOnly
                ' instead, so their text stays readable in browse state.
                If Not (TypeOf obj Is TextBox Or TypeOf obj Is Label) Then
                    obj.Enabled = Not pi_blnActive
                End If
            Next

            If pi_blnActive Then
                Me.CancelButton = Me.btnExit
            Else
                Me.CancelButton = Me.btnCancel
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertGrid()
        Dim clsM As New clsMaster
        Dim DS As DataSet
        Dim strSearch As String

        Try
            Me.Cursor = Cursors.WaitCursor

            strSearch = Trim(txtSearch.Text)
            ' Only the fourth argument carries a value here, so an empty search text is passed
            ' through as an empty filter.
            DS = clsM.GET_SALESMAN("", "", "", strSearch)
            dg1.Rows.Clear()
            With DS.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Column 0 is left empty here; dg1_RowPrePaint fills it with the row
                        ' number.
                        dg1.Rows.Add()
                        dg1.Item(1, i).Value = Trim(.Rows(i).Item("SalesmanId"))
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("SalesmanName"))
                    Next
                End If
            End With

            ' Reloads the detail pane for whichever row is now current, so it never shows a record
            ' from before the refresh, for example one just deleted.
            dg1_CurrentCellChanged(dg1, Nothing)

            clsM = Nothing
            DS = Nothing
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            clsM = Nothing
            DS = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertData()
        Dim clsM As New clsMaster
        Dim DS As DataSet
        Dim strSelectID As String
        Dim strSearch As String

        Try
            ' The ID must be read before InsertBlank runs, because InsertBlank clears txtID.
            strSelectID = Trim(txtID.Text)

            InsertBlank()

            ' With no ID selected, the form stays blank.
            If strSelectID = "" Then Exit Sub

            strSearch = Trim(txtSearch.Text)

            DS = clsM.GET_SALESMAN(strSelectID, "", "", "")
            With DS.Tables(0)
                If .Rows.Count > 0 Then
                    ' Appending an empty string turns a DBNull column into text, so a null Email,
                    ' for instance, shows as an empty box.
                    txtID.Text = Trim((.Rows(0).Item("SalesmanId") & ""))
                    txtName.Text = Trim((.Rows(0).Item("SalesmanName") & ""))
                    txtKTPNo.Text = Trim((.Rows(0).Item("NoKTP") & ""))
                    txtAddress.Text = Trim((.Rows(0).Item("Address") & ""))
                    txtEmail.Text = Trim((.Rows(0).Item("Email") & ""))
                    txtPhone1.Text = Trim((.Rows(0).Item("Phone1") & ""))
                    txtPhone2.Text = Trim((.Rows(0).Item("Phone2") & ""))


                    ' An audit label is filled only when its user column holds a non-blank value;
                    ' otherwise it stays empty from InsertBlank.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & _
                        Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If

                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & _
                        Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If

                End If
            End With


            clsM = Nothing
            DS = Nothing

        Catch ex As Exception
            clsM = Nothing
            DS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order (ID present, ID not already stored in Add mode, name present) and stop
    ''' at the first failure, focusing the offending box. Any exception counts as invalid.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim clsM As New clsMaster
        Dim DS As DataSet
        Dim strCaption As String
        strCaption = "Save Salesman"

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, strCaption)
                txtID.Focus()
                Return False
            End If

            ' In Edit mode txtID is disabled, so the key cannot change and no duplicate lookup is
            ' needed.
            If m_FormMode = FormModeEnum.Enum_Add Then
                DS = clsM.GET_SALESMAN(Trim(txtID.Text), "", "", "")
                If DS.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, strCaption)
                    clsM = Nothing
                    DS = Nothing
                    txtID.Focus()
                    Return False
                End If
                clsM = Nothing
                DS = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, strCaption)
                txtName.Focus()
                Return False
            End If

        Catch ex As Exception
            clsM = Nothing
            DS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

        Return True
    End Function

    Private Function SaveData() As Boolean
        Dim clsM As New clsMaster
        Dim DS As DataSet
        Dim dt As DataTable

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Builds a one-row DataSet shaped like M_Salesman; the insert and update calls both
            ' receive this same row layout.
            DS = pc_GetDSTemplate("M_Salesman")
            dt = DS.Tables(0)

            dt.Rows.Add()
            dt.Rows(0).Item("SalesmanId") = Trim(txtID.Text)
            dt.Rows(0).Item("SalesmanName") = Trim(txtName.Text)
            dt.Rows(0).Item("NoKTP") = Trim(txtKTPNo.Text)
            dt.Rows(0).Item("Address") = Trim(txtAddress.Text)
            dt.Rows(0).Item("Email") = Trim(txtEmail.Text)
            dt.Rows(0).Item("Phone1") = Trim(txtPhone1.Text)
            dt.Rows(0).Item("Phone2") = Trim(txtPhone2.Text)
            ' Entry and update audit columns are filled with the current user and server time in
            ' both modes. The server time is fetched twice, so the two stamps may differ slightly.
            dt.Rows(0).Item("EntryUser") = G_strUserID
            dt.Rows(0).Item("EntryDate") = pc_GetServerDateTime()
            dt.Rows(0).Item("UpdateUser") = G_strUserID
            dt.Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
            dt = Nothing

            ' If the mode is neither Add nor Edit, no case runs and the function's implicit return
            ' value stays False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsM.INSERT_SALESMAN(DS)
                Case FormModeEnum.Enum_Edit
                    SaveData = clsM.UPDATE_SALESMAN(DS)
            End Select

            clsM = Nothing
            DS = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            clsM = Nothing
            DS = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function


    Private Sub frmMas_Salesman_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_Salesman_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Both button panels share one position and SetObjectMode shows only one of them at a
            ' time, so they swap in place.
            Me.pnlSave.Top = Me.pnlBtn.Top
            Me.lblMode.Text = ""

            InsertBlank()
            SetObjectMode(True)
            InsertGrid()

            ' Wires Enter-to-next-field navigation for the direct input children of pnlData2,
            ' skipping panels, labels and grids.
            For Each obj As Control In Me.pnlData2.Controls
                If Not (TypeOf obj Is Panel Or TypeOf obj Is Label Or TypeOf obj Is DataGridView) Then
                    AddHandler obj.KeyDown, AddressOf Control_KeyDown
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            ' The permission check runs before any state changes, so a refused user leaves the
            ' form untouched.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub

            Me.lblMode.Text = "FORM MODE ADD NEW DATA"
            Me.m_FormMode = FormModeEnum.Enum_Add

            InsertBlank()
            SetObjectMode(False)
            ' txtID must be re-enabled here because btnEdit_Click disables it.
            txtID.Enabled = True
            txtID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub

            ' Edit needs a loaded record. An empty grid leaves txtID blank, and this returns
            ' without changing mode.
            If Trim(txtID.Text) = "" Then Exit Sub

            Me.lblMode.Text = "FORM MODE EDIT DATA"
            Me.m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            ' Save Next is available only when adding; btnCancel_Click makes it visible again.
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False
            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub

            If Trim(txtID.Text) = "" Then Exit Sub

            ' The name in the prompt comes from grid column 2 of the current row, while the ID
            ' comes from txtID.
            If MsgBox("Are you sure to Delete This Salesman : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Salesman") = MsgBoxResult.Yes Then
                Dim MST As New clsMaster
                If MST.DELETE_SALESMAN(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    ' After a delete, rebuilding the grid also reloads the detail pane, or blanks
                    ' it when no rows remain.
                    InsertGrid()
                Else
                    ' Any False result from the delete call is reported to the user as the record
                    ' being in use.
                    MsgBox("Salesman can not Delete" & vbCr & "Salesman had been used in other function", MsgBoxStyle.Information)
                End If
                MST = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Dispose()
    End Sub

    Private Sub btnSaveNext_Click(sender As Object, e As EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() Then
                ' The form stays in Add mode. The grid refresh loads the current row into the
                ' fields, so InsertBlank must run after it to leave an empty entry for the next
                ' record.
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

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    InsertGrid()
                    ' Reuses the Cancel handler to return to browse state once the record is
                    ' saved.
                    btnCancel_Click(btnCancel, Nothing)
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            Me.lblMode.Text = ""
            ' Restores Save Next, which Edit hides, and reloads the current row so that unsaved
            ' typing is discarded.
            SetObjectMode(True)
            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True
            txtID.Enabled = True
            dg1_CurrentCellChanged(dg1, Nothing)
            ' The mode is reset last, after the grid reload, so the form never shows browse state
            ' while still in Add or Edit mode.
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-clicking goes through the normal Edit path, including its permission check
            ' and its empty-ID exit.
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged
        ' When the grid has no current row, CurrentRow is Nothing and reading its index raises an
        ' error. Execution then resumes with txtID still empty, so InsertData blanks the form.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)

        InsertData()
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number into column 0 only when it differs, so repaints do
                ' not rewrite unchanged cells; row index 4, for example, shows 5.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' The Enter character code and Keys.Enter share the value 13, so this comparison
            ' detects the Enter key.
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Moves forward through tab-stop controls, including nested ones, and wraps around
            ' after the last control.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub txtPhone1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhone1.KeyPress
        Try
            ' Enter is passed through unfiltered so Control_KeyDown can still move focus. Any
            ' other character is suppressed whenever pc_InputPhone returns True.
            If Asc(e.KeyChar) <> Keys.Enter Then
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPhone2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhone2.KeyPress
        Try
            If Asc(e.KeyChar) <> Keys.Enter Then
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class
