' A Windows Forms maintenance screen for card type records, each keyed by CardType with a
' SpecialCode and a Remark. The grid is filled from GET_CARDTYPE using the search box, and each
' change of current cell copies the row's key into txtID so that InsertData reloads the detail
' fields. Add and Edit switch to entry mode through SetObjectMode(False) and set m_FormMode.
' IsValid and SaveData read m_FormMode to choose their checks and to pick insert or update. Cancel
' and Save return to browse mode and reset m_FormMode to Enum_None, and the Activated handler
' reruns Load whenever the mode is Enum_None.
Imports ISManage.BLL
Public Class frmMas_CardType
    ''' <summary>
    ''' Set to Enum_Add or Enum_Edit by the Add and Edit buttons and back to Enum_None by Cancel;
    ''' IsValid, SaveData and the Activated handler branch on it.
    ''' </summary>
    Private m_FormMode As FormModeEnum
#Region "   Procedure Process"
    ''' <summary>
    ''' Clears only the detail fields and audit labels, leaving txtSearch and the grid untouched;
    ''' InsertData calls it first so an unknown key leaves the panel blank.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            txtRemark.Text = ""
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' True is browse mode: button panel, search and grid usable, textboxes read-only, other inputs
    ''' disabled. False is entry mode: the reverse, with pnlSave shown where pnlBtn was. Only direct
    ''' children of pnlData2 are visited.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try

            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive

            pnlSave.Visible = Not pi_blnActive
            ' Two passes: textboxes toggle ReadOnly, then every child that is neither textbox nor
            ' label toggles Enabled; labels are left as they are.
            For Each objC As Control In pnlData2.Controls
                If TypeOf objC Is TextBox Then CType(objC, TextBox).ReadOnly = pi_blnActive
            Next
            For Each objC As Control In pnlData2.Controls
                If Not (TypeOf objC Is TextBox Or TypeOf objC Is Label) Then objC.Enabled = Not pi_blnActive
            Next
            ' CancelButton makes Escape trigger Exit while browsing and Cancel while editing.
            If pi_blnActive = True Then
                Me.CancelButton = btnExit
            Else
                Me.CancelButton = btnCancel
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

#End Region
#Region "   Procedure Data"

    ''' <summary>
    ''' Passes the trimmed search text as the fourth GET_CARDTYPE argument; column 0 is left for the
    ''' row number painted by dg1_RowPrePaint, columns 1 and 2 get CardType and SpecialCode.
    ''' </summary>
    Private Sub InsertGrid()
        Dim L_objMaster As New clsMaster
        Dim L_dsData As DataSet
        Dim L_strSearch As String
        Dim L_intRow As Integer
        Try
            Me.Cursor = Cursors.WaitCursor

            L_strSearch = Trim(txtSearch.Text)

            L_dsData = L_objMaster.GET_CARDTYPE("", "", "", L_strSearch)
            ' Rows are cleared and rebuilt on each call, so L_intRow always equals the new grid
            ' row index.
            dg1.Rows.Clear()
            With L_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For L_intRow = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, L_intRow).Value = Trim(.Rows(L_intRow)("CardType"))
                        dg1.Item(2, L_intRow).Value = Trim(.Rows(L_intRow)("SpecialCode"))

                    Next
                End If
            End With
            ' Reloads the detail panel for whatever row is current after the refill; with an empty
            ' grid the handler's On Error Resume Next leaves txtID empty and the panel blank.
            dg1_CurrentCellChanged(dg1, Nothing)
            L_objMaster = Nothing
            L_dsData = Nothing

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            L_objMaster = Nothing
            L_dsData = Nothing

            ' The cursor is reset here too so a failed query does not leave the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Reads the key from txtID before InsertBlank clears it, then refills the fields from the
    ''' first row GET_CARDTYPE returns for that key; an empty key exits with the panel blank.
    ''' </summary>
    Private Sub InsertData()
        Dim L_objMaster As New clsMaster
        Dim L_dsData As DataSet
        Dim L_strID As String
        Dim L_strSearch As String
        Try
            L_strID = Trim(txtID.Text)
            InsertBlank()

            If L_strID = "" Then
                Exit Sub
            End If

            Dim L_dtTable As DataTable
            L_strSearch = Trim(txtSearch.Text)

            L_dsData = L_objMaster.GET_CARDTYPE(L_strID, "", "", "")
            L_dtTable = L_dsData.Tables(0)

            With L_dtTable
                If .Rows.Count > 0 Then
                    txtID.Text = Trim(.Rows(0)("CardType"))
                    txtName.Text = Trim(.Rows(0)("SpecialCode"))
                    txtRemark.Text = Trim(.Rows(0)("Remark"))
                    ' Each audit label is filled only when its user, after pc_FixNull maps null to
                    ' "", is non-blank; the date is shown as day, month abbreviation, four-digit
                    ' year and 24-hour time.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End With
            L_dtTable = Nothing
            L_objMaster = Nothing
            L_dsData = Nothing
        Catch ex As Exception
            L_objMaster = Nothing
            L_dsData = Nothing
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in order: ID required, ID unused when adding, SpecialCode required, SpecialCode
    ''' not held by another card type. The first failure shows a message, focuses its field and
    ''' returns False; an exception also returns False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim L_objmaster As New clsMaster
        Dim L_dsdata As DataSet
        Dim L_strCaption As String = "Save Card Type"
        Try

            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, L_strCaption)
                txtID.Focus()
                Return False
            End If
            ' The duplicate-key check is for Add only, since Edit disables txtID and keeps the
            ' existing key.
            If m_FormMode = FormModeEnum.Enum_Add Then
                L_dsdata = L_objmaster.GET_CARDTYPE(Trim(txtID.Text), "", "", "")
                If L_dsdata.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, L_strCaption)
                    L_objmaster = Nothing
                    L_dsdata = Nothing
                    txtID.Focus()
                    Return False
                End If
            End If
            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, L_strCaption)
                txtName.Focus()
                Return False
            End If
            ' Looks up by SpecialCode, the second argument. Editing type A with code 10: if only
            ' A's own row comes back, L_blnUsed stays False; a row for type B sets it True.
            L_dsdata = L_objmaster.GET_CARDTYPE("", Trim(txtName.Text), "", "")
            Dim L_blnUsed As Boolean = False
            For Each L_drRow As DataRow In L_dsdata.Tables(0).Rows
                If Trim(L_drRow("CardType")) <> Trim(txtID.Text) Then L_blnUsed = True
            Next
            If L_blnUsed Then
                MsgBox("Special Code has been used", MsgBoxStyle.Information, L_strCaption)
                L_objmaster = Nothing
                L_dsdata = Nothing
                txtName.Focus()
                Return False
            End If
            L_objmaster = Nothing
            L_dsdata = Nothing

        Catch ex As Exception
            L_objmaster = Nothing
            L_dsdata = Nothing
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds a one-row DataSet from the M_CardType template and hands it to INSERT_CARDTYPE or
    ''' UPDATE_CARDTYPE by mode. If the mode matches neither case, the function value is never
    ''' assigned and False is returned.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim L_objMaster As New clsMaster
        Dim L_dsSave As DataSet
        Dim L_dtSave As DataTable
        Try
            Me.Cursor = Cursors.WaitCursor
            L_dsSave = pc_GetDSTemplate("M_CardType")
            L_dtSave = L_dsSave.Tables(0)
            L_dtSave.Rows.Add()
            L_dtSave.Rows(0)("CardType") = Trim(txtID.Text)
            L_dtSave.Rows(0)("SpecialCode") = Trim(txtName.Text)
            L_dtSave.Rows(0)("Remark") = Trim(txtRemark.Text)
            ' Entry and Update columns are both stamped with the current user and server time in
            ' either mode, each time from a separate pc_GetServerDateTime call.
            L_dtSave.Rows(0)("EntryUser") = G_strUserID
            L_dtSave.Rows(0)("EntryDate") = pc_GetServerDateTime()
            L_dtSave.Rows(0)("UpdateUser") = G_strUserID
            L_dtSave.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            ' Drops only the local reference; the filled row stays inside L_dsSave.
            L_dtSave = Nothing
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = L_objMaster.INSERT_CARDTYPE(L_dsSave)
                Case FormModeEnum.Enum_Edit
                    SaveData = L_objMaster.UPDATE_CARDTYPE(L_dsSave)
            End Select
            L_objMaster = Nothing
            L_dsSave = Nothing
            Me.Cursor = Cursors.Default

            Return SaveData
        Catch ex As Exception
            L_objMaster = Nothing
            L_dsSave = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function

#End Region

#Region "   Control Event"

    Private Sub frmMas_CardType_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        Try
            ' Runs Load on every activation while browsing, refreshing the grid from the current
            ' search text.
            If m_FormMode = FormModeEnum.Enum_None Then
                frmMas_CardType_Load(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_CardType_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Puts pnlSave at pnlBtn's position so SetObjectMode swaps the two panels in one
            ' place.
            pnlSave.Top = pnlBtn.Top

            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()

            ' RemoveHandler before AddHandler keeps Control_KeyDown from being attached more than
            ' once when Load reruns.
            For Each L_objC As Control In pnlData2.Controls
                If Not (TypeOf (L_objC) Is Panel Or TypeOf (L_objC) Is Label Or TypeOf (L_objC) Is DataGridView) Then
                    RemoveHandler L_objC.KeyDown, AddressOf Control_KeyDown
                    AddHandler L_objC.KeyDown, AddressOf Control_KeyDown
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As System.EventArgs) Handles btnAdd.Click
        Try
            ' The permission check runs before any state changes; a refusal leaves the form as it
            ' was.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub

            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            SetObjectMode(False)
            ' Edit disables txtID, so Add re-enables it because a new key must be typed.
            txtID.Enabled = True
            txtID.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub btnEdit_Click(sender As Object, e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub
            ' Needs a record already loaded into txtID; with nothing selected the click does
            ' nothing.
            If Trim(txtID.Text) = "" Then Exit Sub

            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)

            ' Save and Next is hidden while editing; btnCancel_Click restores it.
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False

            txtID.Enabled = False
            txtName.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As System.EventArgs) Handles btnDelete.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The confirmation shows the SpecialCode from grid column 2 of the current row, not
            ' from txtName.
            If MsgBox("Are you sure to Delete This Card Type : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Card Type") = MsgBoxResult.Yes Then
                Dim L_objMaster As clsMaster
                L_objMaster = New clsMaster
                ' The grid is refreshed only on success; a False result is reported as the type
                ' being in use elsewhere.
                If L_objMaster.DELETE_CARDTYPE(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", vbInformation + vbOKOnly)
                    InsertGrid()
                Else
                    MsgBox("Card Type can not Delete" & Chr(13) & _
                            "Card Type had been used in other function", _
                            vbInformation + vbOKOnly)
                End If

                L_objMaster = Nothing

            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(sender As Object, e As System.EventArgs) Handles btnExit.Click
        ' Escape also reaches here in browse mode, because CancelButton is btnExit then.
        Me.Dispose()
    End Sub
    Private Sub btnSaveNext_Click(sender As Object, e As System.EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() = False Then
                Exit Sub
            End If
            ' InsertGrid reloads the panel through the current-cell handler, so InsertBlank must
            ' follow it to leave empty fields for the next entry; m_FormMode stays unchanged.
            If SaveData() Then
                MsgBox("Save Success", vbInformation)
                InsertGrid()
                InsertBlank()
                txtID.Focus()
            Else
                MsgBox("Save Fail", vbInformation)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then
                Exit Sub
            End If

            If SaveData() Then
                MsgBox("Save Success", vbInformation)
                ' Returns to browse mode and resets m_FormMode before the grid reload, so the
                ' panel ends showing the current grid row.
                btnCancel_Click(btnCancel, Nothing)
                InsertGrid()
            Else
                MsgBox("Save Fail", vbInformation)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            ' Edits are discarded by reloading the current grid row through dg1_CurrentCellChanged
            ' rather than by restoring typed values.
            SetObjectMode(True)

            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True

            txtID.Enabled = True

            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Goes through the same permission and empty-key checks as the Edit button.
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row, the next line after clearing txtID fails and is skipped, so
        ' InsertData receives an empty key and blanks the panel.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    Private Sub dg1_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Skips the header (index -1); column 0 gets the 1-based row number, written only when
            ' it differs so unchanged rows need no cell update.
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter in the search box runs the search, the same as clicking btnSearch.
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Wired in Load to inputs in pnlData2; Enter moves focus forward through tab stops, including
    ''' nested controls and wrapping at the end.
    ''' </summary>
    Private Sub Control_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub txtName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' The SpecialCode box keeps only characters pc_InputNumeric lets through; a True result
        ' suppresses the keystroke.
        e.Handled = pc_InputNumeric(e.KeyChar, False, False)
    End Sub
#End Region

End Class
