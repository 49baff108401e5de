''' <summary>
''' Maintains coupon groups, each an ID, a name and a Multiple flag, through a form that switches
''' between a browse state and an add/edit state. In browse, InsertGrid fills dg1 from a search, and
''' each change of current cell loads that row's ID into txtID; InsertData then refills the fields
''' from a lookup by that ID. Add and Edit set m_FormMode and unlock the fields. Save runs IsValid
''' and then SaveData, which picks insert or update from m_FormMode. Cancel clears m_FormMode back
''' to Nothing, which Activated reads as the browse state.
''' </summary>
Public Class frmMas_CouponGroup
    Private m_FormMode As FormModeEnum

#Region "Method"
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            lblEntry.Text = ""
            lblUpdate.Text = ""
            chkMultiple.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' True gives the browse state: the grid and search are usable and the fields are locked. False
    ''' gives the editing state: the grid is locked and the fields are usable. pnlBtn and pnlSave
    ''' always have opposite visibility, and CancelButton points Escape at btnExit or btnCancel to
    ''' match.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive

            pnlSave.Visible = Not pi_blnActive
            pnlData2.Enabled = Not pi_blnActive

            ' In browse, text boxes become read-only rather than disabled. Every other control
            ' except labels, such as chkMultiple, is disabled instead.
            For Each ctl As Control In pnlData2.Controls
                If TypeOf ctl Is TextBox Then CType(ctl, TextBox).ReadOnly = pi_blnActive
            Next
            For Each ctl As Control In pnlData2.Controls
                If Not (TypeOf ctl Is TextBox Or TypeOf ctl Is Label) Then ctl.Enabled = Not pi_blnActive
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
    ''' Column 0 is left for the row number that dg1_RowPrePaint writes, so IDs go in column 1 and
    ''' names in column 2. The search text is passed as the fourth argument, where the lookups by ID
    ''' pass it as the first.
    ''' </summary>
    Private Sub InsertGrid()
        Dim clsM As New clsMaster, dtM As DataSet, strSearch As String
        Dim I As Integer
        Try
            Me.Cursor = Cursors.WaitCursor

            strSearch = Trim(txtSearch.Text)
            dtM = clsM.GET_COUPONGROUP("", "", "", strSearch)

            dg1.Rows.Clear()

            With dtM.Tables(0)
                If .Rows.Count > 0 Then
                    For I = 0 To .Rows.Count - 1
                        dg1.Rows.Add()

                        dg1.Item(1, I).Value = Trim(.Rows(I)("CouponGroupID"))
                        dg1.Item(2, I).Value = Trim(.Rows(I)("CouponGroupName"))
                    Next
                End If
            End With

            ' Loads the row that is now current into the detail fields. If the search found
            ' nothing, the fields end up blank.
            dg1_CurrentCellChanged(dg1, Nothing)

            clsM = Nothing
            dtM = Nothing

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            clsM = Nothing
            dtM = Nothing

            Me.Cursor = Cursors.Default

            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' The ID is read before InsertBlank clears txtID, so the lookup still has it. An empty ID, or
    ''' an ID with no matching row, leaves every field blank.
    ''' </summary>
    Private Sub InsertData()
        Dim clsM As New clsMaster, dtM As DataSet
        Dim strID As String, strSearch As String
        Try
            strID = Trim(txtID.Text)

            InsertBlank()
            If strID = "" Then Exit Sub
            strSearch = Trim(txtSearch.Text)

            dtM = clsM.GET_COUPONGROUP(strID, "", "", "")

            With dtM.Tables(0)
                If .Rows.Count > 0 Then
                    txtID.Text = Trim(.Rows(0)("CouponGroupID"))
                    txtName.Text = Trim(.Rows(0)("CouponGroupName"))
                    ' Multiple is kept as 1 or 0; a null becomes 0 and so shows unchecked.
                    ' SaveData writes the same 1/0 form back.
                    chkMultiple.Checked = IIf(pc_FixNull(.Rows(0)("Multiple"), 0) = 1, True, False)

                    ' Each audit label is filled only when its user column is non-blank. A record
                    ' that was never updated therefore keeps lblUpdate empty.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            clsM = Nothing
            dtM = Nothing
        Catch ex As Exception
            clsM = Nothing
            dtM = Nothing

            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, putting focus on the field at
    ''' fault. The ID must be present, it must be unused when adding, and the name must be present.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim clsM As New clsMaster, dtM As DataSet
        Dim strCaption As String = "Save Coupon Group"

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", vbInformation, strCaption)
                txtID.Focus()
                Return False
            End If

            ' The duplicate lookup runs only when adding. In edit mode txtID is disabled, so the
            ' key cannot change.
            If m_FormMode = FormModeEnum.Enum_Add Then
                dtM = clsM.GET_COUPONGROUP(Trim(txtID.Text), "", "", "")

                If dtM.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", vbInformation, strCaption)
                    clsM = Nothing
                    dtM = Nothing
                    txtID.Focus()

                    Return False
                Else
                    clsM = Nothing
                    dtM = Nothing
                End If
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", vbInformation, strCaption)
                txtName.Focus()
                Return False
            End If
        Catch ex As Exception
            clsM = Nothing
            dtM = Nothing

            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Builds a single row in the template dataset and hands the whole dataset to insert or update.
    ''' If m_FormMode is neither Add nor Edit, no Case runs and the function returns its default of
    ''' False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim clsM As New clsMaster, dtM As DataSet, dtTmp As DataTable

        Try
            Me.Cursor = Cursors.WaitCursor
            dtM = pc_GetDSTemplate("M_CouponGroup")
            dtTmp = dtM.Tables(0)

            dtTmp.Rows.Add()
            dtTmp.Rows(0)("CouponGroupID") = Trim(txtID.Text)
            dtTmp.Rows(0)("CouponGroupName") = Trim(txtName.Text)
            ' The entry user and date are filled on both add and edit. The update columns are
            ' filled only in edit mode.
            dtTmp.Rows(0)("EntryUser") = G_strUserID
            dtTmp.Rows(0)("EntryDate") = pc_GetServerDateTime()

            If m_FormMode = FormModeEnum.Enum_Edit Then
                dtTmp.Rows(0)("UpdateUser") = G_strUserID
                dtTmp.Rows(0)("UpdateDate") = pc_GetServerDateTime()
            End If
            dtTmp.Rows(0)("Multiple") = IIf(chkMultiple.Checked, 1, 0)
            dtTmp = Nothing

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsM.INSERT_COUPONGROUP(dtM)
                Case FormModeEnum.Enum_Edit
                    SaveData = clsM.UPDATE_COUPONGROUP(dtM)
            End Select
            clsM = Nothing
            dtM = Nothing

            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            clsM = Nothing
            dtM = Nothing

            Me.Cursor = Cursors.Default

            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function
