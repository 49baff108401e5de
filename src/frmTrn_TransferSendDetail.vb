''' <summary>
''' Entry form of one transfer send: header, item lines entered through
''' frmTrn_TransferSendDetailItem (which calls Grid_Add and Grid_Edit back), and, when saved as
''' posted, the TRANSFERSEND movement that locks the sent quantity at this branch until the
''' receiving branch takes it in. Opened by frmTrn_TransferSend through SetFormDetail.
''' </summary>
Public Class frmTrn_TransferSendDetail

    ''' <summary>
    ''' The mode is set by SetFormDetail and drives SetEditMode, the Cancel prompt and the choice
    ''' between insert and update in SaveData.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' The transfer number to load in Edit and View modes. In Edit mode, SaveData saves under this
    ''' same number.
    ''' </summary>
    Dim m_strTransNo As String
    ''' <summary>
    ''' The form name used for the approve-right check in SetEditMode.
    ''' </summary>
    Dim m_strFormName As String
    ''' <summary>
    ''' True when the transfer is built from an item request. In that case the target branch and the
    ''' lines come from GetPBInfo.
    ''' </summary>
    Dim m_blnByPB As Boolean

#Region "Function"
    ''' <summary>
    ''' pi_blnByPB starts (or shows) a transfer made from an item request: the lines and the
    ''' target branch come from the request typed in Req. Item No.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, _
                                  Optional ByVal pi_strTransNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "", _
                                  Optional ByVal pi_blnByPB As Boolean = False) As Boolean
        Dim objMaster As New clsMaster
        Dim dsTemp As DataSet
        Try
            m_FormMode = pi_FormMode
            m_strTransNo = pi_strTransNo
            ' An empty form name falls back to "frmTrn_TransferSend", so the permission check
            ' always has a name to test.
            m_strFormName = IIf(Trim(pi_strFormName) = "", "frmTrn_TransferSend", pi_strFormName)
            m_blnByPB = pi_blnByPB

            ' The location list is filled before InsertData runs, because InsertData selects the
            ' saved location by its name. The first location is the default for a new transfer.
            cboSloc.Items.Clear()
            dsTemp = objMaster.GET_SLOC("", "")
            For i As Integer = 0 To dsTemp.Tables(0).Rows.Count - 1
                cboSloc.Items.Add(Trim(dsTemp.Tables(0).Rows(i).Item("SlocName")))
            Next
            If cboSloc.Items.Count > 0 Then cboSloc.SelectedIndex = 0

            InsertBlank()
            ' This runs before InsertData, so the Posted box is set up even when loading fails.
            ' View mode disables it again below.
            SetEditMode(False)
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    lblMode.Text = "FORM MODE ADD NEW DATA" & IIf(m_blnByPB, " (BY REQUEST ITEM)", "")
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    InsertData()
                    pnlData.Enabled = False
                    btnAdd.Visible = False
                    btnEdit.Visible = False
                    btnDel.Visible = False
                    btnSave.Visible = False
                    chkPosted.Enabled = False
            End Select
            ' A transfer by request takes its branch from the request; lines come from it too.
            txtPBNo.Enabled = m_blnByPB And m_FormMode = FormModeEnum.Enum_Add
            txtBranchIDTerima.Enabled = Not m_blnByPB
            ' The stored Enabled state is kept and only narrowed, so adding by request never
            ' allows manual lines. Edit and Delete stay available for the lines loaded from the
            ' request.
            btnAdd.Enabled = btnAdd.Enabled And Not m_blnByPB
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        ' Posted is enabled only in Edit mode, only for a user with the approve right, and only
        ' while not editing. Add and View modes always leave it disabled.
        chkPosted.Enabled = False
        If m_FormMode = FormModeEnum.Enum_Edit Then
            If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then chkPosted.Enabled = Not pi_blnEdit
        End If
    End Sub

    Private Sub InsertBlank()
        txtTransNo.Text = "<< AUTO NUMBER >>"
        txtTransNo.ReadOnly = True
        ' .Date drops the time, so a new transfer is dated at midnight of the server day.
        dtpTransDate.Value = pc_GetServerDateTime.Date
        txtBranchIDTerima.Text = ""
        txtBranchNameTerima.Text = ""
        ' The branch name is never typed. Only GetBranchInfo and GetPBInfo fill it, and IsValid
        ' needs it.
        txtBranchNameTerima.ReadOnly = True
        txtPBNo.Text = ""
        txtDeliveryBy.Text = ""
        txtVehicleNo.Text = ""
        txtRemark.Text = ""
        chkPosted.Checked = False
        dg1.Rows.Clear()
        ' The cboSloc combo is not reset here. SetFormDetail fills and selects it before this
        ' call.
        lblCapTotal.Text = Format(0, "#,##0")
        lblEntry.Text = ""
        lblUpdate.Text = ""
        txtID.Text = ""
    End Sub

    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim ds As DataSet
        Try
            ' Only the transfer number is given as a filter. A missing record leaves the blank
            ' values from InsertBlank in place.
            ds = objTrans.GET_TRANSFER1("", "", "", "", m_strTransNo, "", "", "", "", "", False, False, "", False, False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtTransNo.Text = Trim(.Rows(0).Item("TransNo"))
                    dtpTransDate.Value = .Rows(0).Item("TransDate")
                    txtBranchIDTerima.Text = Trim(pc_FixNull(.Rows(0).Item("BranchIDTerima"), ""))
                    txtBranchNameTerima.Text = Trim(pc_FixNull(.Rows(0).Item("BranchNameTerima"), ""))
                    txtPBNo.Text = Trim(pc_FixNull(.Rows(0).Item("PBNo"), ""))
                    txtDeliveryBy.Text = Trim(pc_FixNull(.Rows(0).Item("DeliveryBy"), ""))
                    txtVehicleNo.Text = Trim(pc_FixNull(.Rows(0).Item("VehicleNo"), ""))
                    txtRemark.Text = Trim(pc_FixNull(.Rows(0).Item("Remark"), ""))
                    ' A StsPosted of 1 means posted, and null counts as not posted.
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

            ds = objTrans.GET_TRANSFER2(m_strTransNo, "")
            With ds.Tables(0)
                For i As Integer = 0 To .Rows.Count - 1
                    ' Each saved line goes through AddGridRow, so its Stock column shows today's
                    ' available quantity at this branch, not the quantity at send time. A null
                    ' expiry becomes the server date.
                    AddGridRow(Trim(.Rows(i).Item("ItemID")), Trim(.Rows(i).Item("ItemName")), .Rows(i).Item("Qty"), Trim(.Rows(i).Item("UOM")), _
                               pc_FixNull(.Rows(i).Item("COGS"), 0), pc_FixNull(.Rows(i).Item("SubTotal"), 0), pc_FixNull(.Rows(i).Item("ExpireDate"), pc_GetServerDateTime.Date))
                Next
            End With
            ' The selection ID and the total are refreshed once after all lines are added.
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Appends one line; Stock is the quantity available now at this branch.
    ''' </summary>
    Private Sub AddGridRow(ByVal pi_strItemID As String, ByVal pi_strItemName As String, ByVal pi_dblQty As Double, ByVal pi_strUOM As String, _
                           ByVal pi_dblCOGS As Double, ByVal pi_dblAmount As Double, ByVal pi_dtExpire As Date)
        ' The latest stock movement of the item at the current branch supplies QtyAvailable. With
        ' no movement the stock shows 0.
        Dim dsMvt As DataSet = (New clsSystem).GET_LASTSTOCKMOVEMENT(G_strBranchID, pi_strItemID)
        Dim dblStock As Double = 0
        If dsMvt.Tables(0).Rows.Count > 0 Then dblStock = pc_FixNull(dsMvt.Tables(0).Rows(0).Item("QtyAvailable"), 0)
        Dim i As Integer = dg1.Rows.Add()
        dg1.Item(1, i).Value = pi_strItemID
        dg1.Item(2, i).Value = pi_strItemName
        ' All numbers are stored as text with "#,##0", which rounds to whole units. Later code
        ' reads them back with CDbl, so a COGS of 2,499.6 is kept as 2,500.
        dg1.Item(3, i).Value = Format(dblStock, "#,##0")
        dg1.Item(4, i).Value = Format(pi_dblQty, "#,##0")
        dg1.Item(5, i).Value = pi_strUOM
        dg1.Item(6, i).Value = Format(pi_dblCOGS, "#,##0")
        dg1.Item(7, i).Value = Format(pi_dblAmount, "#,##0")
        dg1.Item(8, i).Value = Format(pi_dtExpire, "dd-MMM-yyyy")
    End Sub

    ''' <summary>
    ''' The total is the sum of the rounded Amount texts in column 7. For example, two lines of 10.4
    ''' each show "10" and "10", so the total is 20, not 20.8.
    ''' </summary>
    Private Sub InsertTotal()
        Dim dblTotal As Double = 0
        For i As Integer = 0 To dg1.RowCount - 1
            ' CDbl reads the thousands separator in the current culture, so "1,250" becomes 1250.
            dblTotal += CDbl(dg1.Item(7, i).Value)
        Next
        lblCapTotal.Text = Format(dblTotal, "#,##0")
    End Sub

    ''' <summary>
    ''' Called by frmTrn_TransferSendDetailItem with one line (NoSeq, ItemID, ItemName, Stock, Qty,
    ''' UOM, COGS, Amount, ExpireDate). An item already in the grid is refused.
    ''' </summary>
    Public Function Grid_Add(ByVal pi_dsData As DataSet) As Boolean
        Try
            ' Only the first row of the passed table is used.
            With pi_dsData.Tables(0).Rows(0)
                For i As Integer = 0 To dg1.RowCount - 1
                    ' Matching is done on the trimmed item ID. A second line for the same item is
                    ' refused, so each item appears at most once.
                    If Trim(dg1.Item(1, i).Value) = Trim(.Item("ItemID")) Then
                        MsgBox("Item : " & Trim(.Item("ItemID")) & " - " & Trim(.Item("ItemName")) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                        Return False
                    End If
                Next
                Dim r As Integer = dg1.Rows.Add()
                dg1.Item(1, r).Value = Trim(.Item("ItemID"))
                dg1.Item(2, r).Value = Trim(.Item("ItemName"))
                dg1.Item(3, r).Value = Format(.Item("Stock"), "#,##0")
                dg1.Item(4, r).Value = Format(.Item("Qty"), "#,##0")
                dg1.Item(5, r).Value = Trim(.Item("UOM"))
                dg1.Item(6, r).Value = Format(.Item("COGS"), "#,##0")
                dg1.Item(7, r).Value = Format(.Item("Amount"), "#,##0")
                dg1.Item(8, r).Value = Format(.Item("ExpireDate"), "dd-MMM-yyyy")
            End With
            ' The new row is added at the end, and the selection ID and the total are refreshed.
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Called by frmTrn_TransferSendDetailItem in edit mode; NoSeq is the 1-based grid row.
    ''' </summary>
    Public Function Grid_Edit(ByVal pi_dsData As DataSet) As Boolean
        Try
            With pi_dsData.Tables(0).Rows(0)
                ' NoSeq is 1-based, so NoSeq 3 edits grid row 2. The item ID and name stay as they
                ' are, and only quantity, pricing, UOM and expiry are replaced.
                Dim r As Integer = CInt(.Item("NoSeq")) - 1
                dg1.Item(3, r).Value = Format(.Item("Stock"), "#,##0")
                dg1.Item(4, r).Value = Format(.Item("Qty"), "#,##0")
                dg1.Item(5, r).Value = Trim(.Item("UOM"))
                dg1.Item(6, r).Value = Format(.Item("COGS"), "#,##0")
                dg1.Item(7, r).Value = Format(.Item("Amount"), "#,##0")
                dg1.Item(8, r).Value = Format(.Item("ExpireDate"), "dd-MMM-yyyy")
            End With
            InsertTotal()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub BrowseBranch()
        Try
            With frmSearch_Branch
                ' The branch search is opened without filters. An empty p_strID means nothing was
                ' picked.
                If .SetFormSearchBranch("", "", False, False) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtBranchIDTerima.Text = .p_strID
                        GetBranchInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Function GetBranchInfo() As Boolean
        Dim ds As DataSet
        ' The name is cleared first, so an unknown or empty ID leaves it blank. IsValid and
        ' btnAdd_Click both refuse a blank name.
        txtBranchNameTerima.Text = ""
        If Trim(txtBranchIDTerima.Text) = "" Then Return False
        ds = (New clsMaster).GET_BRANCH1(Trim(txtBranchIDTerima.Text))
        If ds.Tables(0).Rows.Count > 0 Then
            ' On a match the typed ID is replaced by the stored spelling and True is returned.
            txtBranchIDTerima.Text = Trim(ds.Tables(0).Rows(0).Item("BranchID"))
            txtBranchNameTerima.Text = Trim(ds.Tables(0).Rows(0).Item("BranchName"))
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Loads a posted item request addressed to this branch that is not transferred yet: the
    ''' requesting branch becomes the target and the requested lines the transfer lines.
    ''' </summary>
    Private Function GetPBInfo() As Boolean
        Dim objTrans As New clsTransaction
        Dim objSystem As New clsSystem
        Dim ds As DataSet
        Try
            ' The lines and the target branch are cleared before the lookup, so a failed or empty
            ' request leaves nothing from an earlier request.
            dg1.Rows.Clear()
            txtBranchIDTerima.Text = ""
            txtBranchNameTerima.Text = ""
            If Trim(txtPBNo.Text) = "" Then Return False
            ' The request must be addressed to this branch. The doc comment above describes the
            ' effect of the last two filters.
            ds = objTrans.GET_PB1("", "", Trim(txtPBNo.Text), "", G_strBranchID, "", "1", "0")
            If ds.Tables(0).Rows.Count = 0 Then
                MsgBox("Request Item not found or already transferred", MsgBoxStyle.Information, "Transfer Send")
                Return False
            End If
            ' The branch that made the request becomes the receiving branch of this transfer.
            txtBranchIDTerima.Text = Trim(ds.Tables(0).Rows(0).Item("FromBranchID"))
            txtBranchNameTerima.Text = Trim(pc_FixNull(ds.Tables(0).Rows(0).Item("FromBranchName"), ""))
            ds = objTrans.GET_PB2(Trim(txtPBNo.Text), "")
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With ds.Tables(0).Rows(i)
                    Dim dblCOGS As Double = 0
                    Dim dsMvt As DataSet = objSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(.Item("ItemID")))
                    ' The cost is the item's COGSAfter on its latest movement at this branch, or 0
                    ' when it has no movement.
                    If dsMvt.Tables(0).Rows.Count > 0 Then dblCOGS = pc_FixNull(dsMvt.Tables(0).Rows(0).Item("COGSAfter"), 0)
                    ' Amount equals requested quantity times cost. For example, quantity 4 at a
                    ' COGS of 2,500 gives 10,000. The expiry defaults to the server date.
                    AddGridRow(Trim(.Item("ItemID")), Trim(.Item("ItemName")), .Item("Qty"), Trim(pc_FixNull(.Item("BaseUOM"), "")), _
                               dblCOGS, .Item("Qty") * dblCOGS, pc_GetServerDateTime.Date)
                End With
            Next
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Function IsValid() As Boolean
        Dim strMsg As String = "Save Transfer Send Transaction"
        ' Both ID and name are required. A typed ID that was never looked up has no name and fails
        ' here.
        If Trim(txtBranchIDTerima.Text) = "" Or Trim(txtBranchNameTerima.Text) = "" Then
            MsgBox("Branch must be filled", MsgBoxStyle.Information, strMsg)
            Return False
        End If
        ' A transfer to the sending branch itself is refused.
        If Trim(txtBranchIDTerima.Text) = Trim(G_strBranchID) Then
            MsgBox("Branch must be another branch", MsgBoxStyle.Information, strMsg)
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
        Dim strTransNo As String
        Dim dtNow As DateTime
        ' Every early Exit Function below therefore returns False, and btnSave_Click then also
        ' shows "Save Fail".
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            dtNow = pc_GetServerDateTime()
            dsTemplate = pc_GetDSTemplate("T_Transfer")
            dsTemplateDetail = pc_GetDSTemplate("T_TransferDetail")

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' New numbers take the form branch, "-TS-" and two-digit year and month from the
                ' server time. The number that follows comes from pc_GetTableAutoNo for that
                ' prefix.
                Dim strPrefix As String = G_strBranchID & "-TS-" & Format(dtNow, "yyMM")
                strTransNo = strPrefix & pc_GetTableAutoNo("T_Transfer", "TransNo", 5, strPrefix)
            Else
                strTransNo = m_strTransNo
                ' The posted flag is read again from the database, so a transfer posted after this
                ' form was opened cannot be overwritten.
                Dim dsCheck As DataSet = objTrans.GET_TRANSFER1("", "", "", "", strTransNo, "", "", "", "", "", False, False, "", False, False)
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
                .Rows(0)("TransNo") = strTransNo
                .Rows(0)("TransDate") = dtpTransDate.Value.Date
                .Rows(0)("BranchIDKirim") = G_strBranchID
                .Rows(0)("BranchNameKirim") = G_strBranchNm
                .Rows(0)("BranchIDTerima") = Trim(txtBranchIDTerima.Text)
                .Rows(0)("BranchNameTerima") = Trim(txtBranchNameTerima.Text)
                .Rows(0)("PBNo") = Trim(txtPBNo.Text)
                .Rows(0)("DeliveryBy") = Trim(txtDeliveryBy.Text)
                .Rows(0)("VehicleNo") = Trim(txtVehicleNo.Text)
                ' The header amount is parsed from the total caption, which relies on InsertTotal
                ' having run after the last line change.
                .Rows(0)("Amount") = CDbl(lblCapTotal.Text)
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                .Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = dtNow
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = dtNow
                If chkPosted.Checked Then
                    .Rows(0)("PostedUser") = G_strUserID
                    .Rows(0)("PostedDate") = dtNow
                End If
                ' The location is found by the name shown in the combo. When no row matches,
                ' SlocID is not set.
                Dim dsSloc As DataSet = (New clsMaster).GET_SLOC("", cboSloc.Text)
                If dsSloc.Tables(0).Rows.Count > 0 Then .Rows(0)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
            End With

            With dsTemplateDetail.Tables(0)
                ' Detail rows are built in grid order, so table row i matches grid row i.
                For i As Integer = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("TransNo") = strTransNo
                    .Rows(i)("ItemID") = Trim(dg1.Item(1, i).Value)
                    .Rows(i)("ItemName") = Trim(dg1.Item(2, i).Value)
                    .Rows(i)("Qty") = CDbl(dg1.Item(4, i).Value)
                    .Rows(i)("UOM") = Trim(dg1.Item(5, i).Value)
                    .Rows(i)("COGS") = CDbl(dg1.Item(6, i).Value)
                    .Rows(i)("SubTotal") = CDbl(dg1.Item(7, i).Value)
                    .Rows(i)("ExpireDate") = CDate(dg1.Item(8, i).Value)
                Next
            End With

            Dim dsTemplateTrn As DataSet = pc_GetDSTemplate("R_Transaction")
            Dim dsTemplateMvt As DataSet = pc_GetDSTemplate("R_StockMovement")
            If chkPosted.Checked Then
                For i As Integer = 0 To dg1.RowCount - 1
                    ' Posting is refused when a line sends more than the Stock shown in column 3.
                    ' For example, stock 8 with quantity 10 stops the save before any movement is
                    ' built. Stock is the value read when the line was added.
                    If CDbl(dg1.Item(4, i).Value) > CDbl(dg1.Item(3, i).Value) Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Please Check Your Qty " & Trim(dg1.Item(2, i).Value) & "!!", MsgBoxStyle.Critical, "ERROR")
                        Exit Function
                    End If
                Next
                ' The goods stay in this branch's stock, locked, until the receiving branch posts
                ' its receipt.
                objTrans.FILL_STOCKPOST(strTransNo, dtpTransDate.Value.Date, "TRANSFERSEND", G_strBranchID, G_strBranchNm, Trim(txtRemark.Text), dsTemplateDetail.Tables(0), -1, dsTemplateTrn, dsTemplateMvt, True)
            End If

            ' Only Add and Edit modes save. Any other mode leaves SaveData at False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objTrans.INSERT_TRANSFER(dsTemplate, dsTemplateDetail)
                Case FormModeEnum.Enum_Edit
                    SaveData = objTrans.UPDATE_TRANSFER(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt)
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
    Private Sub frmTrn_TransferSendDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every close request is cancelled, so the window leaves only through the Dispose calls in
        ' btnSave_Click and btnCancel_Click.
        e.Cancel = True
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frm As New frmTrn_TransferSendDetailItem
        Try
            ' A receiving branch must be confirmed before lines are entered, because the item form
            ' is given both branches.
            If Trim(txtBranchNameTerima.Text) = "" Then
                MsgBox("Branch must be filled", MsgBoxStyle.Information, "Transfer Send")
                txtBranchIDTerima.Focus()
                Exit Sub
            End If
            frm.MyParForm = Me
            ' The item form receives the next 1-based row number, which Grid_Add does not read.
            ' The item form returns the line through Grid_Add on MyParForm.
            If frm.SetFormTransferSendDetailItem(FormModeEnum.Enum_Add, dg1.RowCount + 1, , , , , G_strBranchID, Trim(txtBranchIDTerima.Text), False) Then
                frm.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frm As New frmTrn_TransferSendDetailItem
        Try
            ' A double-click on the grid also lands here, so this guard keeps View mode, where the
            ' button is hidden, read-only.
            If Not btnEdit.Visible Or Not btnEdit.Enabled Then Exit Sub
            ' An empty txtID means no current row, as kept by dg1_CurrentCellChanged.
            If Trim(txtID.Text) = "" Then Exit Sub
            Dim r As Integer = dg1.CurrentRow.Index
            frm.MyParForm = Me
            ' The 1-based row number comes back as NoSeq in Grid_Edit, which writes to the same
            ' row.
            If frm.SetFormTransferSendDetailItem(FormModeEnum.Enum_Edit, r + 1, Trim(dg1.Item(1, r).Value), CDbl(dg1.Item(4, r).Value), _
                                                 Trim(dg1.Item(5, r).Value), CDbl(dg1.Item(6, r).Value), G_strBranchID, Trim(txtBranchIDTerima.Text), False) Then
                ' The expiry is not a parameter of SetFormTransferSendDetailItem, so it is set on
                ' the dialog after setup and before it is shown.
                frm.dtpExpired.Value = CDate(dg1.Item(8, r).Value)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            If dg1.RowCount <= 0 Or Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Detail Item") = MsgBoxResult.Yes Then
                ' After the removal, RowPrePaint renumbers the remaining rows, and the ID and
                ' total are refreshed.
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
                ' The list form is refreshed after this form is disposed, so the new or changed
                ' transfer shows there.
                Me.Dispose()
                frmTrn_TransferSend.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' View mode has nothing to lose, so it closes without asking.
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
        ' On an empty grid CurrentRow is Nothing. The error is skipped and txtID stays empty,
        ' which disables Edit and Delete through their txtID checks.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        ' Column 0 always shows the 1-based row position, which matches the NoSeq used by
        ' Grid_Edit. It is written only when it differs, so painting does not keep changing the
        ' cell.
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub txtBranchIDTerima_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranchIDTerima.KeyDown
        If e.KeyCode = Keys.F1 Then BrowseBranch()
    End Sub

    Private Sub txtBranchIDTerima_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBranchIDTerima.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Enter on an empty ID opens the search. Otherwise the typed ID is looked up. Focus
            ' moves on only when a name was found.
            If Trim(txtBranchIDTerima.Text) = "" Then BrowseBranch() Else GetBranchInfo()
            If Trim(txtBranchNameTerima.Text) <> "" Then txtDeliveryBy.Focus()
        End If
    End Sub

    Private Sub txtBranchIDTerima_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBranchIDTerima.LostFocus
        ' The lookup runs only while the field is editable, so a branch taken from a request is
        ' not looked up again.
        If txtBranchIDTerima.Enabled Then GetBranchInfo()
    End Sub

    Private Sub txtPBNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPBNo.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Focus moves on only when the request was found and its lines were loaded.
            If GetPBInfo() Then txtDeliveryBy.Focus()
        End If
    End Sub
#End Region

End Class
