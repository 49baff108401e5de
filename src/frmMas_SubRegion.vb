''' <summary>
''' Windows Forms screen for maintaining sub-region records: a grid lists sub-regions matching the
''' search text, and a detail panel shows the ID, name, parent region and audit info of the current
''' grid row. Moving the grid's current cell copies the row's ID into txtID and InsertData reloads
''' the detail from the database. Add and Edit switch the panel to entry mode through
''' SetObjectMode(False) and record the mode in m_FormMode. Save runs IsValid and then SaveData,
''' which chooses insert or update from that mode. Cancel returns to browse mode and resets
''' m_FormMode to Enum_None, and Activated re-runs Load whenever the mode is Enum_None.
''' </summary>
Public Class frmMas_SubRegion
    ''' <summary>
    ''' Shared mode flag: Add and Edit set it, and Cancel resets it to Enum_None. IsValid checks for
    ''' duplicates only in Enum_Add, SaveData picks INSERT or UPDATE from it, and Activated reloads
    ''' the form while it is Enum_None.
    ''' </summary>
    Dim m_FormMode As FormModeEnum

#Region " F U N C T I O N "

    ''' <summary>
    ''' Clears only the detail text fields and audit labels; the region combo selection and the grid
    ''' are left as they are.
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
    ''' Binds the first table returned by GET_REGION to the combo. RegionName is shown and RegionID
    ''' becomes SelectedValue, which InsertData compares against and SaveData stores.
    ''' </summary>
    Private Sub InsertCbo()
        Dim objMaster As clsMaster
        Dim objDS As DataSet

        objMaster = New clsMaster
        Try
            objDS = objMaster.GET_REGION("", "", "", "")
            cboRegion.DataSource = objDS.Tables(0)
            cboRegion.DisplayMember = "RegionName"
            cboRegion.ValueMember = "RegionID"
            objMaster = Nothing
            objDS = Nothing
        Catch ex As Exception
            objMaster = Nothing
            objDS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True puts the form in browse mode and False in entry mode. Text boxes stay enabled but
    ''' become read-only in browse mode, while the other non-label controls in pnlData2 are
    ''' disabled. The Escape key closes the form in browse mode and cancels the edit in entry mode.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Dim ctl As Control

        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive

            pnlSave.Visible = Not pi_blnActive
            For Each ctl In pnlData2.Controls
                If TypeOf ctl Is TextBox Then
                    DirectCast(ctl, TextBox).ReadOnly = pi_blnActive
                End If
            Next
            For Each ctl In pnlData2.Controls
                If Not TypeOf ctl Is TextBox And Not TypeOf ctl Is Label Then
                    ctl.Enabled = Not pi_blnActive
                End If
            Next
            cboRegion.Enabled = Not pi_blnActive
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
    ''' Rebuilds the grid from GET_SUBREGION, passing the trimmed search text as the fourth filter.
    ''' Column 0 is left for the row number that dg1_RowPrePaint writes; columns 1 to 3 receive ID,
    ''' name and region name.
    ''' </summary>
    Private Sub InsertGrid()
        Dim objMas As clsMaster
        Dim objDS As DataSet
        Dim strKey As String

        objMas = New clsMaster
        Try
            Cursor = Cursors.WaitCursor

            strKey = Trim(txtSearch.Text)
            objDS = objMas.GET_SUBREGION("", "", "", strKey, "")

            ' Me bersihkan DataGrid
            dg1.Rows.Clear()

            ' Menampilkan data ke DataGrid jika DataSet memiliki data
            With objDS.Tables(0)
                ' Rows.Clear runs before this loop, so new grid row i lines up with table row i.
                If .Rows.Count > 0 Then
                    ' Look through each row in the table.
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Add the row to the DataGridView control.
                        dg1.Rows.Add()

                        ' Update cells within the current row.
                        dg1.Item(1, i).Value = Trim(.Rows(i).Item("SubRegionID"))
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("SubRegionName"))
                        dg1.Item(3, i).Value = Trim(.Rows(i).Item("RegionName"))
                    Next
                End If
            End With

            ' Release Object Memory
            dg1_CurrentCellChanged(dg1, Nothing)
            objMas = Nothing
            objDS = Nothing
            Cursor = Cursors.Default
        Catch Ex As Exception
            objMas = Nothing
            objDS = Nothing
            Cursor = Cursors.Default

            MsgBox(Ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the detail fields first, so a blank ID or an ID with no matching record leaves the
    ''' panel empty with the first region selected.
    ''' </summary>
    Private Sub InsertData()
        Dim objMas As clsMaster
        Dim objDS As DataSet
        Dim strID As String
        Dim i As Integer

        objMas = New clsMaster
        Try
            strID = Trim(txtID.Text)
            txtName.Text = ""
            cboRegion.SelectedIndex = 0
            lblEntry.Text = ""
            lblUpdate.Text = ""

            ' Inisialisasi ComboBox, get data from database jika Primary Key telah di isi
            If Trim(strID) = "" Then Exit Sub

            objDS = objMas.GET_SUBREGION(strID, "", "", "", "")

            With objDS.Tables(0)
                If .Rows.Count > 0 Then
                    txtName.Text = Trim(.Rows(0)("SubRegionName") & "")
                    ' Steps SelectedIndex through the combo until SelectedValue equals the
                    ' record's RegionID. If no item matches, the combo is left on the last item.
                    For i = 0 To cboRegion.Items.Count - 1
                        cboRegion.SelectedIndex = i
                        If cboRegion.SelectedValue = .Rows(0)("RegionID") Then
                            Exit For
                        End If
                    Next
                    ' Audit labels are filled only when the user column is non-empty after
                    ' pc_FixNull, with the date formatted as day, short month name, four-digit
                    ' year and 24-hour time.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End With

            ' Release Object Memory
            objMas = Nothing
            objDS = Nothing
        Catch ex As Exception
            objMas = Nothing
            objDS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order: ID filled, no existing record with that ID (Add mode only), name
    ''' filled, region chosen. The first failure shows a message, focuses the offending control and
    ''' returns False; an exception also returns False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim objMas As clsMaster
        Dim objDS As DataSet
        Dim strMessage As String
        Dim strHeader As String

        objMas = New clsMaster
        strHeader = "Save Region"
        Try
            If Trim(txtID.Text) = "" Then
                strMessage = lblID.Text & " must be filled"
                MsgBox(strMessage, MsgBoxStyle.Information, strHeader)
                txtID.Focus()
                Return False
            End If

            ' In Edit mode txtID is disabled, so the key already exists and the duplicate lookup
            ' is skipped.
            If m_FormMode = FormModeEnum.Enum_Add Then
                objDS = objMas.GET_SUBREGION(Trim(txtID.Text), "", "", "", "")
                If objDS.Tables(0).Rows.Count > 0 Then
                    strMessage = lblID.Text & " Duplicate Input"
                    MsgBox(strMessage, MsgBoxStyle.Information, strHeader)
                    objMas = Nothing
                    objDS = Nothing
                    txtID.Focus()
                    Return False
                End If
                objMas = Nothing
                objDS = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                strMessage = lblName.Text & " must be filled"
                MsgBox(strMessage, MsgBoxStyle.Information, strHeader)
                txtName.Focus()
                Return False
            End If

            If cboRegion.SelectedIndex < 0 Then
                strMessage = lblRegion.Text & " must be Choose"
                MsgBox(strMessage, MsgBoxStyle.Information, strHeader)
                cboRegion.Focus()
                Return False
            End If
        Catch ex As Exception
            objMas = Nothing
            objDS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Fills a single row in the "M_SubRegion" template DataSet and hands it to INSERT_SUBREGION or
    ''' UPDATE_SUBREGION. Returns that call's result, or False when an exception is shown.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objMas As clsMaster
        Dim objDS As DataSet
        Dim objDT As DataTable

        objMas = New clsMaster
        Try
            Cursor = Cursors.WaitCursor

            objDS = pc_GetDSTemplate("M_SubRegion")
            objDT = objDS.Tables(0)
            objDT.Rows.Add()

            With objDT.Rows(0)
                .Item("SubRegionID") = Trim(txtID.Text)
                .Item("SubRegionName") = Trim(txtName.Text)
                .Item("RegionID") = Trim(cboRegion.SelectedValue)
                ' Both the entry and the update audit columns are set to the current user and
                ' server time in either mode.
                .Item("EntryUser") = G_strUserID
                .Item("EntryDate") = pc_GetServerDateTime()
                .Item("UpdateUser") = G_strUserID
                .Item("UpdateDate") = pc_GetServerDateTime()
            End With

            ' A mode other than Add or Edit matches no case, so SaveData keeps its default of
            ' False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objMas.INSERT_SUBREGION(objDS)
                Case FormModeEnum.Enum_Edit
                    SaveData = objMas.UPDATE_SUBREGION(objDS)
            End Select

            ' Release Object Memory
            objMas = Nothing
            objDS = Nothing
            Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            objMas = Nothing
            objDS = Nothing
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

#Region " E V E N T S "

    Private Sub frmMas_SubRegion_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Any activation while in browse mode reruns Load, which clears the fields and rebinds
            ' the region combo.
            If m_FormMode = FormModeEnum.Enum_None Then frmMas_SubRegion_Load(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_SubRegion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' pnlSave and pnlBtn are shown one at a time, so they share the same position.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""

            Call InsertBlank()
            Call InsertCbo()
            Call SetObjectMode(True)

            For Each ctl As Control In pnlData2.Controls
                If Not TypeOf ctl Is Panel And Not TypeOf ctl Is Label And Not TypeOf ctl Is DataGridView Then
                    ' Removing the handler before adding it keeps repeated Load calls from
                    ' Activated from attaching Control_KeyDown more than once.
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
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then Exit Sub

            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            Call InsertBlank()
            Call SetObjectMode(False)

            ' Edit disables txtID, so it is re-enabled here for entering a new key.
            txtID.Enabled = True
            txtID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub
            ' Edit needs a record already loaded from the grid.
            If Trim(txtID.Text) = "" Then Exit Sub

            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            Call SetObjectMode(False)

            ' Save and Next applies only to adding; Cancel shows it again.
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False
            ' The ID is the record key and stays fixed so the update targets the loaded record.
            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objMas As clsMaster

        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The confirmation text takes the name from grid column 2 of the current row.
            If MsgBox("Are you sure to Delete This Sub Region : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Delete Sub Region") = MsgBoxResult.Yes Then
                objMas = New clsMaster
                ' A False result from the delete is reported to the user as the sub-region being
                ' used elsewhere.
                If objMas.DELETE_SUBREGION(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    Call InsertGrid()
                Else
                    MsgBox("Sub Region can not Delete" & Chr(13) & _
                                            "Sub Region had been used in other function", MsgBoxStyle.Information)
                End If
                objMas = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' Saves and stays in entry mode for the next record. InsertGrid reloads the current row's
    ''' detail, so InsertBlank must come after it to leave the fields empty.
    ''' </summary>
    Private Sub btnSaveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Call InsertGrid()
                    Call InsertBlank()
                    txtID.Focus()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                ' On success, Cancel first returns to browse mode and then the grid is refreshed,
                ' which also reloads the detail panel.
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    btnCancel_Click(btnCancel, Nothing)
                    Call InsertGrid()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Restores browse mode and reloads the current grid row into the panel, which discards unsaved
    ''' entries. The mode is reset last.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            Call SetObjectMode(True)
            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True
            txtID.Enabled = True

            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Double-clicking goes through Edit, including its permission check and its blank-ID
            ' guard.
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When the grid has no current row, the read from CurrentRow fails and is skipped. txtID
        ' then stays blank, and InsertData clears the panel.
        On Error Resume Next

        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)

        InsertData()
    End Sub

    ''' <summary>
    ''' Writes the 1-based row number into column 0; for example, row index 0 shows 1. The value is
    ''' compared first so it is assigned only when it differs.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Jika tidak ada record, skip proses
            If e.RowIndex < 0 Then Exit Sub

            ' Fill row header section with row index
            If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString((e.RowIndex + 1)) Then dg1.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            Call InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is the Enter key, which runs the search.
            If Asc(e.KeyChar) = 13 Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Attached in Load to the input controls of pnlData2. Enter moves focus forward to the next
    ''' tab-stop control, including nested ones, and wraps around at the end.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

#End Region

End Class
