''' <summary>
''' Master Coupon list and detail form (MainForm Coupon menu), in the style of the other
''' code/name master forms: a coupon number, its coupon group, create and expire dates. A
''' coupon used by a POS sale shows the POS number and can no longer be edited or deleted.
''' </summary>
Public Class frmMas_Coupon
    ''' <summary>
    ''' Holds Add, Edit or None and decides which duplicate check and which save call run.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Coupon group of the record last loaded by InsertData, blank after InsertBlank. It keeps the
    ''' group the record had before editing: IsValid compares the combo against it, and the update
    ''' and delete calls receive it with the coupon number.
    ''' </summary>
    Dim m_strCouponGroup As String = ""

#Region "Sub Procedure"
    ''' <summary>
    ''' Resets the detail fields. Both dates fall back to the server's current time, and the coupon
    ''' group combo keeps its current selection.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            txtPOSNo.Text = ""
            dtpCreateDate.Value = pc_GetServerDateTime()
            dtpExpireDate.Value = pc_GetServerDateTime()
            m_strCouponGroup = ""
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the group combo to all coupon groups, showing the name and using the group ID as
    ''' SelectedValue. The combo must be bound before InsertData sets SelectedValue.
    ''' </summary>
    Private Sub InsertCbo()
        Dim l_clsMaster As New clsMaster
        Try
            cboCouponGroup.DataSource = l_clsMaster.GET_COUPONGROUP("", "", "", "").Tables(0)
            cboCouponGroup.DisplayMember = "CouponGroupName"
            cboCouponGroup.ValueMember = "CouponGroupID"
            l_clsMaster = Nothing
        Catch ex As Exception
            l_clsMaster = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True is browse mode and False is editing. Text boxes switch ReadOnly, while every other
    ''' non-label control in the data panel, including the combo and date pickers, switches Enabled.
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
                ElseIf Not TypeOf c Is Label Then
                    c.Enabled = Not pi_blnActive
                End If
            Next
            ' The POS number is never typed; it only shows the sale that used the coupon, so it
            ' stays read-only even while editing.
            txtPOSNo.ReadOnly = True
            CancelButton = IIf(pi_blnActive, btnExit, btnCancel)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Lists coupons matching the search text. Column 1 holds the coupon number and column 2 the
    ''' group ID, which InsertData needs because the lookup also takes the group.
    ''' </summary>
    Private Sub InsertGrid()
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            l_dsData = l_clsMaster.GET_COUPON("", Trim(txtSearch.Text), "")
            dg1.Rows.Clear()
            With l_dsData.Tables(0)
                For I As Integer = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1(1, I).Value = Trim(.Rows(I)("CouponNo") & "")
                    dg1(2, I).Value = Trim(.Rows(I)("CouponGroupID") & "")
                Next
            End With
            ' Refreshes the detail panel from the current row, or blanks it when the list is
            ' empty.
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
    ''' Loads the coupon identified by txtID and by the group in the current grid row, filling the
    ''' combo, dates, POS number and audit labels.
    ''' </summary>
    Private Sub InsertData()
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Dim l_ID As String
        Dim l_Group As String
        Try
            l_ID = Trim(txtID.Text)
            l_Group = ""
            ' Both parts of the key are captured before InsertBlank clears the fields; with no
            ' current row the group stays blank.
            If dg1.CurrentRow IsNot Nothing Then l_Group = Trim(dg1(2, dg1.CurrentRow.Index).Value & "")
            InsertBlank()
            If l_ID = "" Then Exit Sub
            l_dsData = l_clsMaster.GET_COUPON(l_ID, "", l_Group)
            With l_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    txtID.Text = Trim(.Rows(0)("CouponNo") & "")
                    m_strCouponGroup = Trim(.Rows(0)("CouponGroupID") & "")
                    cboCouponGroup.SelectedValue = m_strCouponGroup
                    ' A null date leaves the picker at the server time set by InsertBlank.
                    If Not IsDBNull(.Rows(0)("CreateDate")) Then dtpCreateDate.Value = .Rows(0)("CreateDate")
                    If Not IsDBNull(.Rows(0)("ExpireDate")) Then dtpExpireDate.Value = .Rows(0)("ExpireDate")
                    txtPOSNo.Text = Trim(.Rows(0)("POSNo") & "")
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
    ''' Checks the number, the group selection, duplicates and the date order, stopping at the first
    ''' failure with a message and focus on the field concerned.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim l_clsMaster As New clsMaster
        Dim l_msg As String = "Save Coupon"
        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, l_msg)
                txtID.Focus()
                Return False
            End If
            If cboCouponGroup.SelectedIndex < 0 Then
                MsgBox(lblName.Text & " must be choose", MsgBoxStyle.Information, l_msg)
                cboCouponGroup.Focus()
                Return False
            End If
            ' A duplicate check runs when adding, or when an edit moves the coupon to another
            ' group, and it looks up the number together with the new group. For example, editing
            ' number 100 loaded from group A and choosing group B looks up 100 in B, while keeping
            ' group A skips the lookup.
            If m_FormMode = FormModeEnum.Enum_Add Or Trim(cboCouponGroup.SelectedValue & "") <> m_strCouponGroup Then
                If l_clsMaster.GET_COUPON(Trim(txtID.Text), "", Trim(cboCouponGroup.SelectedValue & "")).Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, l_msg)
                    txtID.Focus()
                    Return False
                End If
            End If
            ' Only the date parts are compared, so an expiry on the same day as creation is
            ' accepted.
            If dtpCreateDate.Value.Date > dtpExpireDate.Value.Date Then
                MsgBox("Expire date must be greater than create date", MsgBoxStyle.Information, l_msg)
                dtpExpireDate.Focus()
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds one row from the M_Coupon template, stamping the session's branch and user, and
    ''' returns the result of the insert or update call. With neither Add nor Edit mode nothing is
    ''' sent and False is returned.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim l_clsMaster As New clsMaster
        Dim l_dsData As DataSet
        Dim l_tblData As DataTable
        Dim l_blnOK As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            l_dsData = pc_GetDSTemplate("M_Coupon")
            l_tblData = l_dsData.Tables(0)
            l_tblData.Rows.Add()
            l_tblData.Rows(0)("CouponNo") = Trim(txtID.Text)
            l_tblData.Rows(0)("CouponGroupID") = Trim(cboCouponGroup.SelectedValue & "")
            l_tblData.Rows(0)("CreateDate") = dtpCreateDate.Value.Date
            l_tblData.Rows(0)("ExpireDate") = dtpExpireDate.Value.Date
            l_tblData.Rows(0)("BranchID") = G_strBranchID
            l_tblData.Rows(0)("EntryUser") = G_strUserID
            l_tblData.Rows(0)("EntryDate") = pc_GetServerDateTime()
            l_tblData.Rows(0)("UpdateUser") = G_strUserID
            l_tblData.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            l_tblData = Nothing
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    l_blnOK = l_clsMaster.INSERT_COUPON(l_dsData)
                Case FormModeEnum.Enum_Edit
                    ' The update call also receives the group loaded before editing, which may
                    ' differ from the new group in the row.
                    l_blnOK = l_clsMaster.UPDATE_COUPON(l_dsData, m_strCouponGroup)
            End Select
            l_clsMaster = Nothing
            l_dsData = Nothing
            Me.Cursor = Cursors.Default
            Return l_blnOK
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
    ''' Hides the unused name box and save-and-next, and binds the group list before anything loads
    ''' a record; the grid is filled last.
    ''' </summary>
    Private Sub frmMas_Coupon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            txtName.Visible = False
            btnSaveNext.Visible = False
            InsertCbo()
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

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
    ''' Requires update permission, a loaded coupon and an empty POS number. The number and the
    ''' create date stay locked, so only the group and the expiry can change.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If Trim(txtPOSNo.Text) <> "" Then
                MsgBox("Coupon had been used in POS : " & Trim(txtPOSNo.Text), MsgBoxStyle.Information, "Edit Coupon")
                Exit Sub
            End If
            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            txtID.Enabled = False
            dtpCreateDate.Enabled = False
            cboCouponGroup.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' A coupon used by a sale is refused before the confirmation. The delete call receives the
    ''' number and the loaded group.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If Trim(txtPOSNo.Text) <> "" Then
                MsgBox("Coupon can not Delete" & Chr(13) & "Coupon had been used in POS : " & Trim(txtPOSNo.Text), MsgBoxStyle.Information)
                Exit Sub
            End If
            If MsgBox("Are you sure to Delete This Coupon : " & Trim(txtID.Text) & " - " & m_strCouponGroup & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete Coupon") = MsgBoxResult.Yes Then
                Dim l_clsMaster As New clsMaster
                If l_clsMaster.DELETE_COUPON(Trim(txtID.Text), m_strCouponGroup) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Coupon can not Delete", MsgBoxStyle.Information)
                End If
                l_clsMaster = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' Here the grid is reloaded before Cancel; Cancel then reloads the current row again and
    ''' clears the mode.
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

    ''' <summary>
    ''' Returns to browse mode and reloads the current row, discarding unsaved edits; the mode is
    ''' cleared last.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            txtID.Enabled = True
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shortcut for Edit, with the same permission, empty-number and used-in-POS checks.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnEdit_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' With no current row, the second assignment fails under Resume Next, txtID stays empty and
    ''' InsertData blanks the panel.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    ''' <summary>
    ''' Numbers the rows from 1 in column 0, writing a cell only when the value shown differs.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        InsertGrid()
    End Sub

    ''' <summary>
    ''' Enter in the search box (character code 13, equal to Keys.Enter) runs the search.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then btnSearch_Click(btnSearch, Nothing)
    End Sub
End Class
