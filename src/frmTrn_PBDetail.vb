''' <summary>
''' Entry form of one item request (PB) from this branch to a supplying branch: header and the
''' requested lines with the figures the request is based on (stock on hand, average daily sale,
''' the supplying branch's lead time and the stock cover days). Opened by frmTrn_PB.
''' </summary>
Public Class frmTrn_PBDetail

    ''' <summary>
    ''' Mode of the whole document, set once by SetFormDetail; it picks INSERT_PB or UPDATE_PB and
    ''' decides whether posting can be enabled.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Number of the request being edited or viewed; empty in add mode, where SaveData generates
    ''' one.
    ''' </summary>
    Dim m_strDocNo As String
    ''' <summary>
    ''' Form name used for the approve-right check; defaults to the list form's name.
    ''' </summary>
    Dim m_strFormName As String
    ''' <summary>
    ''' Whether the item panel is adding a new line or changing the current one; IsValidItem and
    ''' btnOKItem branch on it.
    ''' </summary>
    Dim m_FormModeItem As FormModeEnum

#Region "Function"
    ''' <summary>
    ''' Called by the list form before the form is shown. It resets the fields and, in edit and view
    ''' modes, loads the stored request. It returns False after a message when any step throws.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, _
                                  Optional ByVal pi_strDocNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "") As Boolean
        Dim objMaster As New clsMaster
        Dim dsTemp As DataSet
        Try
            m_FormMode = pi_FormMode
            m_strDocNo = pi_strDocNo
            m_strFormName = IIf(Trim(pi_strFormName) = "", "frmTrn_PB", pi_strFormName)

            ' The form is blanked and set to header mode before loading, so InsertData fills a
            ' cleared grid.
            InsertBlank()
            SetEditMode(False)
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    lblMode.Text = "FORM MODE ADD NEW DATA"
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    InsertData()
                    ' View mode hides the line and save buttons after SetEditMode enabled them;
                    ' the guard in btnEdit_Click then also blocks a grid double-click.
                    pnlData.Enabled = False
                    btnAdd.Visible = False
                    btnEdit.Visible = False
                    btnDel.Visible = False
                    btnSave.Visible = False
                    chkPosted.Enabled = False
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Switches between header work (False) and the open item panel (True), disabling every header
    ''' control, the grid and its buttons while the panel is open.
    ''' </summary>
    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        ' Posting is allowed only when an existing document is edited by a user with the approve
        ' right on the list form.
        chkPosted.Enabled = False
        ' In add mode the box stays disabled and unchecked, so a new request is always saved
        ' unposted.
        If m_FormMode = FormModeEnum.Enum_Edit Then
            If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then chkPosted.Enabled = Not pi_blnEdit
        End If
        pnlData.Enabled = Not pi_blnEdit
        dg1.Enabled = Not pi_blnEdit
        btnAdd.Enabled = Not pi_blnEdit
        btnEdit.Enabled = Not pi_blnEdit
        btnDel.Enabled = Not pi_blnEdit
        btnSave.Enabled = Not pi_blnEdit
        btnCancel.Enabled = Not pi_blnEdit
        ' Esc goes back to btnCancel once the panel closes.
        If pi_blnEdit = False Then Me.CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Resets the header to an empty new request, including the supplying branch. Its name box is
    ''' read-only and only GetBranchInfo fills it.
    ''' </summary>
    Private Sub InsertBlank()
        txtPBNo.Text = "<< AUTO NUMBER >>"
        txtToBranchID.Text = ""
        txtToBranchName.Text = ""
        txtToBranchName.ReadOnly = True
        txtPBNo.ReadOnly = True
        ' The default date comes from the server clock.
        dtpPBDate.Value = pc_GetServerDateTime.Date
        txtRemark.Text = ""
        chkPosted.Checked = False
        dg1.Rows.Clear()
        lblCapTotal.Text = Format(0, "#,##0")
        lblEntry.Text = ""
        lblUpdate.Text = ""
        ' txtID mirrors the current row's item ID; empty means no row is selected.
        txtID.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the panel for a new line. The average daily sale and the stock cover days use two
    ''' decimals; the other figures are whole numbers.
    ''' </summary>
    Private Sub InsertBlankItem()
        txtItemID.Text = ""
        txtItemName.Text = ""
        txtItemName.ReadOnly = True
        lblUOM.Text = ""
        txtQty.Text = Format(0, "#,##0")
        lblCapSOH.Text = Format(0, "#,##0")
        lblCapAvgDay.Text = Format(0, "#,##0.##")
        lblCapLeadTime.Text = Format(0, "#,##0")
        lblCapSCD.Text = Format(0, "#,##0.##")
    End Sub

    ''' <summary>
    ''' Loads the header and lines of m_strDocNo. The grid keeps formatted text, which SaveData and
    ''' InsertTotal convert back with CDbl.
    ''' </summary>
    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim ds As DataSet
        Try
            ds = objTrans.GET_PB1("", "", m_strDocNo, "", "", "", "", "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtPBNo.Text = Trim(.Rows(0).Item("PBNo"))
                    dtpPBDate.Value = .Rows(0).Item("PBDate")
                    txtRemark.Text = Trim(pc_FixNull(.Rows(0).Item("Remark"), ""))
                    chkPosted.Checked = (pc_FixNull(.Rows(0).Item("StsPosted"), 0) = 1)
                    ' The supplying branch is shown as stored, without resolving it again.
                    txtToBranchID.Text = Trim(pc_FixNull(.Rows(0).Item("ToBranchID"), ""))
                    txtToBranchName.Text = Trim(pc_FixNull(.Rows(0).Item("ToBranchName"), ""))
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End With

            ds = objTrans.GET_PB2(m_strDocNo, "")
            With ds.Tables(0)
                For i As Integer = 0 To .Rows.Count - 1
                    ' Rows can be addressed by i because InsertBlank cleared the grid first;
                    ' column 0 is reserved for the painted row number.
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                    dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                    dg1.Item(3, i).Value = Format(pc_FixNull(.Rows(i).Item("SOH"), 0), "#,##0")
                    dg1.Item(4, i).Value = Format(pc_FixNull(.Rows(i).Item("AvgDay"), 0), "#,##0.##")
                    dg1.Item(5, i).Value = Format(pc_FixNull(.Rows(i).Item("LeadTime"), 0), "#,##0")
                    dg1.Item(6, i).Value = Format(pc_FixNull(.Rows(i).Item("SCD"), 0), "#,##0.##")
                    ' Column 7 holds the requested quantity and column 8 the unit; columns 3 to 6
                    ' hold the figures captured when the line was entered.
                    dg1.Item(7, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                    dg1.Item(8, i).Value = Trim(pc_FixNull(.Rows(i).Item("BaseUOM"), ""))
                Next
            End With
            ' Sets txtID from the current row after the load.
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the requested quantities in column 7, so the header Total counts units across all
    ''' lines: lines of 10 and 25 give 35.
    ''' </summary>
    Private Sub InsertTotal()
        Dim dblTotal As Double = 0
        For i As Integer = 0 To dg1.RowCount - 1
            dblTotal += CDbl(dg1.Item(7, i).Value)
        Next
        lblCapTotal.Text = Format(dblTotal, "#,##0")
    End Sub

    ''' <summary>
    ''' Opens the item search with the "STOCK" filter; a chosen ID is looked up at once, and
    ''' cancelling changes nothing.
    ''' </summary>
    Private Sub BrowseItem()
        Try
            With frmSearch_Item
                If .SetFormSearchItem(0, "STOCK", "", "", "", "", "1", "", "", False, "") = True Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtItemID.Text = .p_strID
                        GetItemInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Looks the typed item up with its stock on hand here, its average daily sale, the supplying
    ''' branch's lead time and the stock cover days (SOH / average daily sale).
    ''' </summary>
    Private Function GetItemInfo() As Boolean
        Dim objMaster As New clsMaster
        Dim objSystem As New clsSystem
        Dim dsTemp As DataSet
        ' Only the name and unit are cleared up front. The four figures change only when the item
        ' is found, so after a failed lookup they keep the previous values while the blank name
        ' makes IsValidItem refuse the line.
        txtItemName.Text = ""
        lblUOM.Text = ""
        If Trim(txtItemID.Text) = "" Then Return False
        Try
            dsTemp = objMaster.GET_ITEM_SEARCH(Trim(txtItemID.Text), 1, 0, , , , "STOCK", , , , , , Trim(txtItemID.Text))
            If dsTemp.Tables(0).Rows.Count > 0 Then
                ' The typed ID is replaced by the stored one, so the duplicate check compares
                ' stored IDs.
                txtItemID.Text = Trim(dsTemp.Tables(0).Rows(0).Item("ItemId"))
                txtItemName.Text = Trim(dsTemp.Tables(0).Rows(0).Item("ItemName"))
                lblUOM.Text = Trim(dsTemp.Tables(0).Rows(0).Item("BaseUOM"))
                Dim dblSOH As Double = 0, dblAvg As Double = 0, dblLead As Double = 0
                dsTemp = objSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(txtItemID.Text))
                ' Stock on hand is QtyAvailable of the item's last movement at this branch, or 0
                ' when it has none.
                If dsTemp.Tables(0).Rows.Count > 0 Then dblSOH = pc_FixNull(dsTemp.Tables(0).Rows(0).Item("QtyAvailable"), 0)
                ' The average daily sale at this branch is taken over the window given by
                ' clsReport.RPT_AVG_DAYS.
                dblAvg = (New clsTransaction).GET_ITEMAVGDAY(G_strBranchID, Trim(txtItemID.Text), clsReport.RPT_AVG_DAYS)
                dsTemp = objMaster.GET_BRANCH1(Trim(txtToBranchID.Text))
                ' Lead time comes from the supplying branch and stays 0 while none is chosen.
                ' Lines added before the branch is set, or changed, keep the value they were
                ' given.
                If Trim(txtToBranchID.Text) <> "" AndAlso dsTemp.Tables(0).Rows.Count > 0 Then dblLead = pc_FixNull(dsTemp.Tables(0).Rows(0).Item("LeadTime"), 0)
                lblCapSOH.Text = Format(dblSOH, "#,##0")
                lblCapAvgDay.Text = Format(dblAvg, "#,##0.##")
                lblCapLeadTime.Text = Format(dblLead, "#,##0")
                ' Cover days are SOH divided by the average daily sale: 120 on hand at 8 a day
                ' gives 15. IIf evaluates both branches, but Double division by 0 gives Infinity
                ' or NaN rather than throwing, and the 0 branch is then taken.
                lblCapSCD.Text = Format(IIf(dblAvg > 0, dblSOH / dblAvg, 0), "#,##0.##")
            End If
            ' Returns True whenever the lookup ran, even with no match; callers only use it to
            ' move focus.
            Return True
        Catch ex As Exception
            ' Lookup errors show no message; the caller just sees False.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Request lines carry no amount, so this only rewrites the quantity as a grouped whole number,
    ''' for example 1500 as 1,500.
    ''' </summary>
    Private Sub InsertTotalItem()
        Try
            txtQty.Text = Format(CDbl(txtQty.Text), "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the panel before btnOKItem writes it. It needs a resolved item, a quantity above 0
    ''' and, for a new line, an item not yet in the grid.
    ''' </summary>
    Private Function IsValidItem() As Boolean
        Dim strMsg As String = "Input Request Item Item"
        If Trim(txtItemID.Text) = "" Or Trim(txtItemName.Text) = "" Then
            MsgBox("Item must be filled", MsgBoxStyle.Information, strMsg)
            txtItemID.Focus()
            Return False
        End If
        ' txtQty_LostFocus has already rounded the quantity, so 0.4 arrives as 0 and is refused.
        If Not IsNumeric(txtQty.Text) OrElse CDbl(txtQty.Text) <= 0 Then
            MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, strMsg)
            txtQty.Focus()
            Return False
        End If
        ' Only new lines are checked for duplicates, because in edit mode the ID is locked and the
        ' row would match itself.
        If m_FormModeItem = FormModeEnum.Enum_Add Then
            For i As Integer = 0 To dg1.RowCount - 1
                If Trim(dg1.Item(1, i).Value) = Trim(txtItemID.Text) Then
                    MsgBox("Item : " & Trim(txtItemID.Text) & " - " & Trim(txtItemName.Text) & " Duplicate Inputed", MsgBoxStyle.Information, strMsg)
                    txtItemID.Focus()
                    Return False
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' A request needs a supplying branch that resolved to a name and at least one line.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim strMsg As String = "Save Request Item Transaction"
        If Trim(txtToBranchID.Text) = "" Or Trim(txtToBranchName.Text) = "" Then
            MsgBox("Branch must be filled", MsgBoxStyle.Information, strMsg)
            txtToBranchID.Focus()
            Return False
        End If
        If dg1.RowCount = 0 Then
            MsgBox("Detail Transaction not found", MsgBoxStyle.Information, strMsg)
            dg1.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds the header and detail rows and passes them to INSERT_PB or UPDATE_PB. Unlike Own Use,
    ''' posting here only sets the posted fields: no stock is checked and no movement is built. It
    ''' returns True only when the data-layer call does.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim dsTemplate As DataSet
        Dim dsTemplateDetail As DataSet
        Dim strDocNo As String
        Dim dtNow As DateTime
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' One server timestamp feeds the number and every user/date field.
            dtNow = pc_GetServerDateTime()
            dsTemplate = pc_GetDSTemplate("T_PermintaanBarang")
            dsTemplateDetail = pc_GetDSTemplate("T_PermintaanBarangDetail")

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' Branch, "-PB-" and the server year and month, then the running number.
                Dim strPrefix As String = G_strBranchID & "-PB-" & Format(dtNow, "yyMM")
                ' The running part from pc_GetTableAutoNo, looked up by this prefix in
                ' T_PermintaanBarang.PBNo, is appended after the prefix.
                strDocNo = strPrefix & pc_GetTableAutoNo("T_PermintaanBarang", "PBNo", 5, strPrefix)
            Else
                strDocNo = m_strDocNo
                ' A document posted in the meantime is not saved again.
                Dim dsCheck As DataSet = objTrans.GET_PB1("", "", strDocNo, "", "", "", "", "")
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
                .Rows(0)("PBNo") = strDocNo
                ' Only the date part of the picker is stored.
                .Rows(0)("PBDate") = dtpPBDate.Value.Date
                ' The request goes from this branch to the branch chosen in txtToBranchID.
                .Rows(0)("FromBranchID") = G_strBranchID
                .Rows(0)("FromBranchName") = G_strBranchNm
                .Rows(0)("ToBranchID") = Trim(txtToBranchID.Text)
                .Rows(0)("ToBranchName") = Trim(txtToBranchName.Text)
                ' TransNo is written empty and StsTransfer 0 on every save, updates included.
                .Rows(0)("TransNo") = ""
                .Rows(0)("StsTransfer") = 0
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                ' The total is the summed quantity from the label.
                .Rows(0)("Total") = CDbl(lblCapTotal.Text)
                .Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = dtNow
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = dtNow
                ' Poster and posting time are filled only when the box is ticked.
                If chkPosted.Checked Then
                    .Rows(0)("PostedUser") = G_strUserID
                    .Rows(0)("PostedDate") = dtNow
                End If
            End With

            ' Detail row i matches grid row i. The unit in column 8 and the row number in column 0
            ' are not written.
            With dsTemplateDetail.Tables(0)
                For i As Integer = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("PBNo") = strDocNo
                    .Rows(i)("ItemID") = Trim(dg1.Item(1, i).Value)
                    .Rows(i)("ItemName") = Trim(dg1.Item(2, i).Value)
                    ' The figures are converted back from their shown text, so the average and
                    ' cover days keep at most two decimals: 8.333 shown as 8.33 is stored as 8.33.
                    .Rows(i)("SOH") = CDbl(dg1.Item(3, i).Value)
                    .Rows(i)("AvgDay") = CDbl(dg1.Item(4, i).Value)
                    .Rows(i)("LeadTime") = CDbl(dg1.Item(5, i).Value)
                    .Rows(i)("SCD") = CDbl(dg1.Item(6, i).Value)
                    .Rows(i)("Qty") = CDbl(dg1.Item(7, i).Value)
                Next
            End With

            ' Both paths take only the header and detail tables; any mode other than add or edit
            ' leaves the result False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objTrans.INSERT_PB(dsTemplate, dsTemplateDetail)
                Case FormModeEnum.Enum_Edit
                    SaveData = objTrans.UPDATE_PB(dsTemplate, dsTemplateDetail)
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
    Private Sub frmTrn_PBDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Save and Cancel close the form through Dispose; the close box does nothing.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Opens the panel for a new line; the label shows the number it will get, for example "Add
    ''' Item No.3" with two lines in the grid.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            m_FormModeItem = FormModeEnum.Enum_Add
            SetEditMode(True)
            lblModeItem.Text = "Add Item No." & dg1.RowCount + 1
            InsertBlankItem()
            txtItemID.Enabled = True
            pnlItem.Visible = True
            Me.CancelButton = btnCancelItem
            txtItemID.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the panel on the current line. The guards stop when the button is hidden or disabled,
    ''' or when no row is selected.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not btnEdit.Visible Or Not btnEdit.Enabled Then Exit Sub
            If Trim(txtID.Text) = "" Then Exit Sub
            m_FormModeItem = FormModeEnum.Enum_Edit
            SetEditMode(True)
            lblModeItem.Text = "Edit Item No." & dg1.CurrentRow.Index + 1
            txtItemID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
            ' Only the quantity of an existing line can change. Its figures are copied from the
            ' grid, not recalculated.
            txtItemID.Enabled = False
            txtItemName.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
            lblCapSOH.Text = dg1.Item(3, dg1.CurrentRow.Index).Value
            lblCapAvgDay.Text = dg1.Item(4, dg1.CurrentRow.Index).Value
            lblCapLeadTime.Text = dg1.Item(5, dg1.CurrentRow.Index).Value
            lblCapSCD.Text = dg1.Item(6, dg1.CurrentRow.Index).Value
            txtQty.Text = dg1.Item(7, dg1.CurrentRow.Index).Value
            lblUOM.Text = Trim(dg1.Item(8, dg1.CurrentRow.Index).Value)
            pnlItem.Visible = True
            Me.CancelButton = btnCancelItem
            txtQty.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, removes the current line, then refreshes txtID and the total.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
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

    Private Sub btnOKItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKItem.Click
        Dim intRow As Integer
        Try
            ' Normalises the quantity text before validating, so the row gets the rounded value
            ' the panel shows.
            txtQty_LostFocus(txtQty, Nothing)
            If IsValidItem() = False Then Exit Sub
            If m_FormModeItem = FormModeEnum.Enum_Add Then
                dg1.Rows.Add()
                intRow = dg1.RowCount - 1
            Else
                intRow = dg1.CurrentRow.Index
            End If
            dg1.Item(1, intRow).Value = Trim(txtItemID.Text)
            dg1.Item(2, intRow).Value = Trim(txtItemName.Text)
            ' The figures are copied as their shown text; SaveData converts them back.
            dg1.Item(3, intRow).Value = lblCapSOH.Text
            dg1.Item(4, intRow).Value = lblCapAvgDay.Text
            dg1.Item(5, intRow).Value = lblCapLeadTime.Text
            dg1.Item(6, intRow).Value = lblCapSCD.Text
            dg1.Item(7, intRow).Value = Format(CDbl(txtQty.Text), "#,##0")
            dg1.Item(8, intRow).Value = Trim(lblUOM.Text)
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
            ' In add mode the panel stays open for the next line.
            If m_FormModeItem = FormModeEnum.Enum_Add Then
                ' Calling btnAdd_Click again clears the panel and raises the line number in its
                ' label.
                btnAdd_Click(btnAdd, Nothing)
            Else
                btnCancelItem_Click(btnCancelItem, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the panel without touching the grid and returns the form to header mode.
    ''' </summary>
    Private Sub btnCancelItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelItem.Click
        SetEditMode(False)
        pnlItem.Visible = False
        dg1.Focus()
    End Sub

    ''' <summary>
    ''' Saves, then disposes this form and refreshes the list form's grid; on failure the form stays
    ''' open.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' Dispose is the way this form closes, because the Closing handler cancels the
                ' normal close.
                Me.Dispose()
                frmTrn_PB.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' View mode closes at once; in other modes, leaving without saving needs a confirmation first.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
                Exit Sub
            End If
            If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit Transaction") = MsgBoxResult.Yes Then Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' A double-click edits the line, subject to the same guards as the Edit button.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        btnEdit_Click(btnEdit, Nothing)
    End Sub

    ''' <summary>
    ''' Keeps txtID equal to the current row's item ID and is also called directly after loads,
    ''' deletions and commits.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With an empty grid CurrentRow is Nothing; txtID then stays blank.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    ''' <summary>
    ''' Writes the 1-based row number into column 0 while painting, only when it differs, so the
    ''' numbers close up after a deletion.
    ''' </summary>
    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' F1 opens the item search; focus moves to the quantity only when an item was found.
    ''' </summary>
    Private Sub txtItemID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemID.KeyDown
        If e.KeyCode = Keys.F1 Then
            BrowseItem()
            If Trim(txtItemName.Text) <> "" Then txtQty.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter looks up a typed ID, or opens the search when the box is empty.
    ''' </summary>
    Private Sub txtItemID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemID.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(txtItemID.Text) <> "" Then
                If GetItemInfo() = True Then txtQty.Focus()
            Else
                BrowseItem()
                If Trim(txtItemName.Text) <> "" Then txtQty.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Enabled check skips the lookup in line edit mode, so the line's stored figures are kept.
    ''' </summary>
    Private Sub txtItemID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemID.LostFocus
        If txtItemID.Enabled Then GetItemInfo()
    End Sub

    ''' <summary>
    ''' Opens the branch search; a chosen ID is resolved at once, and cancelling leaves the fields
    ''' unchanged.
    ''' </summary>
    Private Sub BrowseBranch()
        Try
            With frmSearch_Branch
                If .SetFormSearchBranch("", "", False, False) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtToBranchID.Text = .p_strID
                        GetBranchInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Resolves txtToBranchID to the stored ID and name. It returns False, with the name left
    ''' empty, when the ID is blank or not found, and IsValid then refuses the save.
    ''' </summary>
    Private Function GetBranchInfo() As Boolean
        Dim ds As DataSet
        txtToBranchName.Text = ""
        If Trim(txtToBranchID.Text) = "" Then Return False
        ds = (New clsMaster).GET_BRANCH1(Trim(txtToBranchID.Text))
        If ds.Tables(0).Rows.Count > 0 Then
            txtToBranchID.Text = Trim(ds.Tables(0).Rows(0).Item("BranchID"))
            txtToBranchName.Text = Trim(ds.Tables(0).Rows(0).Item("BranchName"))
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' F1 opens the branch search.
    ''' </summary>
    Private Sub txtToBranchID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToBranchID.KeyDown
        If e.KeyCode = Keys.F1 Then BrowseBranch()
    End Sub

    ''' <summary>
    ''' Enter opens the search on an empty box or resolves a typed ID, then moves on to the remark
    ''' once a name was found.
    ''' </summary>
    Private Sub txtToBranchID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToBranchID.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(txtToBranchID.Text) = "" Then BrowseBranch() Else GetBranchInfo()
            If Trim(txtToBranchName.Text) <> "" Then txtRemark.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every time focus leaves the box, the ID is resolved again, so a typed ID that does not exist
    ''' clears the name.
    ''' </summary>
    Private Sub txtToBranchID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToBranchID.LostFocus
        GetBranchInfo()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the OK button; other keys go through pc_InputNumeric, which decides
    ''' whether the key is swallowed.
    ''' </summary>
    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            btnOKItem.Focus()
        Else
            e.Handled = pc_InputNumeric(e.KeyChar)
        End If
    End Sub

    ''' <summary>
    ''' Text that is not numeric becomes 0, and 12.6 becomes 13, before InsertTotalItem formats it
    ''' again.
    ''' </summary>
    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Dim dblTemp As Double
        If IsNumeric(txtQty.Text) Then dblTemp = CDbl(txtQty.Text)
        txtQty.Text = Format(dblTemp, "#,##0")
        InsertTotalItem()
    End Sub
#End Region

End Class
