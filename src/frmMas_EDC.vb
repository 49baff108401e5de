''' <summary>
''' Maintains the list of EDC records through one form that switches between a browse mode and an
''' entry mode. In browse mode, a grid shows records matching the search text, and moving between
''' rows loads that record's details into the fields below. Add, Edit and Delete check the user's
''' permission first; Add and Edit then unlock the fields. Saving runs IsValid and then SaveData,
''' and the mode held in m_FormMode decides whether the record is inserted or updated. All reads and
''' writes go through the GET, INSERT, UPDATE and DELETE methods of clsMaster.
''' </summary>
Public Class frmMas_EDC
    ''' <summary>
    ''' Enum_None while browsing, Enum_Add or Enum_Edit while entering. IsValid reads it to run the
    ''' duplicate check only on Add, SaveData reads it to choose insert or update, and the Activated
    ''' handler reads it to reload only when it is None.
    ''' </summary>
    Dim m_FormMode As FormModeEnum

    ''' <summary>
    ''' The active box defaults to checked, so a new record starts active. InsertData calls this
    ''' first, so a key with no matching row leaves every field blank.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            chkStsActive.Checked = True
            lblEntry.Text = ""
            lblUpdate.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True gives browse mode: the button panel shows, search and grid work, and text boxes are
    ''' read-only. False gives entry mode: the save panel shows and the fields become editable.
    ''' CancelButton maps Escape to Exit when browsing and to Cancel when entering.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive

            For Each ctl As Control In pnlData2.Controls
                If TypeOf ctl Is TextBox Then
                    DirectCast(ctl, TextBox).ReadOnly = pi_blnActive
                End If
            Next

            ' Text boxes and labels are skipped here; every other control in pnlData2 takes the
            ' opposite of the flag.
            For Each ctl As Control In pnlData2.Controls
                If Not (TypeOf ctl Is TextBox Or TypeOf ctl Is Label) Then
                    ctl.Enabled = Not pi_blnActive
                End If
            Next

            chkStsActive.Enabled = Not pi_blnActive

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
    ''' Rebuilds the grid from scratch, passing only the trimmed search text as the fourth filter of
    ''' GET_EDC. An Active value of 1 becomes a ticked cell, and any other value becomes unticked.
    ''' </summary>
    Private Sub InsertGrid()

        Dim objData As New clsMaster
        Dim dsData As DataSet
        Dim vl_strSearch As String
        Dim i As Integer

        Try
            Cursor = Cursors.WaitCursor

            vl_strSearch = Trim(txtSearch.Text)

            dsData = objData.GET_EDC("", "", "", vl_strSearch, False)

            dg1.Rows.Clear()

            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1(dg1_Actv.Index, i).Value = IIf(.Rows(i).Item("Active") = 1, True, False)
                        dg1(dg1_Id.Index, i).Value = Trim(.Rows(i).Item("EDCId"))
                        dg1(dg1_Name.Index, i).Value = Trim(.Rows(i).Item("EDCName"))
                    Next
                End If
            End With

            ' The handler is called directly so the detail fields follow the current row after the
            ' refill. With an empty grid, CurrentRow is Nothing, On Error Resume Next skips the
            ' failing line, and InsertData finds the ID blank, so the fields stay cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            objData = Nothing
            dsData = Nothing
            Cursor = Cursors.Default

        Catch ex As Exception
            objData = Nothing
            dsData = Nothing
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertData()

        Dim objData As New clsMaster
        Dim dsData As DataSet
        Dim vl_strKey As String
        Dim vl_strSearch As String
        Try

            ' The key must be read before InsertBlank wipes txtID.
            vl_strKey = Trim(txtID.Text)

            InsertBlank()
            If vl_strKey = "" Then
                Exit Sub
            End If

            vl_strSearch = Trim(txtSearch.Text)

            ' Looks up by key alone, and only the first returned row is shown.
            dsData = objData.GET_EDC(vl_strKey, "", "", "", False)

            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    txtID.Text = Trim(.Rows(0).Item("EDCId"))
                    txtName.Text = Trim(.Rows(0).Item("EDCName"))
                    chkStsActive.Checked = IIf(.Rows(0).Item("Active") = 1, True, False)
                    ' The audit lines appear only when the user value is neither null nor blank.
                    ' The time is formatted as day, short month name, four-digit year and 24-hour
                    ' time.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) _
                                            & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) _
                                         & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            objData = Nothing
            dsData = Nothing

        Catch ex As Exception
            objData = Nothing
            dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the ID, then duplicates (Add only), then the name. The first failure shows a message,
    ''' moves focus to that field and returns False; an exception also returns False.
    ''' </summary>
    Private Function IsValid() As Boolean

        Dim objData As New clsMaster
        Dim dsData As DataSet
        Dim vl_Title As String = "Save EDC"

        Try

            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, vl_Title)
                txtID.Focus()
                Return False
            End If

            ' Edit mode skips this check because btnEdit_Click disables the ID box, so the key
            ' cannot change.
            If m_FormMode = FormModeEnum.Enum_Add Then
                dsData = objData.GET_EDC(Trim(txtID.Text), "", "", "", False)
                If dsData.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, vl_Title)
                    objData = Nothing
                    dsData = Nothing
                    txtID.Focus()
                    Return False
                End If

                objData = Nothing
                dsData = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, vl_Title)
                txtName.Focus()
                Return False
            End If

        Catch ex As Exception
            objData = Nothing
            dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

        Return True


    End Function

    ''' <summary>
    ''' Builds a one-row dataset from the M_EDC template and hands it to insert or update. When the
    ''' mode is neither Add nor Edit, no branch runs and the function returns the default False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objData As New clsMaster
        Dim dsData As DataSet
        Try

            Cursor = Cursors.WaitCursor

            dsData = pc_GetDSTemplate("M_EDC")

            Dim dtTable As DataTable
            dtTable = dsData.Tables(0)

            dtTable.Rows.Add()

            dtTable.Rows(0).Item("EDCId") = Trim(txtID.Text)
            dtTable.Rows(0).Item("EDCName") = Trim(txtName.Text)
            ' Active is stored as 1 or 0, matching the "= 1" tests used when reading.
            dtTable.Rows(0).Item("Active") = IIf(chkStsActive.Checked = True, 1, 0)
            ' Entry and update user and time are both filled with the current user and server time
            ' on every save; which ones are kept is left to INSERT_EDC and UPDATE_EDC.
            dtTable.Rows(0).Item("EntryUser") = G_strUserID
            dtTable.Rows(0).Item("EntryDate") = pc_GetServerDateTime
            dtTable.Rows(0).Item("UpdateUser") = G_strUserID
            dtTable.Rows(0).Item("UpdateDate") = pc_GetServerDateTime

            dtTable = Nothing

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objData.INSERT_EDC(dsData)
                Case FormModeEnum.Enum_Edit
                    SaveData = objData.UPDATE_EDC(dsData)
            End Select

            objData = Nothing
            dsData = Nothing

            Cursor = Cursors.Default

        Catch ex As Exception
            objData = Nothing
            dsData = Nothing
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SaveData = False
        End Try
    End Function

    ''' <summary>
    ''' Each time the form is activated in browse mode, the whole Load routine runs again and
    ''' refreshes the grid. In Add or Edit mode this is skipped, so typed input is not overwritten.
    ''' </summary>
    Private Sub frmMas_EDC_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then
                Call frmMas_EDC_Load(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_EDC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Only one of the two panels is visible at a time, so they share the same position.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()

            For Each ctl As Control In pnlData2.Controls
                If Not (TypeOf ctl Is Panel Or TypeOf ctl Is Label Or TypeOf ctl Is DataGridView) Then
                    ' Load can run many times through Activated; removing the handler before
                    ' adding it keeps a single subscription per control.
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

            ' Each action checks permission for its own process type against this form's name.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then
                Exit Sub
            End If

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

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try

            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then
                Exit Sub
            End If

            ' Edit and Delete do nothing unless a record is loaded in the fields.
            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            ' Save-and-next is hidden during edit and restored by btnCancel_Click.
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False
            txtID.Enabled = False
            txtName.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objData As clsMaster
        Try

            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then
                Exit Sub
            End If

            If Trim(txtID.Text) = "" Then
                Exit Sub
            End If

            ' The ID comes from txtID, but the name in the prompt is read from the grid's current
            ' row.
            If MsgBox("Are you sure to Delete This EDC : " _
                      & Trim(txtID.Text) & " - " _
                      & Trim(dg1.Item(dg1_Name.Index, dg1.CurrentRow.Index).Value) & " ?", _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete EDC") = MsgBoxResult.Yes Then

                objData = New clsMaster

                ' A False result is reported to the user as the EDC being in use elsewhere.
                If objData.DELETE_EDC(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("EDC can not Delete" & Chr(13) & "EDC had been used in other function", MsgBoxStyle.Information)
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
    ''' Stays in the current mode after saving. InsertGrid reloads the current row into the fields,
    ''' so InsertBlank must follow it to leave an empty form for the next entry.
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
    ''' After a successful save, the form returns to browse mode through the Cancel routine.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    InsertGrid()
                    btnCancel_Click(btnCancel, Nothing)
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True
            txtID.Enabled = True
            ' Reloads the fields from the current grid row, discarding any unsaved typing.
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' A double-click goes through the same permission and ID checks as the Edit button.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' Any error is ignored, including when there is no current row.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(dg1_Id.Index, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    ''' <summary>
    ''' Fills the numbering column with the row index plus one, so index 0 shows 1. It writes only
    ''' when the value differs, which avoids rewriting the cell on every repaint.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(dg1_No.Index).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(dg1_No.Index).Value = e.RowIndex + 1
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

    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is Enter, which runs the search.
            If Asc(e.KeyChar) = 13 Then
                btnSearch_Click(btnSearch, Nothing)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' Pressing Enter moves focus forward to the next tab-stop control, including nested ones, and
    ''' wraps from the last control back to the first.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SelectNextControl(ActiveControl, True, True, True, True)
        End If
    End Sub

End Class
