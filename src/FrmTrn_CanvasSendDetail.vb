''' <summary>
''' Entry form of one canvassing receive at this branch: it takes a posted canvassing load sent
''' to this branch, its lines (changed through frmTrn_TransferSendDetailItem, which calls
''' Grid_Add and Grid_Edit back), and on a posted save lets PostCanvassingReceive1 book the
''' stock in. Opened by FrmTrn_CanvasSend through SetFormDetail.
''' </summary>
Public Class FrmTrn_CanvasSendDetail

    ''' <summary>
    ''' Mode that SaveData acts on. Add draws a new "-CV-" number and calls INSERT_CANVAS, edit
    ''' keeps m_strCanvasNo and calls UPDATE_CANVAS, and view writes nothing.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Number of the receive being edited or viewed. It is empty in add mode.
    ''' </summary>
    Dim m_strCanvasNo As String
    ''' <summary>
    ''' Form name for the approve-permission check; a blank argument falls back to
    ''' "FrmTrn_CanvasSend".
    ''' </summary>
    Dim m_strFormName As String
    Dim m_blnView As Boolean
    ''' <summary>
    ''' Sending branch ID, kept apart from the name textbox. InsertData sets it from the stored
    ''' receive and GetLoadInfo from the chosen load; InsertBlank and GetLoadInfo clear it, and
    ''' IsValid refuses to save while it is empty.
    ''' </summary>
    Dim m_strBranchIDSend As String
    ''' <summary>
    ''' Held as Object so it can be either a date or DBNull. Until a load or stored receive supplies
    ''' a date, CanvassingSendDate is saved as null.
    ''' </summary>
    Dim m_objSendDate As Object = DBNull.Value

#Region "Function"
    ''' <summary>
    ''' The location list is filled before InsertData so the stored location can be selected, and
    ''' InsertBlank empties the grid before rows are added by position. If any step throws, the
    ''' error is shown and False is returned.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, _
                                  Optional ByVal pi_strCanvasNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "", _
                                  Optional ByVal pi_blnView As Boolean = False) As Boolean
        Dim objMaster As New clsMaster
        Dim dsTemp As DataSet
        Try
            m_FormMode = pi_FormMode
            m_strCanvasNo = pi_strCanvasNo
            m_strFormName = IIf(Trim(pi_strFormName) = "", "FrmTrn_CanvasSend", pi_strFormName)
            m_blnView = pi_blnView

            cboSloc.Items.Clear()
            dsTemp = objMaster.GET_SLOC("", "")
            For i As Integer = 0 To dsTemp.Tables(0).Rows.Count - 1
                cboSloc.Items.Add(Trim(dsTemp.Tables(0).Rows(i).Item("SlocName")))
            Next
            If cboSloc.Items.Count > 0 Then cboSloc.SelectedIndex = 0

            InsertBlank()
            ' Posting is locked, so a new receive is saved unposted. In edit mode, a user with the
            ' approve right can post in the same save.
            chkPosted.Enabled = False
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    lblMode.Text = "FORM MODE ADD NEW DATA"
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                    If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then chkPosted.Enabled = True
                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    InsertData()
                    ' View mode hides every changing button. The load number box is also disabled
                    ' by the line below.
                    pnlData.Enabled = False
                    btnAdd.Visible = False
                    btnEdit.Visible = False
                    btnDel.Visible = False
                    btnSave.Visible = False
            End Select
            ' The load is chosen only for a new receive.
            txtCanvasLoadNo.Enabled = (m_FormMode = FormModeEnum.Enum_Add)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertBlank()
        txtCanvasNo.Text = "<< AUTO NUMBER >>"
        txtCanvasNo.ReadOnly = True
        ' The date comes from the server clock, with the time cut off.
        dtpCanvasDate.Value = pc_GetServerDateTime.Date
        txtCanvasLoadNo.Text = ""
        ' The sender name can't be typed; it comes only from a load lookup or the stored receive.
        txtBranchNameSend.Text = ""
        txtBranchNameSend.ReadOnly = True
        m_strBranchIDSend = ""
        txtDeliveryBy.Text = ""
        txtVehicleNo.Text = ""
        ' Receive-by defaults to the logged-in user's name and must be non-empty when saving.
        txtReceiveBy.Text = G_strUserNm
        txtRemark.Text = ""
        chkPosted.Checked = False
        dg1.Rows.Clear()
        lblCapTotal.Text = Format(0, "#,##0")
        lblEntry.Text = ""
        lblUpdate.Text = ""
        txtID.Text = ""
    End Sub

    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim ds As DataSet
        Try
            ' The receive number is the fifth argument; all the other filters are blank or False.
            ' Only the first row is read.
            ds = objTrans.GET_CANVAS1("", "", "", "", m_strCanvasNo, "", "", "", "", "", False, False, "", False, "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtCanvasNo.Text = Trim(.Rows(0).Item("CanvassingNo"))
                    dtpCanvasDate.Value = .Rows(0).Item("CanvassingDate")
                    ' The load number is shown, but its textbox is disabled outside add mode, so a
                    ' saved receive can't be moved to another load.
                    txtCanvasLoadNo.Text = Trim(pc_FixNull(.Rows(0).Item("CanvassingLoadNo"), ""))
                    m_strBranchIDSend = Trim(pc_FixNull(.Rows(0).Item("BranchIDSend"), ""))
                    txtBranchNameSend.Text = Trim(pc_FixNull(.Rows(0).Item("BranchNameSend"), ""))
                    ' The stored send date, null included, is kept and written back unchanged on
                    ' an edit.
                    m_objSendDate = .Rows(0).Item("CanvassingSendDate")
                    txtDeliveryBy.Text = Trim(pc_FixNull(.Rows(0).Item("DeliveryBy"), ""))
                    txtVehicleNo.Text = Trim(pc_FixNull(.Rows(0).Item("VehicleNo"), ""))
                    txtReceiveBy.Text = Trim(pc_FixNull(.Rows(0).Item("ReceiveBy"), ""))
                    txtRemark.Text = Trim(pc_FixNull(.Rows(0).Item("Remark"), ""))
                    ' Only a StsPosted of exactly 1 counts as posted here, matching the refusal
                    ' test in SaveData.
                    chkPosted.Checked = (pc_FixNull(.Rows(0).Item("StsPosted"), 0) = 1)
                    Dim strSloc As String = Trim(pc_FixNull(.Rows(0).Item("SlocID"), ""))
                    If strSloc <> "" Then
                        Dim dsSloc As DataSet = (New clsMaster).GET_SLOC(strSloc, "")
                        If dsSloc.Tables(0).Rows.Count > 0 Then cboSloc.Text = Trim(dsSloc.Tables(0).Rows(0).Item("SlocName"))
                    End If
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End With
            FillGrid(objTrans.GET_CANVAS2(m_strCanvasNo, ""))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub FillGrid(ByVal pi_ds As DataSet)
        ' Clearing first lets InsertData and every GetLoadInfo lookup call this again without
        ' stale lines; rows are then written by position i from zero. Numbers become whole-number
        ' text, for example 1234.6 shows as "1,235", and SaveData parses this text back.
        dg1.Rows.Clear()
        With pi_ds.Tables(0)
            For i As Integer = 0 To .Rows.Count - 1
                dg1.Rows.Add()
                dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                dg1.Item(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                dg1.Item(4, i).Value = Trim(.Rows(i).Item("UOM"))
                dg1.Item(5, i).Value = Format(pc_FixNull(.Rows(i).Item("COGS"), 0), "#,##0")
                dg1.Item(6, i).Value = Format(pc_FixNull(.Rows(i).Item("SubTotal"), 0), "#,##0")
            Next
        End With
        ' txtID is synced to the current line and the total recomputed after every refill.
        dg1_CurrentCellChanged(dg1, Nothing)
        InsertTotal()
    End Sub

    Private Sub InsertTotal()
        Dim dblTotal As Double = 0
        ' Sums the subtotal texts in column 6; for example, "1,000" and "500" give "1,500".
        For i As Integer = 0 To dg1.RowCount - 1
            dblTotal += CDbl(dg1.Item(6, i).Value)
        Next
        lblCapTotal.Text = Format(dblTotal, "#,##0")
    End Sub

    ''' <summary>
    ''' Takes a posted load addressed to this branch (GET_CANVASLOAD3) with its lines.
    ''' </summary>
    Private Function GetLoadInfo() As Boolean
        Dim objTrans As New clsTransaction
        Dim ds As DataSet
        Try
            ' The grid and the sender are cleared before the lookup, so a blank or unknown load
            ' number leaves nothing from an earlier lookup and IsValid refuses the save. A blank
            ' number returns False without a message.
            dg1.Rows.Clear()
            m_strBranchIDSend = ""
            txtBranchNameSend.Text = ""
            If Trim(txtCanvasLoadNo.Text) = "" Then Return False
            ds = objTrans.GET_CANVASLOAD3(Trim(txtCanvasLoadNo.Text))
            If ds.Tables(0).Rows.Count = 0 Then
                MsgBox("Canvassing Load not found", MsgBoxStyle.Information, "Canvassing Receive")
                Return False
            End If
            With ds.Tables(0).Rows(0)
                ' The sender comes from the load's sending branch, delivery and vehicle are
                ' copied, and the load date becomes this receive's send date.
                m_strBranchIDSend = Trim(pc_FixNull(.Item("BranchIDKirim"), ""))
                txtBranchNameSend.Text = Trim(pc_FixNull(.Item("BranchNameKirim"), ""))
                txtDeliveryBy.Text = Trim(pc_FixNull(.Item("DeliveryBy"), ""))
                txtVehicleNo.Text = Trim(pc_FixNull(.Item("VehicleNo"), ""))
                m_objSendDate = .Item("CanvassingLoadDate")
            End With
            ' The load's lines are copied as a starting point; they can then be added to, changed
            ' or removed before saving.
            FillGrid(objTrans.GET_CANVASLOAD2(Trim(txtCanvasLoadNo.Text), ""))
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Called by frmTrn_TransferSendDetailItem with one line (NoSeq, ItemID, ItemName, Qty, UOM,
    ''' COGS, Amount). An item already in the grid is refused.
    ''' </summary>
    Public Function Grid_Add(ByVal pi_dsData As DataSet) As Boolean
        Try
            ' Only the first row of the passed DataSet is read. A duplicate item ID, compared
            ' trimmed, leaves the grid unchanged and returns False.
            With pi_dsData.Tables(0).Rows(0)
                For i As Integer = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, i).Value) = Trim(.Item("ItemID")) Then
                        MsgBox("Item : " & Trim(.Item("ItemID")) & " - " & Trim(.Item("ItemName")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                Next
                Dim r As Integer = dg1.Rows.Add()
                dg1.Item(1, r).Value = Trim(.Item("ItemID"))
                dg1.Item(2, r).Value = Trim(.Item("ItemName"))
                dg1.Item(3, r).Value = Format(.Item("Qty"), "#,##0")
                dg1.Item(4, r).Value = Trim(.Item("UOM"))
                dg1.Item(5, r).Value = Format(.Item("COGS"), "#,##0")
                dg1.Item(6, r).Value = Format(.Item("Amount"), "#,##0")
            End With
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function Grid_Edit(ByVal pi_dsData As DataSet) As Boolean
        Try
            With pi_dsData.Tables(0).Rows(0)
                ' NoSeq is 1-based, so NoSeq 1 updates row 0. An out-of-range NoSeq throws and
                ' returns False; only qty, UOM, COGS and amount are replaced.
                Dim r As Integer = CInt(.Item("NoSeq")) - 1
                dg1.Item(3, r).Value = Format(.Item("Qty"), "#,##0")
                dg1.Item(4, r).Value = Trim(.Item("UOM"))
                dg1.Item(5, r).Value = Format(.Item("COGS"), "#,##0")
                dg1.Item(6, r).Value = Format(.Item("Amount"), "#,##0")
            End With
            InsertTotal()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' btnSave_Click calls this before SaveData. Checks run in order: a successfully looked-up
    ''' load, then receive-by, then at least one line, and the first failure is reported. Quantities
    ''' are not checked here.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim strMsg As String = "Save Canvassing Receive Transaction"
        ' Both are needed: a load number typed without pressing Enter leaves m_strBranchIDSend
        ' empty.
        If Trim(txtCanvasLoadNo.Text) = "" Or m_strBranchIDSend = "" Then
            MsgBox("Canvassing Load must be filled", MsgBoxStyle.Information, strMsg)
            Return False
        End If
        If Trim(txtReceiveBy.Text) = "" Then
            MsgBox("Receive by must be filled", MsgBoxStyle.Information, strMsg)
            txtReceiveBy.Focus()
            Return False
        End If
        If dg1.RowCount = 0 Then
            MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strMsg)
            Return False
        End If
        Return True
    End Function

    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim dsTemplate As DataSet
        Dim dsTemplateDetail As DataSet
        Dim strCanvasNo As String
        Dim dtNow As DateTime
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            dtNow = pc_GetServerDateTime()
            dsTemplate = pc_GetDSTemplate("T_Canvassing")
            dsTemplateDetail = pc_GetDSTemplate("T_CanvassingDetail")

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' A new number is the receiving branch ID, "-CV-", the server time as yyMM, then
                ' the part returned by pc_GetTableAutoNo for this prefix.
                Dim strPrefix As String = G_strBranchID & "-CV-" & Format(dtNow, "yyMM")
                strCanvasNo = strPrefix & pc_GetTableAutoNo("T_Canvassing", "CanvassingNo", 5, strPrefix)
            Else
                strCanvasNo = m_strCanvasNo
                ' The posted flag is re-read from the database, so a receive posted since opening
                ' is refused and SaveData stays False.
                Dim dsCheck As DataSet = objTrans.GET_CANVAS1("", "", "", "", strCanvasNo, "", "", "", "", "", False, False, "", False, "")
                If dsCheck.Tables(0).Rows.Count > 0 Then
                    If pc_FixNull(dsCheck.Tables(0).Rows(0).Item("StsPosted"), 0) = 1 Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                        Exit Function
                    End If
                End If
            End If

            With dsTemplate.Tables(0)
                .Rows.Add()
                .Rows(0)("CanvassingNo") = strCanvasNo
                .Rows(0)("CanvassingDate") = dtpCanvasDate.Value.Date
                .Rows(0)("BranchIDSend") = m_strBranchIDSend
                .Rows(0)("BranchNameSend") = Trim(txtBranchNameSend.Text)
                .Rows(0)("DeliveryBy") = Trim(txtDeliveryBy.Text)
                .Rows(0)("VehicleNo") = Trim(txtVehicleNo.Text)
                ' The amount is parsed from the displayed total, the sum of the rounded subtotals.
                .Rows(0)("Amount") = CDbl(lblCapTotal.Text)
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                .Rows(0)("BranchIDReceive") = G_strBranchID
                .Rows(0)("BranchNameReceive") = G_strBranchNm
                .Rows(0)("ReceiveBy") = Trim(txtReceiveBy.Text)
                ' Posting happens in this single save: the flag follows the checkbox, and the
                ' posted user and time are filled only when it is ticked.
                .Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)
                ' Either the load date taken by GetLoadInfo or the stored value read by
                ' InsertData.
                .Rows(0)("CanvassingSendDate") = m_objSendDate
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = dtNow
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = dtNow
                If chkPosted.Checked Then
                    .Rows(0)("PostedUser") = G_strUserID
                    .Rows(0)("PostedDate") = dtNow
                End If
                ' Stores the link from the receive back to its load.
                .Rows(0)("CanvassingLoadNo") = Trim(txtCanvasLoadNo.Text)
                Dim dsSloc As DataSet = (New clsMaster).GET_SLOC("", cboSloc.Text)
                If dsSloc.Tables(0).Rows.Count > 0 Then .Rows(0)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
            End With

            With dsTemplateDetail.Tables(0)
                ' One detail row per grid line, in grid order, with the numbers parsed from the
                ' grid text.
                For i As Integer = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("CanvassingNo") = strCanvasNo
                    .Rows(i)("ItemID") = Trim(dg1.Item(1, i).Value)
                    .Rows(i)("ItemName") = Trim(dg1.Item(2, i).Value)
                    .Rows(i)("Qty") = CDbl(dg1.Item(3, i).Value)
                    .Rows(i)("UOM") = Trim(dg1.Item(4, i).Value)
                    .Rows(i)("COGS") = CDbl(dg1.Item(5, i).Value)
                    .Rows(i)("SubTotal") = CDbl(dg1.Item(6, i).Value)
                Next
            End With

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    ' Add inserts and edit updates the header with its lines; view mode reaches
                    ' neither branch.
                    SaveData = objTrans.INSERT_CANVAS(dsTemplate, dsTemplateDetail)
                Case FormModeEnum.Enum_Edit
                    SaveData = objTrans.UPDATE_CANVAS(dsTemplate, dsTemplateDetail)
            End Select
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
#End Region

