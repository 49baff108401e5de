''' <summary>
''' Maintains member master records: a grid lists members matching the search text, and moving the
''' grid's current cell loads that member's full record into the pnlData2 detail panel through
''' dg1_CurrentCellChanged and InsertData. Add and Edit switch the form into an editing layout,
''' where the save panel replaces the button panel, the fields unlock and the grid is disabled; Save
''' then runs IsValid and SaveData, which sends a one-row DataSet to clsMaster. m_FormMode is the
''' shared state that links these steps: Add or Edit while editing and Enum_None after Cancel or a
''' successful Save. IsValid checks for a duplicate ID only in Add mode, and SaveData uses the mode
''' to choose between insert and update, so the Add and Edit handlers must set the mode before the
''' user can press Save.
''' </summary>
Public Class frmMas_Member
    ''' <summary>
    ''' Set by the Add, Edit and Cancel handlers and read by Activated, IsValid and SaveData; it
    ''' decides whether Save inserts or updates.
    ''' </summary>
    Private m_FormMode As FormModeEnum
#Region "Procedure And Function"

    ''' <summary>
    ''' Only TextBoxes directly inside pnlData2 are cleared. The check box and date pickers keep
    ''' their values until InsertData or the Add handler sets them.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            For Each Ctrl As Control In pnlData2.Controls
                If TypeOf (Ctrl) Is TextBox Then
                    CType(Ctrl, TextBox).Text = ""
                End If
            Next
            ' The numeric fields are reset to zero rather than left empty, because SaveData
            ' converts them with CDbl, and an empty string there would throw and make the save
            ' fail.
            txtDiscRate.Text = Format(0, "0.##")
            txtCountPoint.Text = 0
            txtPlafond.Text = 0
            txtDeposit.Text = 0
            txtCredit.Text = 0
            ' The group list is rebound on every blank, so the combo's contents and selection are
            ' refreshed each time before InsertData looks for a matching group.
            Call InsertCbo()
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Binds cboMbrGroup to the member-group table: it shows GroupMemberName and keeps
    ''' GroupMemberID as SelectedValue. InsertData matches on that value and SaveData stores it.
    ''' </summary>
    Private Sub InsertCbo()
        Dim O_clsMaster As New clsMaster
        Dim O_dsTmp As DataSet
        Try
            ' All filter arguments are empty and only the current user ID is passed.
            O_dsTmp = O_clsMaster.GET_MEMBERGROUP("", "", "", "", "", G_strUserID)
            Me.cboMbrGroup.DataSource = O_dsTmp.Tables(0)
            Me.cboMbrGroup.DisplayMember = "GroupMemberName"
            Me.cboMbrGroup.ValueMember = "GroupMemberID"
            O_clsMaster = Nothing
            O_dsTmp = Nothing
        Catch ex As Exception
            O_clsMaster = Nothing
            O_dsTmp = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' True gives the browsing layout and False the editing layout. For example,
    ''' SetObjectMode(False) hides pnlBtn, shows pnlSave, makes the text boxes editable, enables the
    ''' combo, check box and date pickers, and disables search and the grid so the selection cannot
    ''' change during an edit.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = (pi_blnActive = False)
            ' In browse mode the text boxes are made ReadOnly rather than disabled, so their text
            ' can still be read and selected.
            For Each Ctrl As Control In pnlData2.Controls
                If TypeOf (Ctrl) Is TextBox Then
                    CType(Ctrl, TextBox).ReadOnly = pi_blnActive
                End If
            Next
            For Each ctrl As Control In pnlData2.Controls
                ' Text boxes are skipped because the loop above already handled them, and labels
                ' are skipped so they keep their normal look.
                If Not (TypeOf (ctrl) Is TextBox Or TypeOf (ctrl) Is Label) Then
                    ctrl.Enabled = (pi_blnActive = False)
                End If
            Next
            ' CancelButton decides what Esc triggers: Exit while browsing, Cancel while editing.
            If pi_blnActive = True Then
                Me.CancelButton = btnExit
            Else
                Me.CancelButton = btnCancel
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid from the search text. Column 0 holds the row number drawn by
    ''' dg1_RowPrePaint, column 1 the active flag, column 2 the ID and column 3 the name.
    ''' </summary>
    Private Sub InsertGrid()
        Dim O_clsMaster As New clsMaster
        Dim O_dsTmp As DataSet
        Dim str_Search As String
        Dim int_Row As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            str_Search = Trim(txtSearch.Text)
            O_dsTmp = O_clsMaster.GET_MEMBER("", "", "", "", "", "", str_Search, G_strUserID)
            ' Clearing first means each Rows.Add lands at index int_Row, so the Item(col, int_Row)
            ' writes go to the row that was just added.
            dg1.Rows.Clear()
            With O_dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    For int_Row = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Only an Active value of 1 shows as checked; any other value shows
                        ' unchecked.
                        dg1.Item(1, int_Row).Value = IIf(.Rows(int_Row).Item("Active") = 1, True, False)
                        dg1.Item(2, int_Row).Value = Trim(.Rows(int_Row).Item("MemberID"))
                        dg1.Item(3, int_Row).Value = Trim(.Rows(int_Row).Item("MemberName"))
                    Next
                End If
            End With
            ' Called by hand so that the detail panel matches the new current row. If the grid is
            ' empty, the handler leaves txtID blank and InsertData clears the panel.
            Call dg1_CurrentCellChanged(dg1, Nothing)
            O_clsMaster = Nothing
            O_dsTmp = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            O_clsMaster = Nothing
            O_dsTmp = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the detail panel for the ID in txtID. The panel is blanked first, so an empty ID, or
    ''' an ID that is not found, leaves an empty form instead of the previous member's data.
    ''' </summary>
    Private Sub InsertData()
        Dim O_clsMaster As New clsMaster
        Dim O_dsTmp As DataSet
        Dim int_Row As Integer
        Dim int_Combo As Integer
        Dim str_MemberID As String
        Dim str_Search As String

        Try
            str_MemberID = Trim(txtID.Text)
            'Isi dulu semua yg kosong dengan ""
            Call InsertBlank()
            If str_MemberID = "" Then Exit Sub
            str_Search = Trim(txtSearch.Text)
            ' The lookup passes only the member ID, which is the first argument.
            O_dsTmp = O_clsMaster.GET_MEMBER(str_MemberID, "", "", "", "", "", "", "")
            With O_dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    For int_Row = 0 To .Rows.Count - 1
                        ' Concatenating with an empty string turns a DBNull column into an empty
                        ' string, so Trim does not fail on a null.
                        txtID.Text = Trim(.Rows(int_Row).Item("MemberID") & "")
                        txtName.Text = Trim(.Rows(int_Row).Item("MemberName") & "")
                        chkStsActive.Checked = IIf(.Rows(int_Row).Item("Active") = 1, True, False)
                        txtBarcode.Text = Trim(.Rows(int_Row).Item("BarcodeNo") & "")
                        ' Walks the combo items by setting SelectedIndex until SelectedValue
                        ' equals the stored group. For example, with three groups where the stored
                        ' ID is the second one, the loop stops at index 1. If nothing matches, the
                        ' loop ends on the last item, so that item stays selected.
                        For int_Combo = 0 To cboMbrGroup.Items.Count - 1
                            cboMbrGroup.SelectedIndex = int_Combo
                            If cboMbrGroup.SelectedValue = .Rows(0).Item("GroupMemberID") Then
                                Exit For
                            End If
                        Next
                        ' RegisterDate and ExpDate are passed to CDate with no fallback, so a null
                        ' in either raises an error that the Catch shows. BirthDate is given a
                        ' fixed fallback date through pc_FixNull.
                        dtpRegisterDate.Value = CDate(.Rows(0).Item("RegisterDate"))
                        dtpExpDate.Value = CDate(.Rows(0).Item("ExpDate"))
                        dtpBirthDate.Value = CDate(pc_FixNull(.Rows(0).Item("BirthDate"), CDate("1 Jan 2010")))
                        txtKTPNo.Text = Trim(.Rows(int_Row).Item("KTPNo") & "")
                        txtAddress.Text = Trim(.Rows(int_Row).Item("Address") & "")
                        txtPhone.Text = Trim(.Rows(int_Row).Item("Phone") & "")
                        txtMobile.Text = Trim(.Rows(int_Row).Item("Mobile") & "")
                        txtEmail.Text = Trim(.Rows(int_Row).Item("Email") & "")
                        ' The formats match the LostFocus handlers. "0.##" shows at most two
                        ' decimals, so 7 becomes "7" and 3.456 becomes "3.46". "#,##0" rounds to a
                        ' whole number with group separators, so 1500000 becomes "1,500,000".
                        txtDiscRate.Text = Format(pc_FixNull(.Rows(int_Row).Item("DiscountRate"), 0), "0.##")
                        txtPlafond.Text = Format(pc_FixNull(.Rows(int_Row).Item("Plafond"), 0), "#,##0")
                        txtCountPoint.Text = Format(pc_FixNull(.Rows(int_Row).Item("CountPoint"), 0), "#,##0")
                        txtDeposit.Text = Format(pc_FixNull(.Rows(int_Row).Item("Deposit"), 0), "#,##0")
                        txtCredit.Text = Format(pc_FixNull(.Rows(int_Row).Item("Credit"), 0), "#,##0")
                        ' The audit labels are filled only when a user name is stored; otherwise
                        ' they stay empty from InsertBlank.
                        If Not Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) = "" Then
                            lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                        End If
                        If Not Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) = "" Then
                            lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                        End If
                    Next
                End If
            End With
            O_clsMaster = Nothing
            O_dsTmp = Nothing
        Catch ex As Exception
            O_clsMaster = Nothing
            O_dsTmp = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and moves focus to
    ''' the field at fault. The order is: ID filled, ID not already present (Add mode only), name
    ''' filled, barcode unused by another member, group chosen.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim O_clsMaster As New clsMaster
        Dim O_dsTmp As DataSet
        ' Caption shared by all the validation messages.
        Const cms_str = "Save Member"

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, cms_str)
                txtID.Focus()
                Return False
            End If
            If m_FormMode = FormModeEnum.Enum_Add Then
                O_dsTmp = O_clsMaster.GET_MEMBER(Trim(txtID.Text), "", "", "", "", "", "", "")
                If O_dsTmp.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, cms_str)
                    txtID.Focus()
                    Return False
                End If
            End If
            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, cms_str)
                txtName.Focus()
                Return False
            End If
            ' The lookup is by barcode, the second argument. It fails only when the first matching
            ' row belongs to a different ID, so a member being edited can keep its own barcode.
            If Not Trim(txtBarcode.Text) = "" Then
                O_dsTmp = O_clsMaster.GET_MEMBER("", Trim(txtBarcode.Text), "", "", "", "", "", "")
                If O_dsTmp.Tables(0).Rows.Count > 0 Then
                    If O_dsTmp.Tables(0).Rows(0).Item("MemberID") <> Trim(txtID.Text) Then
                        MsgBox(lblBarcode.Text & " has been used in another member", MsgBoxStyle.Information, cms_str)
                        O_clsMaster = Nothing
                        O_dsTmp = Nothing
                        txtBarcode.Focus()
                        Return False
                    End If
                    O_clsMaster = Nothing
                    O_dsTmp = Nothing
                End If
            End If
            If cboMbrGroup.SelectedIndex < 0 Then
                MsgBox(lblMbrGrp.Text & " must be Choose", MsgBoxStyle.Information, cms_str)
                cboMbrGroup.Focus()
                Return False
            End If
        Catch ex As Exception
            O_clsMaster = Nothing
            O_dsTmp = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds a one-row DataSet from the M_Member template, fills it from the controls and hands it
    ''' to INSERT_MEMBER or UPDATE_MEMBER according to m_FormMode. It returns that call's result, or
    ''' False if an exception is caught.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim O_clsMaster As New clsMaster
        Dim O_dsTmp As DataSet
        Dim O_dt As DataTable

        Try
            Me.Cursor = Cursors.WaitCursor
            O_dsTmp = pc_GetDSTemplate("M_Member")
            O_dt = O_dsTmp.Tables(0)
            O_dt.Rows.Add()
            O_dt.Rows(0).Item("MemberID") = Trim(txtID.Text)
            O_dt.Rows(0).Item("MemberName") = Trim(txtName.Text)
            O_dt.Rows(0).Item("BarcodeNo") = Trim(txtBarcode.Text)
            O_dt.Rows(0).Item("GroupMemberID") = Trim(cboMbrGroup.SelectedValue)
            O_dt.Rows(0).Item("RegisterDate") = dtpRegisterDate.Value
            O_dt.Rows(0).Item("ExpDate") = dtpExpDate.Value
            O_dt.Rows(0).Item("BirthDate") = dtpBirthDate.Value
            O_dt.Rows(0).Item("KTPNo") = Trim(txtKTPNo.Text)
            O_dt.Rows(0).Item("Address") = Trim(txtAddress.Text)
            O_dt.Rows(0).Item("Phone") = Trim(txtPhone.Text)
            O_dt.Rows(0).Item("Mobile") = Trim(txtMobile.Text)
            O_dt.Rows(0).Item("Email") = Trim(txtEmail.Text)
            ' CDbl reads the displayed text. InsertBlank and the LostFocus handlers keep these
            ' fields numeric, with non-numeric input turned into 0.
            O_dt.Rows(0).Item("DiscountRate") = CDbl(txtDiscRate.Text)
            O_dt.Rows(0).Item("Plafond") = CDbl(txtPlafond.Text)
            O_dt.Rows(0).Item("CountPoint") = CDbl(txtCountPoint.Text)
            O_dt.Rows(0).Item("Deposit") = CDbl(txtDeposit.Text)
            O_dt.Rows(0).Item("Credit") = CDbl(txtCredit.Text)
            O_dt.Rows(0).Item("Active") = IIf(chkStsActive.Checked, 1, 0)
            ' Both the entry and update user and time columns are filled in Add and Edit mode
            ' alike, with each time taken from pc_GetServerDateTime.
            O_dt.Rows(0).Item("EntryUser") = G_strUserID
            O_dt.Rows(0).Item("EntryDate") = pc_GetServerDateTime()
            O_dt.Rows(0).Item("UpdateUser") = G_strUserID
            O_dt.Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
            O_dt = Nothing
            ' If m_FormMode is neither Add nor Edit, no clsMaster call is made and this True is
            ' returned.
            SaveData = True
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = O_clsMaster.INSERT_MEMBER(O_dsTmp)
                Case FormModeEnum.Enum_Edit
                    SaveData = O_clsMaster.UPDATE_MEMBER(O_dsTmp)
            End Select
            O_clsMaster = Nothing
            O_dsTmp = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            O_clsMaster = Nothing
            O_dsTmp = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SaveData = False
        End Try
    End Function
#End Region
#Region "Control Event"
    ''' <summary>
    ''' Runs on every activation, not only the first, so each time the form becomes active while
    ''' m_FormMode is Enum_None the panel is blanked and the browse layout is applied again.
    ''' </summary>
    Private Sub frmMas_Member_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then
                Call InsertBlank()
                Call SetObjectMode(True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_Member_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' pnlSave is placed where pnlBtn sits, so SetObjectMode can swap the two panels in the
            ' same spot by toggling their visibility.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            For Each CTrl As Control In pnlData2.Controls
                ' Enter-to-next-field handling is attached only to direct children of pnlData2
                ' that are not panels, labels or grids, and txtAddress is left out so Enter keeps
                ' its normal behaviour there.
                If Not (TypeOf (CTrl) Is Panel Or TypeOf (CTrl) Is Label Or TypeOf (CTrl) Is DataGridView) Then
                    If Not CTrl.Name = "txtAddress" Then
                        AddHandler CTrl.KeyDown, AddressOf Control_KeyDown
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' The permission check comes first, so a user without insert rights never leaves
            ' browse mode.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            lblMode.Text = "FORM MODE ADD NEW DATA"
            ' The mode is set before the layout changes, so IsValid's duplicate check and
            ' SaveData's insert branch both apply when Save is pressed.
            m_FormMode = FormModeEnum.Enum_Add
            Call InsertBlank()
            Call SetObjectMode(False)
            txtID.Enabled = True
            txtID.Focus()
            ' This runs after SetObjectMode(False), which enables every non-text control;
            ' disabling the check box here keeps new members active.
            chkStsActive.Checked = True
            chkStsActive.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            ' The record is reloaded from the database before it is unlocked, so the user edits
            ' current data. txtID is then disabled because the update uses that ID.
            Call InsertData()
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            Call SetObjectMode(False)
            txtID.Enabled = False
            txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim O_clsMaster As clsMaster
        Dim tmpStr(4) As String

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            tmpStr(0) = "Are you sure to Delete This Member : "
            tmpStr(1) = Trim(txtID.Text)
            tmpStr(2) = " - "
            ' The name comes from the grid's current row, which dg1_CurrentCellChanged keeps in
            ' step with txtID.
            tmpStr(3) = Trim(dg1.Item(3, dg1.CurrentRow.Index).Value)
            tmpStr(4) = " ?"
            If MsgBox(String.Concat(tmpStr), CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), "Delete Member") = MsgBoxResult.Yes Then
                O_clsMaster = New clsMaster
                ' A False result is reported as the member being in use elsewhere. On success the
                ' grid is reloaded, which also refreshes the detail panel.
                If O_clsMaster.DELETE_MEMBER(Trim(txtID.Text)) = True Then
                    MsgBox("Delete Success", CType(MsgBoxStyle.Information, MsgBoxStyle))
                    Call InsertGrid()
                Else
                    MsgBox("Member can not Delete" & Chr(13) & "Member had been used in other function", CType(MsgBoxStyle.Information, MsgBoxStyle))
                End If
                O_clsMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' On success, Cancel is called to return to browse mode and reset m_FormMode, and then the
    ''' grid is reloaded to show the change. On failure the form stays in edit mode with the user's
    ''' input kept.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = True Then
                If SaveData() = True Then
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
    ''' Re-enables txtID, which Edit disabled. It then reloads the current grid row into the panel,
    ''' which throws away unsaved edits, and only after that resets the mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            Call SetObjectMode(True)
            txtID.Enabled = True
            Call dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' The click that starts a double-click has already moved the current cell, so txtID holds that
    ''' row's ID. btnEdit_Click still applies its permission check.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            Call btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' When the grid has no current row, reading CurrentRow.Index throws and the error is
        ' skipped. txtID then stays empty from the line before, so InsertData blanks the panel.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        Call InsertData()
    End Sub
    ''' <summary>
    ''' Keeps column 0 as a 1-based row number; for example, row index 4 shows 5. The cell is
    ''' written only when it differs, which avoids rewriting it on every paint.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If Not e.RowIndex < 0 Then
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            Call InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' The Enter character has code 13, the same value as Keys.Enter, so pressing Enter in
            ' the search box runs the search.
            If Asc(e.KeyChar) = Keys.Enter Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Attached in Load. It moves to the next tab stop, looking into nested containers and wrapping
    ''' around from the last control to the first.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
    End Sub
    ''' <summary>
    ''' Enter moves focus through the numeric fields in the order discount rate, plafond, count
    ''' point, deposit, credit and then the Save button. Other keys are swallowed when
    ''' pc_InputNumeric returns True; this field passes True as its second argument, where the other
    ''' numeric fields pass False.
    ''' </summary>
    Private Sub txtDiscRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPlafond.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' tmpDbl starts at 0, so non-numeric text such as "abc" becomes "0". Numeric text is
    ''' reformatted, so "3.456" becomes "3.46".
    ''' </summary>
    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        Dim tmpDbl As Double

        Try
            If IsNumeric(txtDiscRate.Text) Then tmpDbl = CDbl(txtDiscRate.Text)
            txtDiscRate.Text = Format(tmpDbl, "0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter jumps to count point; other keys are filtered by pc_InputNumeric.
    ''' </summary>
    Private Sub txtPlafond_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPlafond.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtCountPoint.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Shows whole numbers with group separators; empty or non-numeric text becomes "0".
    ''' </summary>
    Private Sub txtPlafond_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlafond.LostFocus
        Dim tmpDbl As Double

        Try
            If IsNumeric(txtPlafond.Text) Then tmpDbl = CDbl(txtPlafond.Text)
            txtPlafond.Text = Format(tmpDbl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter jumps to deposit; other keys are filtered the same way as plafond.
    ''' </summary>
    Private Sub txtCountPoint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCountPoint.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDeposit.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same "#,##0" reformatting as plafond, so SaveData's CDbl always gets a number.
    ''' </summary>
    Private Sub txtCountPoint_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountPoint.LostFocus
        Dim tmpDbl As Double

        Try
            If IsNumeric(txtCountPoint.Text) Then tmpDbl = CDbl(txtCountPoint.Text)
            txtCountPoint.Text = Format(tmpDbl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter jumps to credit; other keys are filtered by pc_InputNumeric.
    ''' </summary>
    Private Sub txtDeposit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeposit.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtCredit.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Reformats with "#,##0", so a blank deposit is saved as 0.
    ''' </summary>
    Private Sub txtDeposit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeposit.LostFocus
        Dim tmpDbl As Double

        Try
            If IsNumeric(txtDeposit.Text) Then tmpDbl = CDbl(txtDeposit.Text)
            txtDeposit.Text = Format(tmpDbl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves straight to the Save button, which ends the chain of numeric fields.
    ''' </summary>
    Private Sub txtCredit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredit.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSave.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Reformats with "#,##0", the same format InsertData uses to show the stored credit.
    ''' </summary>
    Private Sub txtCredit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCredit.LostFocus
        Dim tmpDbl As Double

        Try
            If IsNumeric(txtCredit.Text) Then tmpDbl = CDbl(txtCredit.Text)
            txtCredit.Text = Format(tmpDbl, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Phone keys are filtered by pc_InputPhone instead of the numeric filter; Enter moves to
    ''' mobile.
    ''' </summary>
    Private Sub txtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtMobile.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same phone filter as txtPhone; Enter moves to email.
    ''' </summary>
    Private Sub txtMobile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobile.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtEmail.Focus()
            Else
                e.Handled = pc_InputPhone(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region
End Class
