''' <summary>
''' Entry form of one canvassing load sent from this branch: the loaded lines (entered through
''' frmTrn_TransferSendDetailItem, which calls Grid_Add and Grid_Edit back) and the branches the
''' load goes to. Posting checks the loaded quantities against the stock available and closes the
''' load for editing. Opened by FrmTrn_CanvasLoad through SetFormDetail.
''' </summary>
Public Class FrmTrn_CanvasLoadDetail

    ''' <summary>
    ''' Mode that SaveData acts on. Add draws a new number and calls INSERT_CANVASLOAD, edit keeps
    ''' m_strCanvasLoadNo and calls UPDATE_CANVASLOAD, and view writes nothing.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Number of the load being edited or viewed. It is empty in add mode, where SaveData builds a
    ''' new number instead.
    ''' </summary>
    Dim m_strCanvasLoadNo As String
    ''' <summary>
    ''' Form name used in the approve-permission check that unlocks chkPosted. A blank argument
    ''' falls back to "FrmTrn_CanvasLoad".
    ''' </summary>
    Dim m_strFormName As String
    Dim m_blnEdit As Boolean

#Region "Function"
    ''' <summary>
    ''' Order matters here. The location list is filled before InsertData so that the load's stored
    ''' location name can be selected, and InsertBlank empties both grids before InsertData appends
    ''' rows by position from zero. If any step throws, the error is shown and False is returned.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, _
                                  Optional ByVal pi_strCanvasLoadNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "", _
                                  Optional ByVal pi_blnEdit As Boolean = False) As Boolean
        Dim objMaster As New clsMaster
        Dim dsTemp As DataSet
        Try
            m_FormMode = pi_FormMode
            m_strCanvasLoadNo = pi_strCanvasLoadNo
            m_strFormName = IIf(Trim(pi_strFormName) = "", "FrmTrn_CanvasLoad", pi_strFormName)
            m_blnEdit = pi_blnEdit

            cboSloc.Items.Clear()
            dsTemp = objMaster.GET_SLOC("", "")
            For i As Integer = 0 To dsTemp.Tables(0).Rows.Count - 1
                cboSloc.Items.Add(Trim(dsTemp.Tables(0).Rows(i).Item("SlocName")))
            Next
            ' The first location is the default for a new load. In edit and view, InsertData
            ' replaces it when the load's stored location is still found.
            If cboSloc.Items.Count > 0 Then cboSloc.SelectedIndex = 0

            InsertBlank()
            ' Posting stays locked by default, so add mode always saves unposted. Only edit mode
            ' opens the checkbox, and only when pc_IsUserValid grants the approve process on
            ' m_strFormName.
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
                    ' View mode disables the data panel and hides every button that changes lines
                    ' or branches or saves. Only cancel is left, and it closes without asking.
                    pnlData.Enabled = False
                    btnAdd.Visible = False
                    btnEdit.Visible = False
                    btnDel.Visible = False
                    btnAddBranch.Visible = False
                    btnDelBranch.Visible = False
                    btnSave.Visible = False
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertBlank()
        ' The real number is built only inside SaveData, so this placeholder text is never saved.
        txtCanvasLoadNo.Text = "<< AUTO NUMBER >>"
        txtCanvasLoadNo.ReadOnly = True
        ' The date comes from the server clock, with the time cut off.
        dtpCanvasLoadDate.Value = pc_GetServerDateTime.Date
        txtDeliveryBy.Text = ""
        txtVehicleNo.Text = ""
        txtRemark.Text = ""
        chkPosted.Checked = False
        dg1.Rows.Clear()
        dg2.Rows.Clear()
        ' The total starts as formatted "0", so lblCapTotal always holds text that CDbl can parse.
        lblCapTotal.Text = Format(0, "#,##0")
        lblEntry.Text = ""
        lblUpdate.Text = ""
        ' An empty txtID means no line is selected; btnEdit_Click and btnDel_Click do nothing
        ' while it is empty.
        txtID.Text = ""
    End Sub

    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim ds As DataSet
        Try
            ' Only the first returned row is read. If there is none, the header keeps the
            ' InsertBlank values, but the lines and branches below are still loaded.
            ds = objTrans.GET_CANVASLOAD1(m_strCanvasLoadNo, "", "", "", False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtCanvasLoadNo.Text = Trim(.Rows(0).Item("CanvassingLoadNo"))
                    dtpCanvasLoadDate.Value = .Rows(0).Item("CanvassingLoadDate")
                    txtDeliveryBy.Text = Trim(pc_FixNull(.Rows(0).Item("DeliveryBy"), ""))
                    txtVehicleNo.Text = Trim(pc_FixNull(.Rows(0).Item("VehicleNo"), ""))
                    txtRemark.Text = Trim(pc_FixNull(.Rows(0).Item("Remark"), ""))
                    ' Any nonzero StsPosted counts as posted; a null counts as 0 through the
                    ' pc_FixNull default.
                    chkPosted.Checked = (pc_FixNull(.Rows(0).Item("StsPosted"), 0) <> 0)
                    ' The load stores a location ID, which is looked up to get the name to select.
                    ' If the ID is no longer found, the first location stays selected.
                    Dim strSloc As String = Trim(pc_FixNull(.Rows(0).Item("SlocID"), ""))
                    If strSloc <> "" Then
                        Dim dsSloc As DataSet = (New clsMaster).GET_SLOC(strSloc, "")
                        If dsSloc.Tables(0).Rows.Count > 0 Then cboSloc.Text = Trim(dsSloc.Tables(0).Rows(0).Item("SlocName"))
                    End If
                    ' The audit labels are filled only when a user is recorded, with the date
                    ' shown as day-month-year and 24-hour time.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End With

            ds = objTrans.GET_CANVASLOAD2(m_strCanvasLoadNo, "")
            With ds.Tables(0)
                ' Rows are written by position i, which holds only because InsertBlank emptied dg1
                ' first. Columns are 1 item ID, 2 name, 3 qty, 4 UOM, 5 COGS and 6 subtotal;
                ' column 0 is numbered by dg1_RowPrePaint.
                For i As Integer = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                    dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                    ' Numbers go into the grid as whole-number text with group separators, for
                    ' example 1234.6 shows as "1,235". InsertTotal and SaveData parse this text
                    ' back with CDbl, so the rounded values are the ones summed and saved.
                    dg1.Item(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                    dg1.Item(4, i).Value = Trim(.Rows(i).Item("UOM"))
                    dg1.Item(5, i).Value = Format(pc_FixNull(.Rows(i).Item("COGS"), 0), "#,##0")
                    dg1.Item(6, i).Value = Format(pc_FixNull(.Rows(i).Item("SubTotal"), 0), "#,##0")
                Next
            End With

            ' The receiving branches are kept in T_CanvassingLoadBranch.
            Dim b As New clsSqlBatch
            ' The load number goes in through b.P rather than as a literal in the text. The LEFT
            ' JOIN keeps branch rows whose ID has no M_Branch row; their null name becomes blank
            ' below.
            b.Add("SELECT a.BranchIDReceive, b.BranchName FROM T_CanvassingLoadBranch a LEFT JOIN M_Branch b ON a.BranchIDReceive = b.BranchID WHERE a.CanvassingLoadNo=" & b.P(m_strCanvasLoadNo))
            ds = b.GetDS()
            With ds.Tables(0)
                For i As Integer = 0 To .Rows.Count - 1
                    dg2.Rows.Add()
                    dg2.Item(1, i).Value = Trim(.Rows(i).Item("BranchIDReceive"))
                    dg2.Item(2, i).Value = Trim(pc_FixNull(.Rows(i).Item("BranchName"), ""))
                Next
            End With
            ' Called directly so that txtID takes the current line's item ID once the grid is
            ' filled. The total is then recomputed from the loaded subtotals.
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertTotal()
        Dim dblTotal As Double = 0
        ' Sums the subtotal texts in column 6, each parsed with CDbl. For example, "1,500" and
        ' "2,250" give 3750, shown as "3,750"; an empty grid gives "0".
        For i As Integer = 0 To dg1.RowCount - 1
            dblTotal += CDbl(dg1.Item(6, i).Value)
        Next
        lblCapTotal.Text = Format(dblTotal, "#,##0")
    End Sub

    ''' <summary>
    ''' Called by frmTrn_TransferSendDetailItem with one line (NoSeq, ItemID, ItemName, Qty, UOM,
    ''' COGS, Amount). An item already in the grid is refused.
    ''' </summary>
    Public Function Grid_Add(ByVal pi_dsData As DataSet) As Boolean
        Try
            ' Only the first row of the passed DataSet is read.
            With pi_dsData.Tables(0).Rows(0)
                ' Trimmed item IDs are compared against every line. A refused item leaves the grid
                ' and the total unchanged.
                For i As Integer = 0 To dg1.RowCount - 1
                    If Trim(dg1.Item(1, i).Value) = Trim(.Item("ItemID")) Then
                        MsgBox("Item : " & Trim(.Item("ItemID")) & " - " & Trim(.Item("ItemName")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                Next
                ' Rows.Add returns the new row's index, and the cells are written at that index.
                Dim r As Integer = dg1.Rows.Add()
                dg1.Item(1, r).Value = Trim(.Item("ItemID"))
                dg1.Item(2, r).Value = Trim(.Item("ItemName"))
                dg1.Item(3, r).Value = Format(.Item("Qty"), "#,##0")
                dg1.Item(4, r).Value = Trim(.Item("UOM"))
                dg1.Item(5, r).Value = Format(.Item("COGS"), "#,##0")
                dg1.Item(6, r).Value = Format(.Item("Amount"), "#,##0")
            End With
            ' txtID is resynced and the total recomputed after each accepted line.
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' NoSeq is the 1-based position that btnEdit_Click passed as r + 1, so NoSeq 3 updates grid
    ''' row 2. A NoSeq outside the grid throws, is reported, and returns False. Only qty, UOM, COGS
    ''' and subtotal are replaced; the item ID stays, so there is no duplicate check and no txtID
    ''' refresh.
    ''' </summary>
    Public Function Grid_Edit(ByVal pi_dsData As DataSet) As Boolean
        Try
            With pi_dsData.Tables(0).Rows(0)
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
    ''' btnSave_Click calls this before SaveData. It requires at least one line and at least one
    ''' receiving branch; quantities are checked only when posting inside SaveData.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim strMsg As String = "Save Canvassing Load Transaction"
        If dg1.RowCount = 0 Then
            MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strMsg)
            Return False
        End If
        If dg2.RowCount = 0 Then
            MsgBox("Branch must be filled", MsgBoxStyle.Information, strMsg)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when the last clsTransaction call reports success. Every refusal,
    ''' exception or failed stock check leaves it False, and btnSave_Click then also shows "Save
    ''' Fail" with the form still open.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim dsTemplate As DataSet
        Dim dsTemplateDetail As DataSet
        Dim dsTemplateBranch As DataSet
        Dim strLoadNo As String
        Dim dtNow As DateTime
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            dtNow = pc_GetServerDateTime()
            ' Each template is an empty DataSet shaped like its table. One header row, one row per
            ' line and one row per branch are filled in and handed to clsTransaction together.
            dsTemplate = pc_GetDSTemplate("T_CanvassingLoad")
            dsTemplateDetail = pc_GetDSTemplate("T_CanvassingLoadDetail")
            dsTemplateBranch = pc_GetDSTemplate("T_CanvassingLoadBranch")

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' A new number is the sending branch ID, "-CL-", the server time as yyMM, then the
                ' part returned by pc_GetTableAutoNo, which is given 5 and this prefix.
                Dim strPrefix As String = G_strBranchID & "-CL-" & Format(dtNow, "yyMM")
                strLoadNo = strPrefix & pc_GetTableAutoNo("T_CanvassingLoad", "CanvassingLoadNo", 5, strPrefix)
            Else
                strLoadNo = m_strCanvasLoadNo
                ' The posted status is re-read from the database rather than taken from the
                ' checkbox, so a load posted since the form opened is refused. Exit Function
                ' leaves SaveData False.
                Dim dsCheck As DataSet = objTrans.GET_CANVASLOAD1(strLoadNo, "", "", "", False)
                If dsCheck.Tables(0).Rows.Count > 0 Then
                    If pc_FixNull(dsCheck.Tables(0).Rows(0).Item("StsPosted"), 0) <> 0 Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                        Exit Function
                    End If
                End If
            End If

            With dsTemplate.Tables(0)
                .Rows.Add()
                .Rows(0)("CanvassingLoadNo") = strLoadNo
                .Rows(0)("CanvassingLoadDate") = dtpCanvasLoadDate.Value.Date
                .Rows(0)("BranchIDKirim") = G_strBranchID
                .Rows(0)("BranchNameKirim") = G_strBranchNm
                .Rows(0)("DeliveryBy") = Trim(txtDeliveryBy.Text)
                .Rows(0)("VehicleNo") = Trim(txtVehicleNo.Text)
                ' The header amount is parsed back from the displayed total, so it equals the sum
                ' of the rounded subtotals.
                .Rows(0)("Amount") = CDbl(lblCapTotal.Text)
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                ' The header always goes out unposted first; the posted fields are set only below,
                ' after the stock check.
                .Rows(0)("StsPosted") = 0
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = dtNow
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = dtNow
                ' The selected location name is mapped back to its ID. With no match, SlocID keeps
                ' the template's default.
                Dim dsSloc As DataSet = (New clsMaster).GET_SLOC("", cboSloc.Text)
                If dsSloc.Tables(0).Rows.Count > 0 Then .Rows(0)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
            End With

            With dsTemplateDetail.Tables(0)
                ' One detail row per grid line, in grid order, indexed by i because the template
                ' table starts empty.
                For i As Integer = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("CanvassingLoadNo") = strLoadNo
                    .Rows(i)("ItemID") = Trim(dg1.Item(1, i).Value)
                    .Rows(i)("ItemName") = Trim(dg1.Item(2, i).Value)
                    .Rows(i)("Qty") = CDbl(dg1.Item(3, i).Value)
                    .Rows(i)("UOM") = Trim(dg1.Item(4, i).Value)
                    .Rows(i)("COGS") = CDbl(dg1.Item(5, i).Value)
                    .Rows(i)("SubTotal") = CDbl(dg1.Item(6, i).Value)
                Next
            End With

            With dsTemplateBranch.Tables(0)
                ' Only branch IDs are saved. The names in dg2 are for display and are read again
                ' through the join in InsertData.
                For i As Integer = 0 To dg2.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("CanvassingLoadNo") = strLoadNo
                    .Rows(i)("BranchIDReceive") = Trim(dg2.Item(1, i).Value)
                Next
            End With

            ' The R_Transaction and R_StockMovement templates are passed on to UPDATE_CANVASLOAD
            ' without any rows filled in here.
            Dim dsTemplateTrn As DataSet = pc_GetDSTemplate("R_Transaction")
            Dim dsTemplateMvt As DataSet = pc_GetDSTemplate("R_StockMovement")

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    ' Add inserts the header, lines and branches in one call. A new load cannot be
                    ' posted, because chkPosted is disabled in add mode.
                    SaveData = objTrans.INSERT_CANVASLOAD(dsTemplate, dsTemplateDetail, dsTemplateBranch)
                Case FormModeEnum.Enum_Edit
                    ' Lines and branches are rewritten only while the load is unposted, so they are
                    ' saved first; the posting save then marks it and writes the movement.
                    SaveData = objTrans.UPDATE_CANVASLOAD(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt, dsTemplateBranch)
                    ' Posting needs both a successful first update and a ticked box. Each line's
                    ' qty is compared with QtyAvailable from this branch's latest stock movement
                    ' for the item, and no movement means 0 available. For example, qty 12 against
                    ' 10 available is refused by item name and returns False, with the lines
                    ' already saved unposted by the first update.
                    If SaveData And chkPosted.Checked Then
                        Dim objSystem As New clsSystem
                        For i As Integer = 0 To dsTemplateDetail.Tables(0).Rows.Count - 1
                            Dim dsMvt As DataSet = objSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, dsTemplateDetail.Tables(0).Rows(i)("ItemID"), False)
                            Dim dblAvail As Double = 0
                            If dsMvt.Tables(0).Rows.Count > 0 Then dblAvail = pc_FixNull(dsMvt.Tables(0).Rows(0)("QtyAvailable"), 0)
                            If dsTemplateDetail.Tables(0).Rows(i)("Qty") > dblAvail Then
                                Me.Cursor = Cursors.Default
                                MsgBox("Please Check Your Qty " & dsTemplateDetail.Tables(0).Rows(i)("ItemName") & "!!", MsgBoxStyle.Critical, "ERROR")
                                Return False
                            End If
                        Next
                        ' Every line passed the check, so the posted flag, user and time are
                        ' written by a second UPDATE_CANVASLOAD carrying the same lines and
                        ' branches.
                        dsTemplate.Tables(0).Rows(0)("StsPosted") = 1
                        dsTemplate.Tables(0).Rows(0)("PostedUser") = G_strUserID
                        dsTemplate.Tables(0).Rows(0)("PostedDate") = dtNow
                        ' No movement here: the approval (FrmTrn_CanvasApprovalDtl) takes the goods out
                        ' of this branch once the receiving branch has received them.
                        SaveData = objTrans.UPDATE_CANVASLOAD(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt, dsTemplateBranch)
                    End If
            End Select
            ' The cursor is reset on the normal path; each refusal path resets it before its
            ' message.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
#End Region

#Region "Events"
    Private Sub FrmTrn_CanvasLoadDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every close request is cancelled, so the form ends only through Dispose in btnSave_Click
        ' or btnCancel_Click.
        e.Cancel = True
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frm As New frmTrn_TransferSendDetailItem
        Try
            frm.myCanvasLoadForm = Me
            ' The next position, RowCount + 1, is handed to the item form. Grid_Add always appends
            ' at the end whatever this number is.
            If frm.SetFormCanvasLoadDetailItem(FormModeEnum.Enum_Add, dg1.RowCount + 1) Then frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frm As New frmTrn_TransferSendDetailItem
        Try
            ' This guard is needed because dg1_CellDoubleClick also calls here, including in view
            ' mode where the button is hidden. An empty txtID means no line is selected.
            If Not btnEdit.Visible Or Not btnEdit.Enabled Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            Dim r As Integer = dg1.CurrentRow.Index
            frm.myCanvasLoadForm = Me
            ' The 1-based position, item ID, qty, UOM and COGS are parsed from the grid text. The
            ' item form answers through Grid_Edit with this position as NoSeq.
            If frm.SetFormCanvasLoadDetailItem(FormModeEnum.Enum_Edit, r + 1, Trim(dg1.Item(1, r).Value), CDbl(dg1.Item(3, r).Value), _
                                               Trim(dg1.Item(4, r).Value), CDbl(dg1.Item(5, r).Value)) Then frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            ' Does nothing on an empty grid or when no line is selected.
            If dg1.RowCount <= 0 Or Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Detail Item") = MsgBoxResult.Yes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                dg1_CurrentCellChanged(dg1, Nothing)
                InsertTotal()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddBranch.Click
        Try
            ' frmSearch_Branch is used through its default instance, and an empty p_strID means
            ' nothing was chosen.
            With frmSearch_Branch
                If .SetFormSearchBranch("", "", False, False) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        For i As Integer = 0 To dg2.RowCount - 1
                            ' A branch already in the list is silently skipped.
                            If Trim(dg2.Item(1, i).Value) = Trim(.p_strID) Then Exit Sub
                        Next
                        ' The chosen branch is read again by ID so the list shows its stored ID
                        ' and name. If it is not found, nothing is added.
                        Dim ds As DataSet = (New clsMaster).GET_BRANCH1(Trim(.p_strID))
                        If ds.Tables(0).Rows.Count > 0 Then
                            Dim r As Integer = dg2.Rows.Add()
                            dg2.Item(1, r).Value = Trim(ds.Tables(0).Rows(0).Item("BranchID"))
                            dg2.Item(2, r).Value = Trim(ds.Tables(0).Rows(0).Item("BranchName"))
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelBranch.Click
        Try
            ' Removed without confirmation; the change reaches the database only on the next save.
            If dg2.CurrentRow Is Nothing Then Exit Sub
            dg2.Rows.RemoveAt(dg2.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' The form is disposed before FrmTrn_CanvasLoad.InsertGrid reloads the list, so
                ' the list shows the saved load.
                Me.Dispose()
                FrmTrn_CanvasLoad.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' View mode closes without a prompt because nothing could have been changed.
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
        ' With no current row, CurrentRow is Nothing and the error is skipped, so txtID stays
        ' empty. That empty value is what stops edit and delete.
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        ' Column 0 shows each row's 1-based position and is written only when it differs, so
        ' repaints don't keep rewriting it. This position is what btnEdit_Click passes as NoSeq.
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        ' The branch list is numbered the same way, by 1-based position.
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub
#End Region

End Class
