' Maintains the list of UOM codes. A grid is filled from clsMaster.GET_UOM using the search text,
' and a detail pane shows the selected code and who last updated it. Add mode validates and
' inserts a new code, and delete asks for confirmation first. The handlers share m_FormMode, which
' is Enum_None while browsing and Enum_Add while entering a code; SetObjectMode switches the
' panels and controls between these two states. Saving always runs IsValid before SaveData, and
' every grid refill calls dg1_CurrentCellChanged so the detail pane follows the current row.
Option Explicit On
Imports System.Data

Public Class frmMas_UOM
    ''' <summary>
    ''' Set to Enum_Add by btnAdd and back to Enum_None by btnCancel. IsValid checks for duplicates
    ''' and SaveData inserts only in Enum_Add, and the Activated handler reloads the form only in
    ''' Enum_None.
    ''' </summary>
    Private m_FormMode As FormModeEnum

    ''' <summary>
    ''' Clears the code box and both audit labels; the grid and the search text are left as they
    ''' are.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' True gives browse mode: the button panel, search and grid are usable, text boxes in pnlData2
    ''' are read-only, and Escape triggers btnExit. False gives edit mode: the save panel appears,
    ''' text boxes become editable and Escape triggers btnCancel.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        Try
            pnlBtn.Visible = pi_blnActive
            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive
            dg1.Enabled = pi_blnActive
            pnlSave.Visible = Not (pi_blnActive)
            Dim ctl As Control
            For Each ctl In pnlData2.Controls
                If TypeOf (ctl) Is TextBox Then
                    CType(ctl, TextBox).ReadOnly = pi_blnActive
                End If
            Next
            For Each ctl In pnlData2.Controls
                ' Text boxes stay enabled and are switched only through ReadOnly above; labels are
                ' left alone.
                If Not (TypeOf (ctl) Is TextBox Or TypeOf (ctl) Is Label) Then
                    ctl.Enabled = Not (pi_blnActive)
                End If
            Next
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
    ''' Queries with an empty ID and the trimmed search text, then writes each UOM into column 1.
    ''' Column 0 holds the row number that dg1_RowPrePaint fills in. With no rows the grid is simply
    ''' cleared.
    ''' </summary>
    Private Sub InsertGrid()
        Dim ds As DataSet
        Dim oUtil As New clsMaster
        Dim mySearch As String
        Dim intRow As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            mySearch = Trim(txtSearch.Text)
            ds = oUtil.GET_UOM("", mySearch)
            dg1.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For intRow = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, intRow).Value = Trim(.Rows(intRow)("UOM"))
                    Next intRow
                End If
            End With
            ' Syncs the detail pane with the row that is now current, or clears it when the grid
            ' is empty.
            dg1_CurrentCellChanged(dg1, Nothing)
            oUtil = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            oUtil = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the code in txtID and shows "Entry By : user, dd-MMM-yyyy HH:mm" from its first
    ''' row. An empty code clears the label and returns without querying.
    ''' </summary>
    Private Sub InsertData()
        Dim ds As DataSet
        Dim oUtil As New clsMaster
        Dim myID As String
        Try
            myID = Trim(txtID.Text)
            lblEntry.Text = ""
            If Trim(myID) = "" Then Exit Sub
            ds = oUtil.GET_UOM(myID, "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' A blank updater leaves the label empty instead of showing a bare date.
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With
            oUtil = Nothing
            ds = Nothing
        Catch ex As Exception
            oUtil = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Requires a non-blank code. In add mode it also rejects a code that GET_UOM already returns
    ''' by ID. Any exception counts as invalid.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim ds As DataSet
        Dim oUtil As New clsMaster
        Dim myTitle As String = "Save UOM"
        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, myTitle)
                txtID.Focus()
                Return False
            End If
            If m_FormMode = FormModeEnum.Enum_Add Then
                ds = oUtil.GET_UOM(Trim(txtID.Text), "")
                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, myTitle)
                    oUtil = Nothing
                    ds = Nothing
                    Return False
                End If
                oUtil = Nothing
                ds = Nothing
            End If
        Catch ex As Exception
            oUtil = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds a one-row dataset from the I_UnitOfMeasure template with the trimmed code, the
    ''' current user ID and a timestamp. Only Enum_Add calls INSERT_UOM; in any other mode the
    ''' result stays True and nothing is written.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ds As DataSet
        Dim objUtil As New clsMaster
        Try
            Me.Cursor = Cursors.WaitCursor
            ds = pc_GetDSTemplate("I_UnitOfMeasure")
            With ds.Tables(0)
                .Rows.Add()
                .Rows(0)("UOM") = Trim(txtID.Text)
                .Rows(0)("UpdateUser") = G_strUserID
                ' The timestamp comes from pc_GetServerDateTime rather than the local clock.
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
            End With
            SaveData = True
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objUtil.INSERT_UOM(ds)
            End Select
            objUtil = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            objUtil = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Re-runs the load whenever the form is activated in browse mode, which refreshes the grid. In
    ''' add mode it does nothing, so a half-typed entry is not wiped.
    ''' </summary>
    Private Sub frmMas_UOM_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_None Then frmMas_UOM_Load(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_UOM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Puts the save panel at the button panel's position so the two panels swap in place.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            InsertBlank()
            SetObjectMode(True)
            InsertGrid()

            ' Hooks Enter-to-next-control onto every input control in pnlData2.
            For Each ctl As Control In pnlData2.Controls
                If Not (TypeOf (ctl) Is Panel Or _
                        TypeOf (ctl) Is Label Or _
                        TypeOf (ctl) Is DataGridView) Then
                    ' Load also runs on each activation, so the handler is removed before it is
                    ' added to keep one subscription per control. Without this, one Enter press
                    ' would skip several controls.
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
            ' Leaves without a change when the user lacks insert rights for this form.
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) = False Then Exit Sub
            lblMode.Text = "FORM MODE ADD NEW DATA"
            m_FormMode = FormModeEnum.Enum_Add
            InsertBlank()
            SetObjectMode(False)
            ' The code box is explicitly enabled so a new code can be typed.
            txtID.Enabled = True
            txtID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, a False result from DELETE_UOM is reported as the code being in use
    ''' elsewhere. The grid is reloaded only when the delete succeeds.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objUtil As clsMaster
        Try
            If pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Delete, True) = False Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are you sure to Delete This UOM : " & Trim(txtID.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete UOM") = MsgBoxResult.Yes Then
                objUtil = New clsMaster
                If objUtil.DELETE_UOM(Trim(txtID.Text)) Then
                    MsgBox("Delete Success", MsgBoxStyle.Information)
                    InsertGrid()
                Else
                    MsgBox("UOM can not Delete" & vbCr & "UOM had been used in other function", MsgBoxStyle.Information)
                End If
                objUtil = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Saves and stays in add mode for the next code. InsertGrid refills txtID from the current
    ''' row, so InsertBlank must run after it to leave the box empty.
    ''' </summary>
    Private Sub btnSaveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNext.Click
        Try

            If Not IsValid() Then Exit Sub
            If SaveData() Then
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

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            If Not IsValid() Then Exit Sub
            If SaveData() Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' Cancel runs first to return to browse mode and restore the buttons, then the
                ' grid is reloaded with the new code.
                btnCancel_Click(btnCancel, Nothing)
                InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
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
            ' Replaces any typed text with the current row's code before the mode goes back to
            ' Enum_None.
            dg1_CurrentCellChanged(dg1, Nothing)
            m_FormMode = FormModeEnum.Enum_None
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row, CurrentRow is Nothing and the next-but-one line fails and is
        ' skipped. txtID then stays "", and InsertData clears lblEntry and returns.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
        InsertData()
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Numbers rows from 1; for example, row index 4 shows 5. The cell is written only when
            ' its text differs, so a row that is already numbered is not rewritten on each paint.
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

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Character code 13 is Enter, which runs the search just like the button.
            If Asc(e.KeyChar) = 13 Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus forward in tab order among tab stops, entering nested containers and
    ''' wrapping from the last control to the first.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub
End Class
