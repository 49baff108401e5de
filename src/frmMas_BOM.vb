''' <summary>
''' Maintains the bill of materials for an item: a searchable list of items (dg1) drives a detail
''' grid (dg2) listing the source items, quantities and units that make up the selected item. The
''' form has two modes kept in m_FormMode. In browse mode (Nothing) the user searches and picks
''' items, and each change of the current dg1 cell reloads dg2 from the database. The edit button
''' switches to Enum_Edit, where source lines are added, changed through a separate edit panel, or
''' removed only in the grid, until Save rewrites the whole list through UPDATE_BOM. Cancel, or a
''' successful save, returns to browse mode and reloads dg2 from the database, so unsaved grid
''' changes are dropped.
''' </summary>
Public Class frmMas_BOM

    ''' <summary>
    ''' Nothing means browse mode and Enum_Edit means the BOM grid is being edited; SaveData only
    ''' writes in Enum_Edit, and the Activated handler only reloads the form while this is Nothing.
    ''' </summary>
    Private m_FormMode As FormModeEnum    'Data Member
    '--------------------------------------------------------------------------------------
    Private Sub InsertCbo()
        ' Binds the add-line UOM combo to the full UOM list; the same column "UOM" serves as text
        ' and value, so SelectedValue and Text hold the same code.
        Dim objCls As New clsMaster
        Dim dsData As New DataSet

        Try
            dsData = objCls.GET_UOM("", "")

            cboUOMSource.DataSource = dsData.Tables(0)
            cboUOMSource.DisplayMember = "UOM"
            cboUOMSource.ValueMember = "UOM"

            objCls = Nothing
            dsData = Nothing

        Catch ex As Exception
            objCls = Nothing
            dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertBlank()
        Try
            ' Resets the add-line inputs after a line is added and when edit mode starts; quantity
            ' starts at 0, which btnAdd rejects until a positive number is typed.
            txtIDSource.Text = "" : txtNameSource.Text = "" : txtQtySource.Text = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)

        ' True gives browse mode (list, search and button panel usable) and False gives edit mode
        ' (input and save panels shown); every control here flips together so only one mode's
        ' controls can be used.
        dg1.Enabled = pi_blnActive
        pnlBtn.Visible = pi_blnActive
        txtSearch.Enabled = pi_blnActive
        btnSearch.Enabled = pi_blnActive
        ' Esc closes the form while browsing but only cancels the edit while editing.
        If pi_blnActive Then
            Me.CancelButton = btnExit
        Else
            Me.CancelButton = btnCancel
        End If
        pnlInput.Enabled = Not pi_blnActive
        pnlInput.Visible = Not pi_blnActive
        txtSearch.ReadOnly = Not pi_blnActive
        pnlSave.Visible = Not pi_blnActive

    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub BrowseItem(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox)

        Try

            With frmSearch_Item
                ' The search dialog is only shown when SetFormSearchItem returns True; a blank
                ' p_strID after the dialog closes is taken as no selection, and both text boxes
                ' are left unchanged.
                If .SetFormSearchItem(CInt(0), "", "", "", "", "", "1", "", "", False, "") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        po_txtId.Text = .p_strID
                        ' Filling the name from the database, not from the dialog, keeps the ID
                        ' and name from the same lookup.
                        GetItemInfo(po_txtId, po_txtName)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '--------------------------------------------------------------------------------------
    Private Function GetItemInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox) As Boolean
        Dim objCls As New clsMaster
        Dim dsItem As DataSet

        ' A blank ID returns False without touching the name box, so any earlier name stays.
        If Trim(po_txtId.Text) = "" Then Return False
        Try

            dsItem = objCls.GET_ITEM(Trim(po_txtId.Text), CInt(1), CInt(0), "", "", "", "", "", "", "", "", "")
            ' The name is cleared before the row check, so an ID with no matching item leaves the
            ' name empty; btnAdd relies on this to refuse unknown IDs.
            po_txtName.Text = ""

            With dsItem.Tables(0)
                If .Rows.Count > 0 Then
                    po_txtName.Text = Trim(.Rows(0)("ItemName"))
                    Return True
                Else
                    Return False
                End If
            End With

        Catch ex As Exception

            ' Lookup errors are swallowed and reported as not found, with no message box.
            Return False
        End Try
    End Function

    '--------------------------------------------------------------------------------------
    Private Sub InsertGrid()
        Dim objCls As New clsMaster
        Dim dsItem As DataSet
        Dim strFind As String
        Dim i As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Rebuilds the item list from GET_ITEM, passing the trimmed search text; dg1 column 0
            ' is left for the row number that dg1_RowPrePaint writes.
            strFind = Trim(txtSearch.Text)
            dsItem = objCls.GET_ITEM("", CInt(1), CInt(1), "", "", "", "", "", strFind, "", "", "")
            dg1.Rows.Clear()

            With dsItem.Tables(0)
                If .Rows.Count > 0 Then

                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemId"))
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                    Next
                End If
            End With

            ' Called directly so dg2 and txtID follow whatever row is current after the refill,
            ' including an empty list, where the handler ends with txtID blank and dg2 empty.
            dg1_CurrentCellChanged(dg1, Nothing)

            objCls = Nothing : dsItem = Nothing
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objCls = Nothing : dsItem = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InsertData()
        Dim objCls As New clsMaster
        Dim dsData As DataSet
        Dim i As Integer
        Dim strItemID As String

        Try
            ' Loads the header (name, base UOM) and the source lines for the item in txtID; every
            ' target is cleared first so a blank or unknown ID leaves an empty detail area.
            strItemID = Trim(txtID.Text)
            txtName.Text = ""
            txtUOM.Text = ""
            dg2.Rows.Clear()
            lblUpdate.Text = ""

            If strItemID = "" Then Exit Sub
            dsData = objCls.GET_ITEM(strItemID, "", CInt(1), "", "", "", "", "", "", "", "", "")

            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    txtName.Text = Trim(.Rows(0)("ItemName"))
                    txtUOM.Text = Trim(.Rows(0)("BaseUOM"))
                End If
            End With

            dsData = objCls.GET_BOM(strItemID, "", "", "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(0, i).Value = i + 1
                        dg2.Item(1, i).Value = Trim(.Rows(i).Item("ItemIDSrc"))
                        dg2.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                        ' Quantities are shown as whole numbers with thousands grouping, e.g. 1234
                        ' shows as "1,234" and 2.6 as "3"; SaveData later reads this text back
                        ' with CDbl.
                        dg2.Item(3, i).Value = Format(.Rows(i).Item("QtySrc"), "#,##0")
                        dg2.Item(4, i).Value = Trim(.Rows(i).Item("UOMSrc"))
                        ' The update label is filled whenever any line has a non-blank UpdateUser,
                        ' but its text always comes from the first row's user and date.
                        If Trim(pc_FixNull(.Rows(i).Item("UpdateUser"), "")) <> "" Then
                            lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If

                    Next
                End If
            End With
            objCls = Nothing : dsData = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objCls = Nothing : dsData = Nothing
        End Try
    End Sub


    Private Function IsValid() As Boolean
        Dim objCls As New clsMaster
        Dim dsData As DataSet
        Dim strMsgTitle As String = "Save Item Category"

        Try

            ' The only check before saving is that the grid has at least one source line.
            If dg2.RowCount <= 0 Then
                MsgBox("No Item Source found", MsgBoxStyle.Information, strMsgTitle)
                txtIDSource.Focus()
                Return False
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objCls = Nothing : dsData = Nothing
        End Try
        Return True
    End Function

    Private Function SaveData() As Boolean
        Dim objCls As New clsMaster
        Dim dsData As DataSet
        Dim i As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Starts from the "I_BOM" template and adds one row per dg2 line in grid order, so the
            ' saved list is exactly what the grid shows, including removals and edits made since
            ' loading.
            dsData = pc_GetDSTemplate("I_BOM")
            With dsData.Tables(0)
                For i = 0 To dg2.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("ItemID") = Trim(txtID.Text)
                    .Rows(i)("ItemIDSrc") = Trim(dg2.Item(1, i).Value)
                    ' Each row pairs a parent quantity of 1 in the parent's base UOM with the
                    ' source quantity, so a line "X, 3, PCS" is saved as 1 parent unit against 3
                    ' PCS of X.
                    .Rows(i)("Qty") = 1
                    .Rows(i)("UOM") = Trim(txtUOM.Text)
                    ' The grid text is formatted with grouping, so "1,250" parses back to 1250
                    ' under a culture that uses the comma as group separator.
                    .Rows(i)("QtySrc") = CDbl(dg2.Item(3, i).Value)
                    .Rows(i)("UOMSrc") = Trim(dg2.Item(4, i).Value)
                    .Rows(i)("UpdateUser") = G_strUserID
                    ' The server time is fetched once per row, not once per save.
                    .Rows(i)("UpdateDate") = pc_GetServerDateTime()
                Next

            End With

            ' Only edit mode writes; in any other mode the function's return variable stays False
            ' and the caller shows "Save Fail".
            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit : SaveData = objCls.UPDATE_BOM(dsData)
            End Select

            objCls = Nothing : dsData = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objCls = Nothing : dsData = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    '--------------------------------------------------------------------------------------
    Private Sub frmMas_BOM_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Re-runs the load routine on each activation while browsing, so returning to the form
        ' refreshes the list; it is skipped in edit mode so unsaved grid work survives switching
        ' windows.
        If m_FormMode = Nothing Then
            frmMas_BOM_Load(Nothing, Nothing)
        End If
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub frmMas_BOM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The save panel is placed where the button panel sits; SetObjectMode shows one or the
            ' other, so the two swap in the same spot.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = "" : txtID.Text = "" : txtName.Text = "" : txtUOM.Text = "" : lblUpdate.Text = ""
            SetObjectMode(True)
            InsertGrid()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' Edit needs a selected item, and the permission check must pass before any mode change.
        If Trim(txtID.Text) = "" Then Exit Sub

        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then
                Exit Sub
            End If
            SetObjectMode(False)
            InsertCbo()
            InsertBlank()
            txtIDSource.Focus()
            lblMode.Text = "FORM MODE EDIT DATA"
            ' The mode is set last, so an exception in the steps above leaves m_FormMode unchanged
            ' while the controls may already show edit mode.
            m_FormMode = FormModeEnum.Enum_Edit    'Change to Edit

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it and releases its controls.
        Me.Dispose()
    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If IsValid() Then
            If SaveData() Then
                MsgBox("Save Success", MsgBoxStyle.Information, vbNullString)
                ' Going back to browse mode reloads dg2 from the database, then InsertGrid
                ' refreshes the list and reselects, which loads the saved lines again.
                btnCancel_Click(btnCancel, Nothing)
                InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information, vbNullString)
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        lblMode.Text = ""
        SetObjectMode(True)
        ' Reloading the current item from the database discards any unsaved additions, edits or
        ' deletions in dg2.
        dg1_CurrentCellChanged(dg1, Nothing)
        ' Cleared after the reload so the Activated handler treats the form as browsing again.
        m_FormMode = Nothing
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim blnFound As Boolean
        Dim strMsgTitle As String = "Add Item Source BOM"

        Try
            '-- validate input
            If Trim(txtIDSource.Text) = "" Or Trim(txtNameSource.Text) = "" Then
                MsgBox("Item Source must be filled", MsgBoxStyle.Information, strMsgTitle)
                txtIDSource.Focus() : Exit Sub
            End If

            If Trim(txtNameSource.Text) = "" Then
                MsgBox("Item Source must be filled", MsgBoxStyle.Information, strMsgTitle)
                txtName.Focus() : Exit Sub
            End If

            ' CDbl throws on non-numeric text, which the Catch reports; the LostFocus handler
            ' normally turns such text into "0" first, which this check then rejects.
            If CDbl(txtQtySource.Text) <= 0 Then
                MsgBox("Qty Source must not be lower than 0", MsgBoxStyle.Information, strMsgTitle)
                txtQtySource.Focus() : Exit Sub
            End If

            If cboUOMSource.SelectedIndex < 0 Then
                MsgBox("UOM must be Choose", MsgBoxStyle.Information, strMsgTitle)
                cboUOMSource.Focus() : Exit Sub
            End If

            'serch duplicate input
            Dim i As Integer
            ' A source ID may appear only once per BOM; the trimmed grid ID is compared with the
            ' trimmed input.
            If dg2.RowCount > 0 Then
                For i = 0 To dg2.RowCount - 1
                    If Trim(dg2.Item(1, i).Value) = Trim(txtIDSource.Text) Then
                        blnFound = True : Exit For
                    End If
                Next i
            End If

            If Not blnFound Then
                ' The new row's index equals the old row count, e.g. with 3 lines the new line
                ' goes to index 3 and is numbered 4.
                i = dg2.RowCount
                dg2.Rows.Add()
                dg2.Item(0, i).Value = i + 1
                dg2.Item(1, i).Value = Trim(txtIDSource.Text)
                dg2.Item(2, i).Value = Trim(txtNameSource.Text)
                dg2.Item(3, i).Value = Format(CDbl(txtQtySource.Text), "#,##0")
                dg2.Item(4, i).Value = Trim(cboUOMSource.Text)
                InsertBlank()
                ' The combo is rebound after the inputs are cleared, so the next line starts from
                ' a fresh UOM list.
                InsertCbo()
            Else
                Dim strData(4) As String
                strData(0) = "Item Source : "
                strData(1) = Trim(txtIDSource.Text)
                strData(2) = "-"
                strData(3) = Trim(txtNameSource.Text)
                strData(4) = " duplicate input"
                MsgBox(String.Concat(strData), MsgBoxStyle.Information, "Duplicate Inputed")
                Exit Sub

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Dim strDelSourceID As String
        Dim strDelSourceName As String
        Dim i As Integer

        Try
            ' Deletion only changes the grid; the database is untouched until Save, and Cancel
            ' brings the line back.
            If dg2.RowCount <= 0 Then Exit Sub
            strDelSourceID = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            strDelSourceName = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)
            If Trim(strDelSourceID) = "" Then Exit Sub

            If MsgBox("Are You Sure To Delete Item Source : " & Trim(strDelSourceID) & " - " & strDelSourceName, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Delete Item Source BOM") = MsgBoxResult.Yes Then
                ' After removal the grid moves the current row to a neighbouring line.
                dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
                If dg2.RowCount > 0 Then
                    For i = dg2.CurrentRow.Index To dg2.RowCount - 1
                        dg2.Item(0, i).Value = i + 1
                    Next
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub txtIDSource_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIDSource.KeyDown
        Try

            ' F1 opens the item search; focus moves on only if a name was found.
            If e.KeyCode = Keys.F1 Then
                BrowseItem(txtIDSource, txtNameSource)
                If Trim(txtNameSource.Text) <> "" Then txtQtySource.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtIDSource_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIDSource.KeyPress
        Try
            Dim blnResult As Boolean

            ' The Enter key code (13) equals the carriage-return character code, so this
            ' comparison detects Enter in KeyPress.
            If Asc(e.KeyChar) = Keys.Enter Then

                ' With an ID typed, Enter looks it up directly; with a blank ID it opens the
                ' search dialog instead.
                If Trim(txtIDSource.Text) <> "" Then
                    blnResult = GetItemInfo(txtIDSource, txtNameSource)
                    If blnResult Then txtQtySource.Focus()
                Else
                    BrowseItem(txtIDSource, txtNameSource)
                    blnResult = Trim(txtNameSource.Text) <> ""
                    If blnResult Then txtQtySource.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtIDSource_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIDSource.LostFocus
        Try
            ' Resolving the name on leaving the box means a typed ID gets checked even when Enter
            ' is not pressed.
            GetItemInfo(txtIDSource, txtNameSource)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub txtQtySource_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtySource.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                cboUOMSource.Focus()
            Else
                ' Setting Handled to the helper's result blocks the keystroke when the helper
                ' returns True.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtySource_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtySource.LostFocus
        Dim dblValue As Double

        Try
            ' Non-numeric text leaves dblValue at 0, so the box then shows "0"; numeric text is
            ' rounded for display, e.g. 12.6 becomes "13".
            If IsNumeric(txtQtySource.Text) Then
                dblValue = CDbl(txtQtySource.Text)
            End If

            ' The value shown is the rounded text, and btnAdd stores that rounded text in the
            ' grid.
            txtQtySource.Text = Format(dblValue, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtNameSource_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNameSource.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtQtySource.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub cboUOMSource_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboUOMSource.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Enter moves through ID, quantity and UOM, then to the add button.
                btnAdd.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtIDSourceEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIDSourceEdit.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Enter walks the edit panel the same way: ID, quantity, UOM, then the button that
                ' applies the edit.
                txtQtyEdit.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQtyEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyEdit.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                cboUOMEdit.Focus()
            Else
                ' Same numeric filtering as the add-line quantity box.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub txtQtyEdit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyEdit.LostFocus
        Dim dblValue As Double

        Try
            If IsNumeric(txtQtyEdit.Text) Then
                dblValue = CDbl(txtQtyEdit.Text)
            End If

            ' As on the add panel, bad input becomes "0", which btnEditSrc then refuses.
            txtQtyEdit.Text = Format(dblValue, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub cboUOMEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboUOMEdit.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnEditSrc.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        ' If dg1 has no current row this line raises an error; On Error Resume Next skips it, so
        ' txtID stays blank and InsertData clears the detail area.
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
        btnDelete.Enabled = True
        ' Clearing a BOM is only offered when the selected item has at least one saved source
        ' line.
        If dg2.Rows.Count <= 0 Then btnDelete.Enabled = False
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
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_BOM_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The edit panel always sits exactly over the add panel, since only one of the two is
        ' shown at a time.
        pnlEdit.Location = pnlInput.Location
    End Sub

    Private Sub dg2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellDoubleClick
        Dim objMaster As New clsMaster
        Dim dsData As DataSet
        Dim i As Integer

        Try
            If dg2.RowCount <= 0 Then Exit Sub
            If Trim(dg2.Item(1, dg2.CurrentRow.Index).Value) = "" Then Exit Sub
            ' The search box is only enabled in browse mode, so line editing by double-click works
            ' only in edit mode.
            If txtSearch.Enabled = True Then Exit Sub

            ' While a line is being edited, the grid, save panel, add panel and the header text
            ' boxes and labels are disabled, so the grid row being edited cannot change under the
            ' edit panel.
            pnlSave.Enabled = False : pnlInput.Enabled = False : pnlInput.Visible = False : dg2.Enabled = False
            For Each itm As Control In pnlData2.Controls
                If TypeOf itm Is TextBox Or TypeOf itm Is Label Then itm.Enabled = False
            Next

            pnlEdit.Enabled = True : pnlEdit.Visible = True
            txtIDSourceEdit.Text = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
            txtNameSourceEdit.Text = Trim(dg2.Item(2, dg2.CurrentRow.Index).Value)
            txtQtyEdit.Text = Format(CDbl(dg2.Item(3, dg2.CurrentRow.Index).Value), "#,##0")

            dsData = objMaster.GET_UOM("", "")

            cboUOMEdit.DataSource = dsData.Tables(0)
            cboUOMEdit.DisplayMember = "UOM"
            cboUOMEdit.ValueMember = "UOM"

            ' Selects the combo entry whose value equals the line's UOM by stepping through the
            ' indexes; if none matches, the loop ends with the last entry selected.
            For i = 0 To cboUOMEdit.Items.Count - 1
                cboUOMEdit.SelectedIndex = i
                If cboUOMEdit.SelectedValue = Trim(dg2.Item(4, dg2.CurrentRow.Index).Value) Then Exit For
            Next

            ' Esc now closes only the line editor; btnCancelEditSrc gives Esc back to the
            ' edit-mode cancel.
            Me.CancelButton = btnCancelEditSrc
            txtQtyEdit.Focus()

            objMaster = Nothing
            dsData = Nothing
        Catch ex As Exception
            objMaster = Nothing
            dsData = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancelEditSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelEditSrc.Click
        Dim objCtrl As Object

        Try
            ' Undoes exactly what dg2_CellDoubleClick disabled and hides the edit panel again.
            pnlSave.Enabled = True : pnlInput.Enabled = True : pnlInput.Visible = True : dg2.Enabled = True
            For Each objCtrl In pnlData2.Controls
                If TypeOf objCtrl Is TextBox Or TypeOf objCtrl Is Label Then
                    objCtrl.Enabled = True
                End If
            Next

            pnlEdit.Enabled = False : pnlEdit.Visible = False

            Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEditSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditSrc.Click
        Dim blnFound As Boolean
        Dim strMsgTitle As String = "Edit Item Source BOM"
        Try

            ' Zero and negative quantities are refused.
            If CDbl(txtQtyEdit.Text) <= 0 Then
                MsgBox("Qty Source must not be lower than 0", MsgBoxStyle.Information, strMsgTitle)
                txtQtyEdit.Focus()
                Exit Sub
            End If

            If cboUOMEdit.SelectedIndex < 0 Then
                MsgBox("UOM must be Choose", MsgBoxStyle.Information, strMsgTitle)
                cboUOMEdit.Focus()
                Exit Sub
            End If

            'serch duplicate input
            Dim i As Integer
            If dg2.RowCount > 0 Then
                For i = 0 To dg2.RowCount - 1
                    ' The ID box can still be typed in, so the edit is applied only if its trimmed
                    ' ID matches a grid line.
                    If Trim(dg2.Item(1, i).Value) = Trim(txtIDSourceEdit.Text) Then
                        blnFound = True : Exit For
                    End If
                Next i
            End If

            If blnFound Then
                For i = 0 To dg2.RowCount - 1
                    If Trim(dg2.Item(1, i).Value) = Trim(txtIDSourceEdit.Text) Then
                        ' Only quantity and UOM change; the ID, name and row number of the line
                        ' stay as they were.
                        dg2.Item(3, i).Value = Format(CDbl(txtQtyEdit.Text), "#,##0")
                        dg2.Item(4, i).Value = Trim(cboUOMEdit.Text)
                        Exit For
                    End If
                Next i
                ' Closes the edit panel only after a successful change; on a mismatch the panel
                ' stays open.
                btnCancelEditSrc_Click(btnCancelEditSrc, Nothing)
            Else
                Dim strData(4) As String
                strData(0) = "Item Source : "
                strData(1) = Trim(txtIDSourceEdit.Text)
                strData(2) = "-"
                strData(3) = Trim(txtNameSourceEdit.Text)
                strData(4) = " not found in grid"
                MsgBox(String.Concat(strData), MsgBoxStyle.Information, "Item not Found")
                Exit Sub

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Column 0 always shows the 1-based row position; it is written only when it
                ' differs, so the cell is not rewritten on every paint.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Same numbering for dg2, which keeps numbers right after rows are added or
                ' removed.
                If Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objCls As clsMaster

        If Trim(txtID.Text) = "" Then Exit Sub
        ' The button is disabled when the item has no saved lines, and this guard repeats that
        ' rule.
        If btnDelete.Enabled = False Then Exit Sub
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then
                Exit Sub
            End If

            If MsgBox("Are you sure to Clear This BOM Item Source", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Clear BOM Item Source") = MsgBoxResult.Yes Then
                objCls = New clsMaster
                ' Removes the whole saved BOM of the selected item at once, not a single line; a
                ' False result is reported as the BOM being in use elsewhere.
                If objCls.DELETE_BOM(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    ' Refreshing the list reselects a row and reloads dg2, which then shows the
                    ' empty BOM and disables this button.
                    InsertGrid()
                Else
                    MsgBox("BOM Item Source can not Delete" & vbCr & "BOM Item Source had been used in other function", MsgBoxStyle.Information)
                End If
                objCls = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    Private Sub dg2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellContentClick
    End Sub

    Private Sub txtIDSource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIDSource.TextChanged
    End Sub
End Class
