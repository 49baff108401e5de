''' <summary>
''' Enters, edits or shows one delivery order raised against a sales order. The mode is set by
''' SetFormDetail before the form is used. Entering an SO number runs GetSOInfo, which fills the
''' header and grid with the quantities still open. Grid and discount edits recompute line amounts
''' through InsertTotalPerRow and totals through InsertTotal, whose labels SaveData later reads back
''' as the saved amounts. SaveData builds the T_DO and T_DODetail rows from the controls; when
''' Posted is ticked, ProcessPosted adds the R_Transaction and R_StockMovement rows, and the mode
''' then picks INSERT_DO or UPDATE_DO. Grid columns are fixed by index throughout: 0 row number, 1
''' item ID, 2 name, 3 SO left qty, 4 qty, 5 UOM, 6 price, 7 and 8 discount rates, 9 discount
''' amount, 10 subtotal.
''' </summary>
Public Class frmTrn_DelOrderDetail

    ''' <summary>
    ''' Set only by SetFormDetail from an Integer; SaveData uses it to choose between a new number
    ''' with INSERT_DO and the existing number with UPDATE_DO.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' m_strDONo is empty in add mode, which makes InsertData load nothing; m_strFormName is the
    ''' name checked for the approve right.
    ''' </summary>
    Private m_strDONo, m_strFormName As String

#Region "Set Form Property"

    ''' <summary>
    ''' Called by the Delivery Order list. Returns False only when an exception was shown.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strDONo As String = "", _
                                  Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            m_FormMode = pi_FormMode
            m_strDONo = pi_strDONo
            m_strFormName = pi_strFormName

            ' Every mode starts from the add-mode blank form, including a fresh Sloc list, and
            ' edit and view then lay the stored document over it.
            lblMode.Text = "FORM MODE ADD NEW DATA"
            InsertBlank()
            ' Posting stays disabled unless edit mode finds the approve right below.
            chkPosted.Enabled = False

            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                    ' The SO of a saved delivery order stays as it is.
                    txtSONo.Enabled = False
                    If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) = True Then
                        chkPosted.Enabled = True
                    End If
                    ' A posted document is locked: the box is disabled so it cannot be unticked,
                    ' and the data becomes read-only. Save stays visible here, but SaveData
                    ' refuses a document that is already posted.
                    If chkPosted.Checked Then
                        chkPosted.Enabled = False
                        SetViewOnly()
                    End If
                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    InsertData()
                    SetViewOnly()
                    ' SetViewOnly leaves the Save button alone, so view mode hides it here.
                    btnSave.Visible = False
                    btnSave.Enabled = False
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