#Region "Events"
    Private Sub FrmTrn_CanvasSendDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every close request is cancelled, so the form ends only through Dispose in save or
        ' cancel.
        e.Cancel = True
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frm As New frmTrn_TransferSendDetailItem
        Try
            frm.MyCanvasForm = Me
            ' MyCanvasForm and SetFormCanvasReceiveDetailItem route the item form's answer back to
            ' Grid_Add here. Grid_Add appends at the end whatever the passed position is.
            If frm.SetFormCanvasReceiveDetailItem(FormModeEnum.Enum_Add, dg1.RowCount + 1) Then frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frm As New frmTrn_TransferSendDetailItem
        Try
            ' Guarded because a double-click also calls here, including in view mode where the
            ' button is hidden. An empty txtID means no line is selected.
            If Not btnEdit.Visible Or Not btnEdit.Enabled Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            Dim r As Integer = dg1.CurrentRow.Index
            frm.MyCanvasForm = Me
            If frm.SetFormCanvasReceiveDetailItem(FormModeEnum.Enum_Edit, r + 1, Trim(dg1.Item(1, r).Value), CDbl(dg1.Item(3, r).Value), _
                                                  Trim(dg1.Item(4, r).Value), CDbl(dg1.Item(5, r).Value)) Then frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            If dg1.RowCount <= 0 Or Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Detail Item") = MsgBoxResult.Yes Then
                ' Later lines shift up and are renumbered by dg1_RowPrePaint, so their NoSeq
                ' changes.
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                dg1_CurrentCellChanged(dg1, Nothing)
                InsertTotal()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' The form is disposed before FrmTrn_CanvasSend.InsertGrid reloads the list with
                ' the saved receive.
                Me.Dispose()
                FrmTrn_CanvasSend.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' View mode closes without a prompt.
        If m_FormMode = FormModeEnum.Enum_View Then
            Me.Dispose()
            Exit Sub
        End If
        If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit Transaction") = MsgBoxResult.Yes Then Me.Dispose()
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnEdit_Click(btnEdit, Nothing)
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        ' With no current row, the error from CurrentRow being Nothing is skipped and txtID stays
        ' empty, which stops edit and delete.
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        ' Column 0 shows the 1-based position, written only when it differs; btnEdit_Click passes
        ' it as NoSeq.
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub txtCanvasLoadNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCanvasLoadNo.KeyPress
        ' Only the Enter key, character code 13, starts the load lookup. Focus moves to receive-by
        ' only when the lookup succeeds.
        If Asc(e.KeyChar) = Keys.Enter Then
            If GetLoadInfo() Then txtReceiveBy.Focus()
        End If
    End Sub
#End Region

End Class
