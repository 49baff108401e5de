''' <summary>
''' Entry form of one production: the item produced and its quantity; the lines are the item's
''' bill of materials (I_BOM) scaled to that quantity. A posted save takes the components out of
''' stock and books the product in at their cost (PRODUCTION movements). Opened by
''' frmTrn_Production through SetFormDetail.
''' </summary>
Public Class frmTrn_ProductionDetail

    ''' <summary>
    ''' Set only by SetFormDetail. It decides whether SaveData numbers a new document or updates
    ''' m_strProdNo, and whether the form is read-only.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' The production number loaded in edit and view modes. It stays empty in add mode until
    ''' SaveData assigns one.
    ''' </summary>
    Dim m_strProdNo As String
    ''' <summary>
    ''' The form name checked for approve permission. It defaults to frmTrn_Production when none is
    ''' passed.
    ''' </summary>
    Dim m_strFormName As String

#Region "Function"
    ''' <summary>
    ''' Must be called before the form is shown, because it resets every field and applies the mode.
    ''' It returns False only after an exception has been shown.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, _
                                  Optional ByVal pi_strProdNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            m_FormMode = pi_FormMode
            m_strProdNo = pi_strProdNo
            m_strFormName = IIf(Trim(pi_strFormName) = "", "frmTrn_Production", pi_strFormName)

            ' Blanking first lets edit and view modes load over a clean form, and gives add mode
            ' zero quantity and no lines.
            InsertBlank()
            ' Posting is disabled here and re-enabled only in edit mode for a user who passes the
            ' approve check. A new document is therefore always saved unposted.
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
                    ' View mode disables the whole data panel and hides Save, so Cancel is the
                    ' only way out.
                    pnlData.Enabled = False
                    btnSave.Visible = False
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertBlank()
        ' A placeholder; the real number is assigned by SaveData in add mode.
        txtProdNo.Text = "<< AUTO NUMBER >>"
        txtProdNo.ReadOnly = True
        dtpProdDate.Value = pc_GetServerDateTime.Date
        txtItemID.Text = ""
        txtItemName.Text = ""
        txtItemName.ReadOnly = True
        txtQty.Text = Format(0, "#,##0")
        lblUOM.Text = ""
        txtRemark.Text = ""
        chkPosted.Checked = False
        dg1.Rows.Clear()
        lblCapCOGS.Text = Format(0, "#,##0")
        lblCapTotal.Text = Format(0, "#,##0")
        lblEntry.Text = ""
        lblUpdate.Text = ""
    End Sub

    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim ds As DataSet
        Try
            ' The header and lines are loaded as stored, without re-reading the bill of materials
            ' or current costs, so the saved costs are shown.
            ds = objTrans.GET_PROD1("", "", m_strProdNo, "", "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    txtProdNo.Text = Trim(.Rows(0).Item("ProdNo"))
                    dtpProdDate.Value = .Rows(0).Item("ProdDate")
                    txtItemID.Text = Trim(.Rows(0).Item("ItemId"))
                    txtItemName.Text = Trim(pc_FixNull(.Rows(0).Item("ItemName"), ""))
                    txtQty.Text = Format(pc_FixNull(.Rows(0).Item("Qty"), 0), "#,##0")
                    lblUOM.Text = Trim(pc_FixNull(.Rows(0).Item("UOM"), ""))
                    txtRemark.Text = Trim(pc_FixNull(.Rows(0).Item("Remark"), ""))
                    ' StsPosted is stored as 1 or 0; a null value counts as unposted.
                    chkPosted.Checked = (pc_FixNull(.Rows(0).Item("StsPosted"), 0) = 1)
                    ' The audit labels are filled only when a user is recorded; otherwise they
                    ' stay blank from InsertBlank.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If
            End With

            ds = objTrans.GET_PROD2(m_strProdNo, "")
            With ds.Tables(0)
                For i As Integer = 0 To .Rows.Count - 1
                    ' Grid columns are: 0 the row number painted by RowPrePaint, 1 component ID, 2
                    ' name, 3 quantity per unit of product, 4 quantity for this production, 5 UOM,
                    ' 6 unit cost, 7 line cost.
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemIDSource"))
                    dg1.Item(2, i).Value = Trim(pc_FixNull(.Rows(i).Item("ItemNameSource"), ""))
                    dg1.Item(3, i).Value = Format(pc_FixNull(.Rows(i).Item("BaseQty"), 0), "#,##0.##")
                    dg1.Item(4, i).Value = Format(pc_FixNull(.Rows(i).Item("Qty"), 0), "#,##0.##")
                    dg1.Item(5, i).Value = Trim(pc_FixNull(.Rows(i).Item("UOM"), ""))
                    dg1.Item(6, i).Value = Format(pc_FixNull(.Rows(i).Item("COGS"), 0), "#,##0")
                    ' Line cost is recomputed from the stored quantity and cost, e.g. 2.5 × 4,000
                    ' = 10,000.
                    dg1.Item(7, i).Value = Format(pc_FixNull(.Rows(i).Item("Qty"), 0) * pc_FixNull(.Rows(i).Item("COGS"), 0), "#,##0")
                Next
            End With
            ' Totals are recalculated from column 7 and the loaded header quantity.
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the lines from the item's bill of materials for the typed quantity; each
    ''' component's cost is the COGSAfter of its last stock movement at this branch.
    ''' </summary>
    Private Sub InsertGridBOM()
        Dim objMaster As New clsMaster
        Dim objSystem As New clsSystem
        Dim ds As DataSet
        Dim dsTemp As DataSet
        Dim dblQty As Double = 0
        Try
            ' Each call replaces all lines. In edit mode, leaving the item or quantity box swaps
            ' the stored lines for fresh BOM lines at current costs.
            dg1.Rows.Clear()
            ' A non-numeric quantity counts as 0, which gives zero line quantities and costs.
            If IsNumeric(txtQty.Text) Then dblQty = CDbl(txtQty.Text)
            ' An empty name means the item lookup failed, so the grid stays empty and both totals
            ' drop to 0.
            If Trim(txtItemName.Text) = "" Then
                InsertTotal()
                Exit Sub
            End If
            ds = objMaster.GET_BOM(Trim(txtItemID.Text), "", "", "")
            With ds.Tables(0)
                For i As Integer = 0 To .Rows.Count - 1
                    Dim dblCOGS As Double = 0
                    Dim strUOM As String = ""
                    ' The UOM shown is the component's BaseUOM, or blank when the item is not
                    ' found.
                    dsTemp = objMaster.GET_ITEM(Trim(.Rows(i).Item("ItemIDSrc")))
                    If dsTemp.Tables(0).Rows.Count > 0 Then strUOM = Trim(pc_FixNull(dsTemp.Tables(0).Rows(0).Item("BaseUOM"), ""))
                    ' A component with no movement at this branch gets cost 0.
                    dsTemp = objSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(.Rows(i).Item("ItemIDSrc")))
                    If dsTemp.Tables(0).Rows.Count > 0 Then dblCOGS = pc_FixNull(dsTemp.Tables(0).Rows(0).Item("COGSAfter"), 0)
                    Dim dblBase As Double = pc_FixNull(.Rows(i).Item("QtySrc"), 0)
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemIDSrc"))
                    dg1.Item(2, i).Value = Trim(pc_FixNull(.Rows(i).Item("ItemName"), ""))
                    ' "#,##0.##" keeps up to two decimals, e.g. 0.125 shows as "0.13".
                    dg1.Item(3, i).Value = Format(dblBase, "#,##0.##")
                    dg1.Item(4, i).Value = Format(dblBase * dblQty, "#,##0.##")
                    dg1.Item(5, i).Value = strUOM
                    dg1.Item(6, i).Value = Format(dblCOGS, "#,##0")
                    ' For example, QtySrc 0.5, quantity 10 and cost 2,000 give a quantity of 5 and
                    ' a line cost of 10,000.
                    dg1.Item(7, i).Value = Format(dblBase * dblQty * dblCOGS, "#,##0")
                Next
            End With
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertTotal()
        Dim dblTotal As Double = 0
        Dim dblQty As Double = 0
        For i As Integer = 0 To dg1.RowCount - 1
            ' Sums the displayed column 7 strings, so the total is a sum of line costs already
            ' rounded to whole units.
            dblTotal += CDbl(dg1.Item(7, i).Value)
        Next
        If IsNumeric(txtQty.Text) Then dblQty = CDbl(txtQty.Text)
        lblCapTotal.Text = Format(dblTotal, "#,##0")
        ' The product's unit cost is total ÷ quantity, e.g. 30,000 ÷ 10 = 3,000. It is 0 when the
        ' quantity is 0 or not numeric.
        lblCapCOGS.Text = Format(IIf(dblQty > 0, dblTotal / dblQty, 0), "#,##0")
    End Sub

    Private Sub BrowseItem()
        Try
            With frmSearch_Item
                ' The dialog opens only when SetFormSearchItem returns True. A chosen ID goes
                ' through GetItemInfo, which also rebuilds the lines.
                If .SetFormSearchItem(1, "", "", "", "", "", "1", "", "", False, "") = True Then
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
    ''' Only an item with a bill of materials can be produced.
    ''' </summary>
    Private Function GetItemInfo() As Boolean
        Dim objMaster As New clsMaster
        Dim dsTemp As DataSet
        ' Name and UOM are cleared first, so an unknown ID leaves them empty and IsValid treats
        ' the item as missing.
        txtItemName.Text = ""
        lblUOM.Text = ""
        Try
            If Trim(txtItemID.Text) <> "" Then
                ' The typed ID is passed both as the search text and as the last argument. The
                ' first returned row wins, and its ItemId replaces the typed text.
                dsTemp = objMaster.GET_ITEM_SEARCH(Trim(txtItemID.Text), 1, 1, , , , , , , , , , Trim(txtItemID.Text))
                If dsTemp.Tables(0).Rows.Count > 0 Then
                    txtItemID.Text = Trim(dsTemp.Tables(0).Rows(0).Item("ItemId"))
                    txtItemName.Text = Trim(dsTemp.Tables(0).Rows(0).Item("ItemName"))
                    lblUOM.Text = Trim(dsTemp.Tables(0).Rows(0).Item("BaseUOM"))
                End If
            End If
            ' This runs even for an empty ID, which empties the grid and zeroes the totals.
            InsertGridBOM()
            ' Returns True when an item name was found, whatever the BOM holds.
            Return Trim(txtItemName.Text) <> ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Function IsValid() As Boolean
        Dim strMsg As String = "Save Production Transaction"
        If Trim(txtItemID.Text) = "" Or Trim(txtItemName.Text) = "" Then
            MsgBox("Item must be filled", MsgBoxStyle.Information, strMsg)
            txtItemID.Focus()
            Return False
        End If
        ' OrElse keeps CDbl from running on non-numeric text, so text like "abc" shows the message
        ' instead of throwing.
        If Not IsNumeric(txtQty.Text) OrElse CDbl(txtQty.Text) <= 0 Then
            MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, strMsg)
            txtQty.Focus()
            Return False
        End If
        ' The grid holds only BOM lines, so an item found without BOM rows fails here.
        If dg1.RowCount = 0 Then
            MsgBox("Item has no bill of materials", MsgBoxStyle.Information, strMsg)
            txtItemID.Focus()
            Return False
        End If
        Return True
    End Function

    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim dsTemplate As DataSet
        Dim dsTemplateDetail As DataSet
        Dim strProdNo As String
        Dim dtNow As DateTime
        ' Every early Exit Function below therefore returns False before anything is written.
        SaveData = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A single server timestamp feeds the number prefix and the entry, update and posting
            ' stamps.
            dtNow = pc_GetServerDateTime()
            dsTemplate = pc_GetDSTemplate("T_Production")
            dsTemplateDetail = pc_GetDSTemplate("T_ProductionDetail")

            If m_FormMode = FormModeEnum.Enum_Add Then
                Dim strPrefix As String = G_strBranchID & "-PD-" & Format(dtNow, "yyMM")
                ' For example, branch B01 gets "B01-PD-" plus yyMM, then a counter that
                ' pc_GetTableAutoNo makes five digits wide for that prefix.
                strProdNo = strPrefix & pc_GetTableAutoNo("T_Production", "ProdNo", 5, strPrefix)
            Else
                strProdNo = m_strProdNo
                ' The stored document is re-read, so one posted since the form opened is refused.
                Dim dsCheck As DataSet = objTrans.GET_PROD1("", "", strProdNo, "", "")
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
                .Rows(0)("ProdNo") = strProdNo
                .Rows(0)("ProdDate") = dtpProdDate.Value.Date
                .Rows(0)("BranchID") = G_strBranchID
                .Rows(0)("BranchName") = G_strBranchNm
                .Rows(0)("ItemId") = Trim(txtItemID.Text)
                .Rows(0)("ItemName") = Trim(txtItemName.Text)
                .Rows(0)("Qty") = CDbl(txtQty.Text)
                .Rows(0)("UOM") = Trim(lblUOM.Text)
                ' The cost is parsed back from the label, so the saved unit cost is the whole
                ' number shown.
                .Rows(0)("COGS") = CDbl(lblCapCOGS.Text)
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                .Rows(0)("StsPosted") = IIf(chkPosted.Checked, 1, 0)
                ' Entry and update stamps both get the current user and time in either mode.
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = dtNow
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = dtNow
                If chkPosted.Checked Then
                    .Rows(0)("PostedUser") = G_strUserID
                    .Rows(0)("PostedDate") = dtNow
                End If
            End With

            With dsTemplateDetail.Tables(0)
                For i As Integer = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("ProdNo") = strProdNo
                    .Rows(i)("ItemIDSource") = Trim(dg1.Item(1, i).Value)
                    .Rows(i)("ItemNameSource") = Trim(dg1.Item(2, i).Value)
                    ' Quantities and cost are parsed back from the grid's formatted text. They
                    ' carry the display rounding: two decimals for quantities, whole units for
                    ' cost.
                    .Rows(i)("BaseQty") = CDbl(dg1.Item(3, i).Value)
                    .Rows(i)("Qty") = CDbl(dg1.Item(4, i).Value)
                    .Rows(i)("UOM") = Trim(dg1.Item(5, i).Value)
                    .Rows(i)("COGS") = CDbl(dg1.Item(6, i).Value)
                Next
            End With

            Dim dsTemplateTrn As DataSet = pc_GetDSTemplate("R_Transaction")
            Dim dsTemplateMvt As DataSet = pc_GetDSTemplate("R_StockMovement")
            ' Stock rows are built only when posting: components go out and the product comes in.
            If chkPosted.Checked Then
                Dim objSystem As New clsSystem
                Dim dtOut As New DataTable
                Dim dtIn As New DataTable
                ' Two tables with identical columns are built, one for outgoing components and one
                ' for the produced item, so both can go through FILL_STOCKPOST.
                For Each dt As DataTable In New DataTable() {dtOut, dtIn}
                    dt.Columns.Add("ItemID", GetType(String))
                    dt.Columns.Add("ItemName", GetType(String))
                    dt.Columns.Add("Qty", GetType(Double))
                    dt.Columns.Add("UOM", GetType(String))
                    dt.Columns.Add("COGS", GetType(Double))
                Next
                For i As Integer = 0 To dsTemplateDetail.Tables(0).Rows.Count - 1
                    With dsTemplateDetail.Tables(0).Rows(i)
                        ' Each component's quantity is checked against the QtyAvailable of its
                        ' last movement at this branch. No movement means 0 available, so any
                        ' positive quantity stops the save.
                        Dim dsMvt As DataSet = objSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, .Item("ItemIDSource"), False)
                        Dim dblAvail As Double = 0
                        If dsMvt.Tables(0).Rows.Count > 0 Then dblAvail = pc_FixNull(dsMvt.Tables(0).Rows(0)("QtyAvailable"), 0)
                        If .Item("Qty") > dblAvail Then
                            Me.Cursor = Cursors.Default
                            MsgBox("Please Check Your Qty " & .Item("ItemNameSource") & "!!", MsgBoxStyle.Critical, "ERROR")
                            ' Leaving here returns False with no rows written and the form still
                            ' open.
                            Exit Function
                        End If
                        dtOut.Rows.Add(.Item("ItemIDSource"), .Item("ItemNameSource"), .Item("Qty"), .Item("UOM"), .Item("COGS"))
                    End With
                Next
                ' The product enters at the header quantity and unit cost, so its value matches
                ' the summed component cost up to rounding, e.g. 10 × 3,000 = 30,000.
                dtIn.Rows.Add(Trim(txtItemID.Text), Trim(txtItemName.Text), CDbl(txtQty.Text), Trim(lblUOM.Text), CDbl(lblCapCOGS.Text))
                ' The -1 call handles the outgoing components and the 1 call the produced item.
                ' Both calls add rows to the same R_Transaction and R_StockMovement templates.
                objTrans.FILL_STOCKPOST(strProdNo, dtpProdDate.Value.Date, "PRODUCTION", G_strBranchID, G_strBranchNm, Trim(txtRemark.Text), dtOut, -1, dsTemplateTrn, dsTemplateMvt)
                objTrans.FILL_STOCKPOST(strProdNo, dtpProdDate.Value.Date, "PRODUCTION", G_strBranchID, G_strBranchNm, Trim(txtRemark.Text), dtIn, 1, dsTemplateTrn, dsTemplateMvt)
            End If

            ' Posting cannot be checked in add mode, so INSERT_PROD gets only the header and
            ' lines. UPDATE_PROD also receives the stock templates, which get no rows here when
            ' not posting. View mode matches no case and returns False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = objTrans.INSERT_PROD(dsTemplate, dsTemplateDetail)
                Case FormModeEnum.Enum_Edit
                    SaveData = objTrans.UPDATE_PROD(dsTemplate, dsTemplateDetail, dsTemplateTrn, dsTemplateMvt)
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
    Private Sub frmTrn_ProductionDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every close request is cancelled, so the form goes away only through Dispose in Save or
        ' Cancel.
        e.Cancel = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' The form is disposed first, and then the production list is refreshed to show
                ' the saved document.
                Me.Dispose()
                frmTrn_Production.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If m_FormMode = FormModeEnum.Enum_View Then
            Me.Dispose()
            Exit Sub
        End If
        ' Add and edit modes ask for confirmation before discarding entered data.
        If MsgBox("Are you sure to exit without save? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit Transaction") = MsgBoxResult.Yes Then Me.Dispose()
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        ' Column 0 shows the row number. It is rewritten only when it differs, so repaints do not
        ' update the cell each time.
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    Private Sub txtItemID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemID.KeyDown
        If e.KeyCode = Keys.F1 Then
            BrowseItem()
            ' Focus moves on to quantity only when an item was found.
            If Trim(txtItemName.Text) <> "" Then txtQty.Focus()
        End If
    End Sub

    Private Sub txtItemID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemID.KeyPress
        ' Enter looks up a typed ID, or opens the item search when the box is empty.
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(txtItemID.Text) <> "" Then
                If GetItemInfo() Then txtQty.Focus()
            Else
                BrowseItem()
                If Trim(txtItemName.Text) <> "" Then txtQty.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the ID box always repeats the lookup, which rebuilds the lines from the BOM at
    ''' current costs.
    ''' </summary>
    Private Sub txtItemID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemID.Validated
        GetItemInfo()
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            txtRemark.Focus()
        Else
            ' Keys other than Enter are blocked whenever pc_InputNumeric returns True.
            e.Handled = pc_InputNumeric(e.KeyChar)
        End If
    End Sub

    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Dim dblTemp As Double
        If IsNumeric(txtQty.Text) Then dblTemp = CDbl(txtQty.Text)
        ' The quantity is shown as a whole number, and InsertGridBOM reads it back that way, so
        ' 2.6 becomes 3 for every line and total.
        txtQty.Text = Format(dblTemp, "#,##0")
        InsertGridBOM()
    End Sub
#End Region

End Class