#End Region

#Region "Control"
    ''' <summary>
    ''' While m_FormMode is Nothing (the browse state), each activation reruns Load and reloads the
    ''' current row. The fields therefore show fresh data when the user returns to the form. While
    ''' adding or editing, the typed values are left alone.
    ''' </summary>
    Private Sub frmMas_CouponGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = Nothing Then
                frmMas_CouponGroup_Load(Nothing, Nothing)
                dg1_CurrentCellChanged(dg1, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub frmMas_CouponGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' pnlSave sits in the same spot as pnlBtn, and SetObjectMode shows only one of them at
            ' a time.
            pnlSave.Top = pnlBtn.Top

            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)

            For Each ctl As Control In pnlData2.Controls
                If Not (TypeOf ctl Is Panel Or TypeOf ctl Is Label Or TypeOf ctl Is DataGridView) Then
                    ' Activated can run Load many times. Removing the handler before adding it
                    ' keeps each control to one Control_KeyDown handler.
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
            ' The permission check comes first, so a refused user leaves the form unchanged.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then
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
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Update, True) = False Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then Exit Sub

            lblMode.Text = "FORM MODE EDIT DATA"
            m_FormMode = FormModeEnum.Enum_Edit
            SetObjectMode(False)
            ' Save & Next clears the fields for another new entry, so it is hidden while editing.
            ' btnCancel shows it again.
            btnSaveNext.Enabled = False
            btnSaveNext.Visible = False
            txtID.Enabled = False
            txtName.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim clsM As clsMaster

        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then
                Exit Sub
            End If
            If Trim(txtID.Text) = "" Then Exit Sub

            ' The name in the prompt comes from column 2 of the grid's current row, not from
            ' txtName.
            If MsgBox("Are you sure to Delete This Coupon Group : " & Trim(txtID.Text) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value) & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Delete Coupon Group") = MsgBoxResult.Yes Then
                clsM = New clsMaster
                ' A False result is reported as the group being in use elsewhere. The grid is
                ' refreshed only after a successful delete.
                If clsM.DELETE_COUPONGROUP(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("Coupon Group can not Delete" + Chr(13) + "Coupon Group had been used in other function", MsgBoxStyle.Information)
                End If
                clsM = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dispose()
    End Sub
    ''' <summary>
    ''' Stays in add mode after a successful save: the grid is refreshed and the fields are cleared
    ''' so the next ID can be typed at once.
    ''' </summary>
    Private Sub btnSaveNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveNext.Click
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
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    ' Reuses Cancel to go back to the browse state and refresh the grid.
                    btnCancel_Click(btnCancel, Nothing)
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            lblMode.Text = ""
            SetObjectMode(True)
            btnSaveNext.Enabled = True
            btnSaveNext.Visible = True
            txtID.Enabled = True

            m_FormMode = Nothing

            ' The grid is re-queried only if it already held rows, using the current search text.
            ' A grid that was empty stays empty until the next search.
            If dg1.RowCount > 0 Then
                InsertGrid()
                dg1_CurrentCellChanged(dg1, Nothing)
            Else
                dg1.Rows.Clear()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Goes through the same permission check and empty-ID check as the Edit button.
            btnEdit_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row, reading CurrentRow throws and Resume Next skips the assignment.
        ' txtID then stays empty, and InsertData clears the fields.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub
    Private Sub dg1_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            If e.RowIndex >= 0 Then
                ' Writes the 1-based row number, so row index 0 shows 1. It writes only when the
                ' value differs, so that painting does not keep setting the cell.
                If Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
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
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' The Enter key sends character code 13, which equals Keys.Enter. Pressing Enter in
            ' the search box therefore runs the search.
            If Asc(e.KeyChar) = Keys.Enter Then
                btnSearch_Click(btnSearch, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Moves focus forward in tab order, wrapping at the end and going into nested
            ' controls. Enter thus steps through the data fields like Tab.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub
#End Region

End Class
