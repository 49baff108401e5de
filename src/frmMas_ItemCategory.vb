' A Windows Forms master screen for item categories. It lists categories in a grid filtered by the
' search box and shows the current row's record in the detail panel. Users can add, edit or delete
' categories through clsMaster. Moving the grid's current cell copies the category ID into txtID,
' and InsertData reloads the detail from the database. m_FormMode is the shared state: the Add and
' Edit buttons set it and unlock the panel, IsValid and SaveData branch on it, and Cancel returns
' it to Enum_None. Saving always runs IsValid first, then SaveData builds a one-row DataSet and
' hands it to insert or update.
#Region "Imports"

Imports System.Data.SqlClient

#End Region

Public Class frmMas_ItemCategory

#Region "Standard Template Form Master"

#Region "Variable Member"

    ''' <summary>
    ''' Set to Enum_Add or Enum_Edit by the Add and Edit buttons and back to Enum_None by Cancel.
    ''' IsValid runs its duplicate check only in Add mode, SaveData uses it to pick insert or
    ''' update, and Activated reloads the form only while it is Enum_None.
    ''' </summary>
    Private m_FormMode As FormModeEnum

#End Region

#Region "Function & Sub Member"

    ''' <summary>
    ''' Resets the detail panel to an empty record: blank ID and name, "0" in both commission boxes,
    ''' the first category type, and no audit labels.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            txtCommAmt.Text = 0
            txtCommRate.Text = Format(0, "0.##")
            cboCatType.SelectedIndex = 0
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the category types. SelectedValue returns the CategoryType column, which InsertData
    ''' sets and SaveData writes back, while CategoryTypeName is what the user sees.
    ''' </summary>
    Private Sub InsertCbo() 'isi combobox
        Dim v_clsMst As New clsMaster
        Dim v_dtsMst As DataSet
        Try
            v_dtsMst = v_clsMst.GET_ITEMCATEGORYTYPE
            cboCatType.DataSource = v_dtsMst.Tables(0)
            cboCatType.DisplayMember = "CategoryTypeName"
            cboCatType.ValueMember = "CategoryType"
            v_clsMst = Nothing
            v_dtsMst = Nothing
        Catch ex As Exception
            v_clsMst = Nothing
            v_dtsMst = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True gives browse mode, where the grid, search and action buttons are usable and the detail
    ''' is locked. False gives edit mode, where the reverse holds and the save panel shows in place
    ''' of the button panel.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Dim ObjFrm As Control
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not pi_blnActive
            For Each ObjFrm In pnlData2.Controls
                If TypeOf ObjFrm Is TextBox Then
                    DirectCast(ObjFrm, TextBox).ReadOnly = pi_blnActive
                End If
            Next
            ' Text boxes were handled above through ReadOnly rather than Enabled, and labels are
            ' left alone, so this loop only toggles the remaining input controls.
            For Each ObjFrm In pnlData2.Controls
                If Not (TypeOf ObjFrm Is TextBox Or TypeOf ObjFrm Is Label) Then
                    ObjFrm.Enabled = Not pi_blnActive
                End If
            Next
            cboCatType.Enabled = Not pi_blnActive
            ' Esc closes the form while browsing, but cancels the edit while adding or editing.
            If pi_blnActive = True Then Me.CancelButton = btnExit Else Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The trimmed search text goes in as the fourth filter of GET_ITEMCATEGORY, with every other
    ''' filter empty. The grid is then rebuilt: column 1 holds the ID, column 2 the name, and column
    ''' 0 is numbered by RowPrePaint.
    ''' </summary>
    Private Sub InsertGrid()
        Dim v_clsMst As New clsMaster
        Dim v_dtsMst As DataSet
        Dim v_strSearch As String
        Dim v_lngRow As Integer
        Try
            Cursor = Cursors.WaitCursor
            v_strSearch = Trim(txtSearch.Text)

            v_dtsMst = v_clsMst.GET_ITEMCATEGORY("", "", "", v_strSearch, "")
            dg1.Rows.Clear()
            With v_dtsMst.Tables(0)
                If .Rows.Count > 0 Then
                    ' The grid was cleared first, so the row just added always has index v_lngRow.
                    For v_lngRow = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, v_lngRow).Value = Trim(.Rows(v_lngRow)("CategoryID"))
                        dg1.Item(2, v_lngRow).Value = Trim(.Rows(v_lngRow)("CategoryName"))
                    Next
                End If
            End With
            ' Pushes the now-current row into the detail panel. On an empty grid there is no
            ' current row, so txtID stays blank and the panel is cleared.
            dg1_CurrentCellChanged(dg1, Nothing)

            v_clsMst = Nothing
            v_dtsMst = Nothing
            Cursor = Cursors.Default
        Catch ex As Exception
            v_clsMst = Nothing
            v_dtsMst = Nothing
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads one category by the ID in txtID into the detail panel, or leaves the panel blank when
    ''' the ID is empty or not found.
    ''' </summary>
    Private Sub InsertData()
        Dim v_clsMst As New clsMaster
        Dim v_dtsMst As DataSet
        Dim v_strID As String
        Dim v_strSearch As String

        Try
            v_strID = Trim(txtID.Text)
            ' InsertBlank wipes txtID, so the ID has to be captured before this call.
            InsertBlank()
            If v_strID = "" Then Exit Sub

            v_strSearch = Trim(txtSearch.Text)
            v_dtsMst = v_clsMst.GET_ITEMCATEGORY(v_strID, "", "", "", "")
            With v_dtsMst.Tables(0)
                If .Rows.Count > 0 Then
                    ' Appending "" turns a DBNull column into an empty string before Trim.
                    txtID.Text = Trim(.Rows(0)("CategoryID") & "")
                    txtName.Text = Trim(.Rows(0)("CategoryName") & "")
                    cboCatType.SelectedValue = Trim(.Rows(0)("CategoryType") & "")
                    ' The rate shows up to two decimals and the amount as a grouped whole number.
                    ' For example, 2.50 shows as "2.5", 1.256 as "1.26", and 15000 as "15,000".
                    txtCommRate.Text = Format(pc_FixNull(.Rows(0)("KomisiSalesmanRate"), 0), "0.##")
                    txtCommAmt.Text = Format(pc_FixNull(.Rows(0)("KomisiSalesmanAmount"), 0), "#,##0")
                    ' Each audit label appears only when its user column is non-blank, with the
                    ' date shown in the "dd-MMM-yyyy HH:mm" pattern.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End With

            v_clsMst = Nothing
            v_dtsMst = Nothing
        Catch ex As Exception
            v_clsMst = Nothing
            v_dtsMst = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the fields in screen order. The first failure shows a message, puts focus on that
    ''' field and returns False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim v_clsMst As New clsMaster
        Dim v_dtsMst As DataSet
        Dim v_strCaption As String = "Save Item Category"

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, v_strCaption)
                txtID.Focus()
                Return False
            End If

            ' The existence check applies only to new records, because in Edit mode the ID box is
            ' disabled and the record is expected to exist.
            If m_FormMode = FormModeEnum.Enum_Add Then
                v_dtsMst = v_clsMst.GET_ITEMCATEGORY(Trim(txtID.Text), "", "", "", "")
                If v_dtsMst.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, v_strCaption)
                    v_clsMst = Nothing
                    v_dtsMst = Nothing
                    txtID.Focus()
                    Return False
                End If
                v_clsMst = Nothing
                v_dtsMst = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, v_strCaption)
                txtName.Focus()
                Return False
            End If

            ' SelectedIndex is -1 when no category type is chosen.
            If cboCatType.SelectedIndex < 0 Then
                MsgBox(lblCatType.Text & " must be Choose", MsgBoxStyle.Information, v_strCaption)
                cboCatType.Focus()
                Return False
            End If
            ' CDbl parses the box text, so "1,500" is read as 1500. Text that cannot be converted
            ' throws, and the Catch below shows the error and returns False.
            If CDbl(txtCommRate.Text) < 0 Then
                MsgBox(lblCommRate.Text & " must not be lower than 0", MsgBoxStyle.Information, v_strCaption)
                txtCommRate.Focus()
                Return False
            End If
            If CDbl(txtCommAmt.Text) < 0 Then
                MsgBox(lblCommAmt.Text & " must not be lower than 0", MsgBoxStyle.Information, v_strCaption)
                txtCommAmt.Focus()
                Return False
            End If

        Catch ex As Exception
            v_clsMst = Nothing
            v_dtsMst = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

        Return True 'DATA VALID
    End Function

    ''' <summary>
    ''' Fills a single row of the "I_ItemCategory" template DataSet from the panel and stamps both
    ''' the entry and update audit fields with the current user and server time.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim v_clsMst As New clsMaster
        Dim v_dtsMst As DataSet
        Dim v_dtbMst As DataTable
        Try
            Cursor = Cursors.WaitCursor
            v_dtsMst = pc_GetDSTemplate("I_ItemCategory")
            v_dtbMst = v_dtsMst.Tables(0)
            v_dtbMst.Rows.Add()
            v_dtbMst.Rows(0)("CategoryID") = Trim(txtID.Text)
            v_dtbMst.Rows(0)("CategoryName") = Trim(txtName.Text)
            v_dtbMst.Rows(0)("CategoryType") = Trim(cboCatType.SelectedValue)
            v_dtbMst.Rows(0)("KomisiSalesmanRate") = txtCommRate.Text
            v_dtbMst.Rows(0)("KomisiSalesmanAmount") = txtCommAmt.Text
            v_dtbMst.Rows(0)("EntryUser") = G_strUserID
            v_dtbMst.Rows(0)("EntryDate") = pc_GetServerDateTime()
            v_dtbMst.Rows(0)("UpdateUser") = G_strUserID
            v_dtbMst.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            ' Only the local table reference is dropped here. The filled row stays inside
            ' v_dtsMst, which is what gets sent.
            v_dtbMst = Nothing

            ' If the mode is neither Add nor Edit, no call is made and the function returns its
            ' default of False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = v_clsMst.INSERT_ITEMCATEGORY(v_dtsMst)
                Case FormModeEnum.Enum_Edit
                    SaveData = v_clsMst.UPDATE_ITEMCATEGORY(v_dtsMst)
            End Select

            v_clsMst = Nothing
            v_dtsMst = Nothing

            Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            v_clsMst = Nothing
            v_dtsMst = Nothing
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

#Region "Control Event"

    ''' <summary>
    ''' Whenever the form is activated outside Add or Edit mode, the whole Load sequence runs again.
    ''' This refreshes the combo, grid and detail from the database.
    ''' </summary>
    Private Sub frmMas_ItemCategory_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then
                frmMas_ItemCategory_Load(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_ItemCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ObjFrm As Control
        Try
            ' The button and save panels share one position, and SetObjectMode keeps only one of
            ' them visible at a time.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            InsertBlank()
            ' The combo is filled before InsertGrid, so InsertData can set SelectedValue on a
            ' populated list.
            InsertCbo()
            SetObjectMode(True)
            InsertGrid()
            For Each ObjFrm In pnlData2.Controls
                If Not (TypeOf ObjFrm Is Panel Or TypeOf ObjFrm Is Label Or TypeOf ObjFrm Is DataGridView) Then
                    ' Removing the handler before adding it keeps repeated Load calls from
                    ' Activated from attaching the Enter handler more than once.
                    RemoveHandler ObjFrm.KeyDown, AddressOf Control_KeyDown
                    AddHandler ObjFrm.KeyDown, AddressOf Control_KeyDown
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' Stops silently if pc_IsUserValid returns False for this form and the insert process.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub

            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            SetObjectMode(False)
            ' Re-enables the ID box, which Edit mode disables.
            txtID.Enabled = True
            txtID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Works only when a record is loaded in the panel. The ID is locked and Save &amp; Next is
    ''' hidden, so an edit ends through Save or Cancel.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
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

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim v_clsMst As clsMaster
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The ID in the prompt comes from txtID, and the name comes from column 2 of the
            ' grid's current row.
            If MsgBox("Are you sure to Delete This Item Category : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Delete Item Category") = MsgBoxResult.Yes Then
                v_clsMst = New clsMaster
                ' A False result is reported to the user as the category being in use elsewhere.
                If v_clsMst.DELETE_ITEMCATEGORY(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Item Category can not Delete" & vbCr & "Item Category had been used in other function", MsgBoxStyle.Information)
                End If
                v_clsMst = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Stays in the current mode after a save so the next record can be typed straight away.
    ''' InsertGrid loads the current row into the panel, and InsertBlank then clears it again for
    ''' the new entry.
    ''' </summary>
    Private Sub btnSaveNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveNext.Click
        Try
            If IsValid() = False Then Exit Sub
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                InsertGrid()
                InsertBlank()
                txtID.Focus()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' Cancel runs first, which returns the form to browse mode and Enum_None.
                ' InsertGrid then shows the saved data and reloads the panel from the current row.
                btnCancel_Click(btnCancel, Nothing)
                InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reloading the current grid row discards any unsaved edits in the panel, and the mode is
    ''' cleared only after the form is back in browse mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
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

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' A double-click takes the same path as the Edit button, including its permission
            ' check.
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' If the grid has no current row, reading CurrentRow.Index fails and is skipped, so txtID
        ' keeps the blank set just before.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Keeps column 0 as a 1-based row number, so row index 4 shows 5. The cell is written
            ' only when it differs, so painting does not keep reassigning it.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString((e.RowIndex + 1)) Then dg1.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            ' Every change to the search text queries the database again and rebuilds the grid.
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Key Press"

    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter moves focus forward through the tab order, wrapping at the end.
        If e.KeyCode = Keys.Enter Then SelectNextControl(Me.ActiveControl, True, True, True, True)
    End Sub

    Private Sub txtCommRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCommRate.KeyPress
        ' The key character's code is compared with Keys.Enter, which is also 13. Any other key is
        ' accepted or rejected through e.Handled by pc_InputNumeric.
        If Asc(e.KeyChar) = Keys.Enter Then
            txtCommAmt.Focus()
            Exit Sub
        End If
        e.Handled = pc_InputNumeric(e.KeyChar, True, False)
    End Sub

    Private Sub txtCommRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommRate.LostFocus
        Dim v_Value As Double
        ' Non-numeric text leaves v_Value at 0, so "abc" becomes "0" and "2.50" becomes "2.5".
        If IsNumeric(txtCommRate.Text) Then v_Value = txtCommRate.Text Else v_Value = Nothing
        txtCommRate.Text = Format(v_Value, "0.##")
    End Sub

    Private Sub txtCommAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCommAmt.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Enter goes to Save & Next when that button is enabled, which is outside Edit mode,
            ' and to Save otherwise.
            If btnSaveNext.Enabled = True Then
                btnSaveNext.Focus()
            Else
                btnSave.Focus()
            End If
            Exit Sub
        End If
        e.Handled = pc_InputNumeric(e.KeyChar, False, False)
    End Sub

    Private Sub txtCommAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommAmt.LostFocus
        Dim v_Value As Double
        ' The amount is reformatted as a grouped whole number: "1500" becomes "1,500", "12.6"
        ' rounds to "13", and non-numeric text becomes "0".
        If IsNumeric(txtCommAmt.Text) Then v_Value = txtCommAmt.Text Else v_Value = Nothing
        txtCommAmt.Text = Format(v_Value, "#,##0")
    End Sub

#End Region

#End Region

End Class