#Region "Function"

    ''' <summary>
    ''' Locks data entry and row deletion; the Save and Cancel buttons are handled by the caller.
    ''' </summary>
    Private Sub SetViewOnly()
        pnlData.Enabled = False
        pnlAmount.Enabled = False
        txtRemark.Enabled = False
        dg1.ReadOnly = True
        btnDel.Visible = False
        btnDel.Enabled = False
    End Sub

    Private Sub InsertBlank()
        Dim objMaster As New clsMaster
        Dim dsSloc As DataSet
        Try
            chkPosted.Checked = False
            txtDONo.Text = "<< AUTO NUMBER >>"
            ' The document date defaults to the server's time rather than the local clock.
            dtpDODate.Value = pc_GetServerDateTime()
            txtSONo.Text = ""
            ClearSO()
            txtRefNo.Text = ""
            txtDeliveryBy.Text = ""
            txtVehicleNo.Text = ""
            txtRemark.Text = ""

            ' The combo holds Sloc names only. SaveData maps the chosen name back to an ID with
            ' GET_SLOC("", name) and takes the first match.
            cboSloc.Items.Clear()
            dsSloc = objMaster.GET_SLOC("", "")
            If dsSloc IsNot Nothing Then
                For i As Integer = 0 To dsSloc.Tables(0).Rows.Count - 1
                    cboSloc.Items.Add(Trim(dsSloc.Tables(0).Rows(i)("SlocName") & ""))
                Next
            End If
            ' The first Sloc is preselected. With no Sloc rows the text stays empty, which IsValid
            ' accepts.
            If cboSloc.Items.Count > 0 Then cboSloc.SelectedIndex = 0

            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Empties everything that comes from the sales order.
    ''' </summary>
    Private Sub ClearSO()
        txtSODate.Text = ""
        txtCustID.Text = ""
        txtCustName.Text = ""
        txtBranchID.Text = ""
        txtBranchName.Text = ""
        ' Zeros rather than empty text, because InsertTotal runs CDbl on these boxes and would
        ' fail on an empty string.
        txtDiscRate.Text = Format(0, "0.##")
        txtDiscAmount.Text = Format(0, "#,##0.##")
        txtTaxRate.Text = Format(0, "0.##")
        ' With the grid empty, InsertTotal sets every total label to 0.
        dg1.Rows.Clear()
        ' An empty txtID makes btnDel_Click do nothing.
        txtID.Text = ""
        InsertTotal()
    End Sub

    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim objMaster As New clsMaster
        Dim ds As DataSet
        Dim i As Integer
        Try
            If Trim(m_strDONo) = "" Then Exit Sub

            ds = objTrans.GET_DO1("", "", m_strDONo, "", "", "", "", "", "", "", "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' A null StsPosted counts as not posted.
                    chkPosted.Checked = IIf(pc_FixNull(.Rows(0)("StsPosted"), 0) = 1, True, False)
                    txtDONo.Text = Trim(.Rows(0)("DONo") & "")
                    dtpDODate.Value = .Rows(0)("DODate")
                    txtSONo.Text = Trim(.Rows(0)("SONo") & "")
                    ' A non-empty SO date marks the SO as loaded, so txtSONo_Validated does not
                    ' load it again and IsValid accepts it.
                    If Not IsDBNull(.Rows(0)("SODate")) Then txtSODate.Text = Format(.Rows(0)("SODate"), "dd-MMM-yyyy")
                    txtCustID.Text = Trim(.Rows(0)("CustomerID") & "")
                    txtCustName.Text = Trim(.Rows(0)("CustomerName") & "")
                    txtBranchID.Text = Trim(.Rows(0)("BranchID") & "")
                    txtBranchName.Text = Trim(.Rows(0)("BranchName") & "")
                    txtRefNo.Text = Trim(.Rows(0)("RefNo") & "")
                    txtDeliveryBy.Text = Trim(.Rows(0)("DeliveryBy") & "")
                    txtVehicleNo.Text = Trim(.Rows(0)("VehicleNo") & "")
                    txtRemark.Text = Trim(.Rows(0)("Remark") & "")
                    txtDiscRate.Text = Format(pc_FixNull(.Rows(0)("DiscRate"), 0), "0.##")
                    txtDiscAmount.Text = Format(pc_FixNull(.Rows(0)("DiscAmount1"), 0), "#,##0.##")
                    txtTaxRate.Text = Format(pc_FixNull(.Rows(0)("TaxRate"), 0), "0.##")

                    ' The stored SlocID is turned back into its name. If no Sloc matches, the
                    ' combo keeps the first entry that InsertBlank selected.
                    If Trim(.Rows(0)("SlocID") & "") <> "" Then
                        Dim dsSloc As DataSet = objMaster.GET_SLOC(Trim(.Rows(0)("SlocID")), "")
                        If dsSloc.Tables(0).Rows.Count > 0 Then cboSloc.Text = Trim(dsSloc.Tables(0).Rows(0)("SlocName") & "")
                    End If

                    ' The audit lines appear only when a user name is stored.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            ' QTYSISA is what the SO still has open, not counting this delivery order.
            ds = objTrans.GET_DO2(m_strDONo, Trim(txtSONo.Text), "", "")
            ' Stored amounts in columns 9 and 10 are shown as saved, not recomputed, while column
            ' 3 gives the current limit for each quantity edit.
            dg1.Rows.Clear()
            With ds.Tables(0)
                For i = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i)("ItemID") & "")
                    dg1.Item(2, i).Value = Trim(.Rows(i)("ItemName") & "")
                    dg1.Item(3, i).Value = Format(pc_FixNull(.Rows(i)("QTYSISA"), 0), "#,##0.##")
                    dg1.Item(4, i).Value = Format(.Rows(i)("Qty"), "#,##0.##")
                    dg1.Item(5, i).Value = Trim(.Rows(i)("UOM") & "")
                    dg1.Item(6, i).Value = Format(.Rows(i)("Price"), "#,##0.##")
                    dg1.Item(7, i).Value = Format(pc_FixNull(.Rows(i)("DiscRate1"), 0), "0.##")
                    dg1.Item(8, i).Value = Format(pc_FixNull(.Rows(i)("DiscRate2"), 0), "0.##")
                    dg1.Item(9, i).Value = Format(.Rows(i)("DiscAmount"), "#,##0.##")
                    dg1.Item(10, i).Value = Format(.Rows(i)("SubTotal"), "#,##0.##")
                Next
            End With
            dg1_CurrentCellChanged(dg1, Nothing)
            ' Totals are rebuilt from the stored line subtotals and the header rates, not copied
            ' from stored header totals.
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads a posted, open sales order and the quantities it still has to deliver. Each line
    ''' starts with its whole open quantity.
    ''' </summary>
    Private Function GetSOInfo() As Boolean
        Dim objTrans As New clsTransaction
        Dim ds As DataSet
        Dim i As Integer
        Try
            ' Clearing first means a failed lookup leaves no stale SO data. The empty SO date then
            ' makes IsValid block the save.
            ClearSO()
            If Trim(txtSONo.Text) = "" Then Return False

            ds = objTrans.GET_SO1("", "", Trim(txtSONo.Text), "", "", "1", "", "1")
            With ds.Tables(0)
                If .Rows.Count <= 0 Then
                    MsgBox("SO not found, not posted or closed", MsgBoxStyle.Information, "Delivery Order")
                    Return False
                End If
                ' This line must come before the SO date is set: while the box has focus, changing
                ' its text makes txtSONo_TextChanged clear txtSODate again.
                txtSONo.Text = Trim(.Rows(0)("SONo") & "")
                txtSODate.Text = Format(.Rows(0)("SODate"), "dd-MMM-yyyy")
                txtCustID.Text = Trim(.Rows(0)("CustomerID") & "")
                txtCustName.Text = Trim(.Rows(0)("CustomerName") & "")
                txtBranchID.Text = Trim(.Rows(0)("BranchID") & "")
                txtBranchName.Text = Trim(.Rows(0)("BranchName") & "")
                txtDiscRate.Text = Format(pc_FixNull(.Rows(0)("DiscRate"), 0), "0.##")
                ' The fixed discount amount is not taken from the SO; it stays at the 0 set by
                ' ClearSO.
                txtTaxRate.Text = Format(pc_FixNull(.Rows(0)("TaxRate"), 0), "0.##")
            End With

            ds = objTrans.GET_SO2_DO(Trim(txtSONo.Text), "", "")
            With ds.Tables(0)
                For i = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i)("ItemID") & "")
                    dg1.Item(2, i).Value = Trim(.Rows(i)("ItemName") & "")
                    dg1.Item(3, i).Value = Format(.Rows(i)("QTYSISA"), "#,##0.##")
                    ' The quantity to deliver starts equal to the open quantity; it can only be
                    ' lowered, since dg1_CellEndEdit caps it at column 3.
                    dg1.Item(4, i).Value = Format(.Rows(i)("QTYSISA"), "#,##0.##")
                    dg1.Item(5, i).Value = Trim(.Rows(i)("UOM") & "")
                    dg1.Item(6, i).Value = Format(.Rows(i)("Price"), "#,##0.##")
                    dg1.Item(7, i).Value = Format(pc_FixNull(.Rows(i)("DiscRate1"), 0), "0.##")
                    dg1.Item(8, i).Value = Format(pc_FixNull(.Rows(i)("DiscRate2"), 0), "0.##")
                    ' SO lines carry no discount amount or subtotal for this delivery, so columns
                    ' 9 and 10 are computed from the quantity just set.
                    InsertTotalPerRow(i)
                Next
            End With
            ' A fully delivered SO still returns True with an empty grid; IsValid then blocks the
            ' save because there are no detail rows.
            If dg1.RowCount = 0 Then MsgBox("SO has been delivered completely", MsgBoxStyle.Information, "Delivery Order")
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Line amount with the two discounts applied one after the other, as on the SO.
    ''' </summary>
    Private Sub InsertTotalPerRow(ByVal pi_intRow As Integer)
        ' Example: qty 10 at price 1,000 gives gross 10,000. Discount 1 at 10% takes 1,000, and
        ' discount 2 at 5% applies to the remaining 9,000 and takes 450. Column 9 gets 1,450 and
        ' column 10 gets 8,550.
        Dim dblGross, dblDisc As Double
        dblGross = CDbl(dg1.Item(4, pi_intRow).Value) * CDbl(dg1.Item(6, pi_intRow).Value)
        dblDisc = dblGross * (CDbl(dg1.Item(7, pi_intRow).Value) / 100)
        dblDisc += (dblGross - dblDisc) * (CDbl(dg1.Item(8, pi_intRow).Value) / 100)
        ' Both results are stored as text rounded to two decimals, and InsertTotal and SaveData
        ' read these rounded values back with CDbl.
        dg1.Item(9, pi_intRow).Value = Format(dblDisc, "#,##0.##")
        dg1.Item(10, pi_intRow).Value = Format(dblGross - dblDisc, "#,##0.##")
    End Sub

    ''' <summary>
    ''' Example: subtotals of 8,550 with a 10% header discount give 855. Taking that and a fixed
    ''' discount of 100 away leaves net 7,595. Tax at 10% is 759.5, so the total is 8,354.5. If any
    ''' box fails to parse, the labels keep their old values.
    ''' </summary>
    Private Sub InsertTotal()
        Try
            Dim dblSubTotal, dblDiscRateAmount, dblNet, dblTax As Double
            For i As Integer = 0 To dg1.RowCount - 1
                dblSubTotal += CDbl(dg1.Item(10, i).Value)
            Next
            dblDiscRateAmount = dblSubTotal * (CDbl(txtDiscRate.Text) / 100)
            dblNet = dblSubTotal - dblDiscRateAmount - CDbl(txtDiscAmount.Text)
            dblTax = dblNet * (CDbl(txtTaxRate.Text) / 100)

            lblCapSubTotal.Text = Format(dblSubTotal, "#,##0.##")
            lblCapDiscRateAmount.Text = Format(dblDiscRateAmount, "#,##0.##")
            lblCapPPNAmount.Text = Format(dblTax, "#,##0.##")
            lblCapTotal.Text = Format(dblNet + dblTax, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Function IsValid() As Boolean
        Dim cTitle As String = "Save Delivery Order"
        If Trim(txtSONo.Text) = "" Or Trim(txtSODate.Text) = "" Then
            MsgBox("SO must be filled and correct", MsgBoxStyle.Information, cTitle)
            txtSONo.Focus()
            Return False
        End If
        If dg1.RowCount = 0 Then
            MsgBox("Detail Transaction not found", MsgBoxStyle.Information, cTitle)
            Return False
        End If
        For i As Integer = 0 To dg1.RowCount - 1
            ' Each line must satisfy 0 < qty <= SO left qty; for example, left 5 with qty 6 is
            ' rejected, and so is qty 0.
            If CDbl(dg1.Item(4, i).Value) <= 0 Or CDbl(dg1.Item(4, i).Value) > CDbl(dg1.Item(3, i).Value) Then
                MsgBox("Item : " & Trim(dg1.Item(1, i).Value) & " - " & Trim(dg1.Item(2, i).Value) & vbCr & _
                       "Qty must be higher than 0 and not higher than SO left qty", MsgBoxStyle.Information, cTitle)
                Return False
            End If
        Next
        ' A Sloc is required only when the list has entries.
        If cboSloc.Items.Count > 0 And Trim(cboSloc.Text) = "" Then
            MsgBox("Sloc must be filled", MsgBoxStyle.Information, cTitle)
            cboSloc.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' With Posted ticked, fills the transaction and stock movement rows: the goods leave the
    ''' branch at the current average cost, which is also kept as the line COGS.
    ''' </summary>
    Private Function ProcessPosted(ByRef dsData As DataSet, ByRef dsData2 As DataSet, ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim objSys As New clsSystem
        Dim objMaster As New clsMaster
        Dim dsTmp As DataSet
        Dim dblFactor As Double
        Dim i As Integer

        ' When Posted is unticked, no posting rows are added and the document row stays at
        ' StsPosted 0. SaveData ignores this result and passes the empty posting sets on.
        If chkPosted.Checked = False Then Return False
        With dsPost.Tables(0)
            .Rows.Add()
            .Rows(0)("TransactionNo") = dsData.Tables(0).Rows(0)("DONo")
            ' Each field calls pc_GetServerDateTime separately, so the date, date-time and approve
            ' time can differ slightly.
            .Rows(0)("TransactionDate") = pc_GetServerDateTime().Date
            .Rows(0)("TransactionDateTime") = pc_GetServerDateTime()
            .Rows(0)("DocumentDate") = dsData.Tables(0).Rows(0)("DODate")
            .Rows(0)("TransactionType") = "DELIVERY ORDER"
            .Rows(0)("BranchID") = dsData.Tables(0).Rows(0)("BranchID")
            .Rows(0)("BranchName") = dsData.Tables(0).Rows(0)("BranchName")
            .Rows(0)("Remark") = dsData.Tables(0).Rows(0)("Remark")
            .Rows(0)("ApproveUser") = G_strUserID
            .Rows(0)("ApproveDate") = pc_GetServerDateTime()
        End With

        ' One stock movement per detail line, at the same index i. This assumes the posting
        ' template starts empty, so .Rows(i) is the row just added.
        For i = 0 To dsData2.Tables(0).Rows.Count - 1
            With dsPost2.Tables(0)
                .Rows.Add()
                .Rows(i)("TransactionNo") = dsData.Tables(0).Rows(0)("DONo")
                .Rows(i)("TransactionDate") = pc_GetServerDateTime().Date
                .Rows(i)("TransactionDateTime") = pc_GetServerDateTime()
                .Rows(i)("DocumentDate") = dsData.Tables(0).Rows(0)("DODate")
                .Rows(i)("TransactionType") = "DELIVERY ORDER"
                .Rows(i)("BranchID") = dsData.Tables(0).Rows(0)("BranchID")
                .Rows(i)("BranchName") = dsData.Tables(0).Rows(0)("BranchName")
                .Rows(i)("ItemID") = dsData2.Tables(0).Rows(i)("ItemID")
                .Rows(i)("ItemName") = dsData2.Tables(0).Rows(i)("ItemName")
                .Rows(i)("SalesPrice") = 0
                dsTmp = objMaster.GET_ITEMDETAIL(.Rows(i)("ItemID"), .Rows(i)("BranchID"), "", "", "", False)
                ' The sales price defaults to 0 and is replaced by the item's selling price for
                ' this branch when a detail row exists.
                If dsTmp.Tables(0).Rows.Count > 0 Then .Rows(i)("SalesPrice") = dsTmp.Tables(0).Rows(0)("SellingPrice")
                .Rows(i)("Remark") = dsData.Tables(0).Rows(0)("Remark")
                .Rows(i)("Posted") = 1
                .Rows(i)("PostedUser") = G_strUserID
                .Rows(i)("PostedDateTime") = pc_GetServerDateTime()
                .Rows(i)("BOM") = 0
                .Rows(i)("QtyDoc") = dsData2.Tables(0).Rows(i)("Qty")
                .Rows(i)("UOMDoc") = dsData2.Tables(0).Rows(i)("UOM")

                dblFactor = 1
                dsTmp = objMaster.GET_ITEMUNIT(.Rows(i)("ItemID"), .Rows(i)("UOMDoc"), "")
                ' The factor converts the document UOM to the stock unit, and it stays 1 when the
                ' unit is not found.
                If dsTmp.Tables(0).Rows.Count > 0 Then dblFactor = dsTmp.Tables(0).Rows(0)("Factor")

                .Rows(i)("QtyLock") = 0
                .Rows(i)("QtyBefore") = 0
                .Rows(i)("COGSBefore") = 0
                ' The branch's last movement for the item supplies the starting balances; with no
                ' earlier movement, all of them start at 0.
                dsTmp = objSys.GET_LASTSTOCKMOVEMENT(.Rows(i)("BranchID"), .Rows(i)("ItemID"), False)
                If dsTmp.Tables(0).Rows.Count > 0 Then
                    .Rows(i)("QtyLock") = dsTmp.Tables(0).Rows(0)("QtyLock")
                    .Rows(i)("QtyBefore") = dsTmp.Tables(0).Rows(0)("QtyAfter")
                    .Rows(i)("COGSBefore") = dsTmp.Tables(0).Rows(0)("COGSAfter")
                End If
                ' Goods leave at the average cost they stand at, so the average stays the same.
                .Rows(i)("COGS") = .Rows(i)("COGSBefore")
                ' COGS is per stock unit and COGSDoc is per document unit; for example, 2,000 with
                ' factor 12 gives 24,000.
                .Rows(i)("COGSDoc") = Math.Round(.Rows(i)("COGS") * dblFactor)
                ' Deliveries reduce stock. For example, 3 units at factor 12 gives -36; with
                ' QtyBefore 100 the after quantity is 64, and with QtyLock 10 the available
                ' quantity is 54.
                .Rows(i)("Qty") = dsData2.Tables(0).Rows(i)("Qty") * dblFactor * (-1)
                .Rows(i)("QtyAfter") = .Rows(i)("QtyBefore") + .Rows(i)("Qty")
                .Rows(i)("COGSAfter") = .Rows(i)("COGSBefore")
                .Rows(i)("QtyAvailable") = .Rows(i)("QtyAfter") - .Rows(i)("QtyLock")
                ' The cost is copied into the detail row, which otherwise keeps the 0 that
                ' SaveData gave it.
                dsData2.Tables(0).Rows(i)("COGS") = .Rows(i)("COGS")
            End With
        Next

        ' This overrides the StsPosted 0 written by SaveData, so the document is saved as posted
        ' together with its movements.
        With dsData.Tables(0)
            .Rows(0)("StsPosted") = 1
            .Rows(0)("PostedUser") = G_strUserID
            .Rows(0)("PostedDate") = pc_GetServerDateTime()
        End With
        Return True
    End Function

    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim objMaster As New clsMaster
        Dim dsTemp, dsTempD, dsPost, dsPost2, dsCheck As DataSet
        Dim strPrefix, strNo As String
        Dim i As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            dsTemp = pc_GetDSTemplate("T_DO")
            dsTempD = pc_GetDSTemplate("T_DODetail")

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' The prefix is the branch ID, "-DO-" and the server's yyMM; pc_GetTableAutoNo
                ' supplies the running part for that prefix.
                strPrefix = G_strBranchID & "-DO-" & Format(pc_GetServerDateTime(), "yyMM")
                strNo = strPrefix & pc_GetTableAutoNo("T_DO", "DONo", 5, strPrefix)
            Else
                strNo = m_strDONo
            End If

            ' A document posted since the screen opened is not saved again.
            dsCheck = objTrans.GET_DO1("", "", strNo, "", "", "", "", "", "", "", "")
            If dsCheck.Tables(0).Rows.Count > 0 Then
                If dsCheck.Tables(0).Rows(0)("StsPosted") = 1 Then
                    Me.Cursor = Cursors.Default
                    MsgBox("Cannot save, document is already posted!", MsgBoxStyle.Critical, "ERROR")
                    Return False
                End If
            End If

            With dsTemp.Tables(0)
                .Rows.Add()
                .Rows(0)("DONo") = strNo
                .Rows(0)("DODate") = dtpDODate.Value
                .Rows(0)("CustomerID") = Trim(txtCustID.Text)
                .Rows(0)("CustomerName") = Trim(txtCustName.Text)
                .Rows(0)("BranchID") = Trim(txtBranchID.Text)
                .Rows(0)("BranchName") = Trim(txtBranchName.Text)
                .Rows(0)("SONo") = Trim(txtSONo.Text)
                ' CDate parses the dd-MMM-yyyy text written by GetSOInfo or InsertData; IsValid
                ' has already required it to be non-empty.
                .Rows(0)("SODate") = CDate(txtSODate.Text)
                .Rows(0)("RefNo") = Trim(txtRefNo.Text)
                .Rows(0)("DeliveryBy") = Trim(txtDeliveryBy.Text)
                .Rows(0)("VehicleNo") = Trim(txtVehicleNo.Text)
                .Rows(0)("Remark") = Trim(txtRemark.Text)
                ' The totals come from the labels, so InsertTotal must have run after the last
                ' grid or discount change, and the amounts are saved at two decimals.
                .Rows(0)("TotalTransaction") = CDbl(lblCapSubTotal.Text)
                .Rows(0)("DiscRate") = CDbl(txtDiscRate.Text)
                .Rows(0)("DiscAmount") = CDbl(lblCapDiscRateAmount.Text)
                .Rows(0)("DiscAmount1") = CDbl(txtDiscAmount.Text)
                .Rows(0)("TaxRate") = CDbl(txtTaxRate.Text)
                .Rows(0)("TaxAmount") = CDbl(lblCapPPNAmount.Text)
                .Rows(0)("FinalTotal") = CDbl(lblCapTotal.Text)
                .Rows(0)("StsActive") = 1
                .Rows(0)("StsSReturn") = 0
                .Rows(0)("StsSInv") = 0
                ' Always 0 here; ProcessPosted sets it to 1 when Posted is ticked.
                .Rows(0)("StsPosted") = 0
                .Rows(0)("EntryUser") = G_strUserID
                .Rows(0)("EntryDate") = pc_GetServerDateTime()
                .Rows(0)("UpdateUser") = G_strUserID
                .Rows(0)("UpdateDate") = pc_GetServerDateTime()
                ' The Sloc name is mapped back to its ID. With no match, SlocID stays unset.
                Dim dsSloc As DataSet = objMaster.GET_SLOC("", cboSloc.Text)
                If dsSloc.Tables(0).Rows.Count > 0 Then .Rows(0)("SlocID") = dsSloc.Tables(0).Rows(0)("SlocID")
            End With

            With dsTempD.Tables(0)
                For i = 0 To dg1.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("DONo") = strNo
                    .Rows(i)("ItemID") = Trim(dg1.Item(1, i).Value)
                    .Rows(i)("ItemName") = Trim(dg1.Item(2, i).Value)
                    .Rows(i)("Qty") = CDbl(dg1.Item(4, i).Value)
                    .Rows(i)("UOM") = Trim(dg1.Item(5, i).Value)
                    .Rows(i)("Price") = CDbl(dg1.Item(6, i).Value)
                    .Rows(i)("DiscRate1") = CDbl(dg1.Item(7, i).Value)
                    .Rows(i)("DiscRate2") = CDbl(dg1.Item(8, i).Value)
                    .Rows(i)("DiscAmount") = CDbl(dg1.Item(9, i).Value)
                    .Rows(i)("SubTotal") = CDbl(dg1.Item(10, i).Value)
                    ' Starts at 0 and is filled by ProcessPosted only when posting.
                    .Rows(i)("COGS") = 0
                Next
            End With

            dsPost = pc_GetDSTemplate("R_Transaction")
            dsPost2 = pc_GetDSTemplate("R_StockMovement")
            ' Runs only after both document templates are filled, because it reads their DONo,
            ' branch and detail rows and writes COGS and StsPosted into them.
            ProcessPosted(dsTemp, dsTempD, dsPost, dsPost2)

            Select Case m_FormMode
                ' View mode has no case, so SaveData would return its default False; Save is
                ' hidden in that mode anyway.
                Case FormModeEnum.Enum_Add : SaveData = objTrans.INSERT_DO(dsTemp, dsTempD, dsPost, dsPost2)
                Case FormModeEnum.Enum_Edit : SaveData = objTrans.UPDATE_DO(dsTemp, dsTempD, dsPost, dsPost2)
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

    Private Sub txtSONo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSONo.KeyPress
        Try
            ' Enter loads the SO and moves on to Ref No only when the load succeeded.
            If Asc(e.KeyChar) = Keys.Enter Then
                If GetSOInfo() = True Then txtRefNo.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSONo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSONo.Validated
        Try
            ' Leaving the box loads the typed SO again unless it is the one already shown.
            If Trim(txtSONo.Text) = "" Then
                ' An empty number clears all SO data and the grid, which IsValid then rejects.
                ClearSO()
            ElseIf txtSODate.Text = "" Then
                GetSOInfo()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Only changes made while the box has focus clear the date; text set from code while the box
    ''' has no focus keeps it.
    ''' </summary>
    Private Sub txtSONo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSONo.TextChanged
        ' A changed number no longer matches the loaded SO.
        If txtSONo.Focused Then txtSODate.Text = ""
    End Sub

    Private Sub dg1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellEndEdit
        Try
            ' Only the quantity column is checked; edits in other columns skip the recalculation.
            If e.RowIndex < 0 Or e.ColumnIndex <> 4 Then Exit Sub
            Dim dblQty As Double = 0
            ' Non-numeric input counts as 0, which is kept here but refused by IsValid at save.
            If IsNumeric(dg1.Item(4, e.RowIndex).Value) Then dblQty = CDbl(dg1.Item(4, e.RowIndex).Value)
            ' A quantity above the open amount is capped; for example, left 5 with 8 typed becomes
            ' 5.
            If dblQty > CDbl(dg1.Item(3, e.RowIndex).Value) Then
                MsgBox("Qty cannot higher than SO left qty" & vbCr & _
                       "SO left qty = " & dg1.Item(3, e.RowIndex).Value, MsgBoxStyle.Information, "Edit Item Delivery Order")
                dblQty = CDbl(dg1.Item(3, e.RowIndex).Value)
            End If
            dg1.Item(4, e.RowIndex).Value = Format(dblQty, "#,##0.##")
            InsertTotalPerRow(e.RowIndex)
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        ' With no current row, CurrentRow is Nothing and the error is skipped, leaving txtID empty
        ' so btnDel_Click does nothing.
        On Error Resume Next
        txtID.Text = ""
        txtID.Text = Trim(dg1.Item(1, dg1.CurrentRow.Index).Value)
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Column 0 shows a 1-based row number, so numbers close up after a delete. It is
            ' written only when it differs, so repaints do not set the cell each time.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            If dg1.RowCount <= 0 Or Trim(txtID.Text) = "" Then Exit Sub
            If MsgBox("Are You Sure To Delete Item : " & Trim(dg1.Item(1, dg1.CurrentRow.Index).Value) & " - " & Trim(dg1.Item(2, dg1.CurrentRow.Index).Value), _
                      vbQuestion + vbYesNo, "Delete Detail Item") = vbYes Then
                dg1.Rows.RemoveAt(dg1.CurrentRow.Index)
                ' txtID and the totals are refreshed for whatever row is current after the
                ' removal.
                dg1_CurrentCellChanged(dg1, Nothing)
                InsertTotal()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAmount.KeyPress
        Try
            ' Enter jumps to Save; for any other key, pc_InputNumeric decides through e.Handled
            ' whether the key is dropped.
            If Asc(e.KeyChar) = Keys.Enter Then btnSave.Focus() Else e.Handled = pc_InputNumeric(e.KeyChar, False, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAmount.LostFocus
        Dim dblDisc As Double
        Try
            ' Text that is not numeric becomes 0 before the totals are recomputed.
            If IsNumeric(txtDiscAmount.Text) Then dblDisc = CDbl(txtDiscAmount.Text)
            txtDiscAmount.Text = Format(dblDisc, "#,##0.##")
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub
            If SaveData() = True Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' Dispose is used instead of Close because the Closing handler cancels every
                ' close. The list form's grid is then reloaded to show the saved order.
                Me.Dispose()
                frmTrn_DelOrder.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' View mode holds no edits, so it leaves without asking.
            If m_FormMode = FormModeEnum.Enum_View Then
                Me.Dispose()
                Exit Sub
            End If
            If MsgBox("Are you sure to exit without save? ", vbQuestion + vbYesNo, "Exit Transaction") = vbYes Then
                Me.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Because every close request is cancelled, the only way out is the Dispose calls in the Save
    ''' and Cancel handlers.
    ''' </summary>
    Private Sub frmTrn_DelOrderDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Prevent while pressing Alt + F4
        e.Cancel = True
    End Sub

#End Region

End Class
