Partial Public Class frmMas_Promo
    ' Members the other frmMas_Promo parts and frmMas_PromoDetPurchase call: the sync of the
    ' branch / member group / coupon group picks, the purchase-tab grid fill and SaveData.

    ''' <summary>
    ''' Copies the ticks of the rows shown in dg2 back into dsDataPromoBranch before dg2 is
    ''' refilled, so a pick survives a zone or filter change.
    ''' </summary>
    Private Sub syncPromoBranchDataset()
        ' The grid's tick state is copied one way only, into the dataset; the dataset is never
        ' written back to the grid here.
        SyncPickDataset(dg2, dsDataPromoBranch, "BranchId")
    End Sub

    ''' <summary>
    ''' Works the same way as the branch sync, for the member-group grid keyed on GroupMemberID.
    ''' </summary>
    Private Sub syncPromoGroupMDataset()
        SyncPickDataset(dgGroupM, dsDataPromoGroupM, "GroupMemberID")
    End Sub

    Private Sub syncPromoCouponGrpDataset()
        SyncPickDataset(dgCouponGrp, dsDataPromoCouponGrp, "CouponGroupID")
    End Sub

    ''' <summary>
    ''' Column 0 of the grid must hold the tick and column 1 the key. Each shown row is matched to
    ''' the first table row with the same key by a linear scan. Table rows whose key is not on
    ''' screen keep their Selected value, and a grid row with no table row changes nothing.
    ''' </summary>
    Private Sub SyncPickDataset(ByVal po_dg As DataGridView, ByVal po_ds As DataSet, ByVal pi_strKey As String)
        Try
            For i As Integer = 0 To po_dg.RowCount - 1
                For Each r As DataRow In po_ds.Tables(0).Rows
                    ' The grid key is trimmed before the compare, so the table keys have to be
                    ' stored trimmed to match.
                    If r.Item(pi_strKey) = Trim(po_dg.Item(1, i).Value) Then
                        ' Selected is stored as 1 or 0, the values SaveData tests for.
                        r.Item("Selected") = IIf(po_dg.Item(0, i).Value = True, 1, 0)
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            ' An error stops the sync partway. Rows already copied keep their new value, and the
            ' caller carries on.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the purchase grid (dg9) and the special-price grid (dg10) with the rows given by
    ''' frmMas_PromoDetPurchase, in the layout SetFormPurchase reads.
    ''' </summary>
    Public Function GridPurchase_Add(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        Try
            ' Both grids are cleared first, so each new row's index equals the loop counter and a
            ' second call replaces the rows rather than appending to them.
            dg9.Rows.Clear()
            dg10.Rows.Clear()
            With pi_dsData.Tables(0)
                For i As Integer = 0 To .Rows.Count - 1
                    dg9.Rows.Add()
                    dg9.Item(1, i).Value = Trim(.Rows(i).Item("ItemIDPur"))
                    dg9.Item(2, i).Value = Trim(.Rows(i).Item("ItemNamePur"))
                    dg9.Item(3, i).Value = Trim(.Rows(i).Item("UOMPur"))
                    ' Quantities are shown with group separators and no decimals, so 2500 becomes
                    ' "2,500". SaveData reads this text back with CDbl, which parses it in the
                    ' current culture.
                    dg9.Item(4, i).Value = Format(.Rows(i).Item("QtyPur"), "#,##0")
                Next
            End With
            With pi_dsData2.Tables(0)
                For j As Integer = 0 To .Rows.Count - 1
                    dg10.Rows.Add()
                    dg10.Item(1, j).Value = Trim(.Rows(j).Item("ItemIDSpecPur"))
                    dg10.Item(2, j).Value = Trim(.Rows(j).Item("ItemNameSpecPur"))
                    dg10.Item(3, j).Value = Trim(.Rows(j).Item("UOMSpecPur"))
                    dg10.Item(4, j).Value = Format(.Rows(j).Item("QtySpecPur"), "#,##0")
                    ' The price gets the same format as the quantity, so its decimals are not
                    ' shown.
                    dg10.Item(5, j).Value = Format(.Rows(j).Item("PriceSpecPur"), "#,##0")
                Next
            End With
            Return True
        Catch ex As Exception
            ' If a row fails, the grids keep what was filled so far and the caller gets False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Editing replaces both grids wholesale, just as adding does.
    ''' </summary>
    Public Function GridPurchase_Edit(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        Return GridPurchase_Add(pi_dsData, pi_dsData2)
    End Function

    ''' <summary>
    ''' A table named after a promo table, with PromoNo, DetailNo, the header's effective range and
    ''' the update stamp on every row, plus the given columns.
    ''' </summary>
    Private Function PromoDetailTable(ByVal pi_intFixed As Integer, ByVal pi_strTable As String, ByVal ParamArray pi_strCols() As String) As DataTable
        ' pi_intFixed: 0 = PromoNo only, 1 = PromoNo and the effective range, 2 = PromoNo, DetailNo
        ' and the effective range.
        Dim dt As New DataTable(pi_strTable)
        ' The fixed columns come first, in this order. PromoAddRow fills them by name but writes
        ' the caller's values by position after them.
        dt.Columns.Add("PromoNo", GetType(String))
        If pi_intFixed = 2 Then dt.Columns.Add("DetailNo", GetType(Integer))
        If pi_intFixed >= 1 Then
            dt.Columns.Add("EffectiveDateFrom", GetType(Date))
            dt.Columns.Add("EffectiveDateTo", GetType(Date))
            dt.Columns.Add("EffectiveTimeFrom", GetType(Date))
            dt.Columns.Add("EffectiveTimeTo", GetType(Date))
        End If
        ' Stores the count of fixed columns, which is 1, 5 or 6, so PromoAddRow knows where its
        ' positional writes start.
        dt.ExtendedProperties("Fixed") = dt.Columns.Count
        For Each c As String In pi_strCols
            Select Case c
                Case "DetailNo"
                    dt.Columns.Add(c, GetType(Integer))
                ' Only these names become Double. Any other name, such as PromoCount, is created
                ' as String, and the caller then changes its DataType while the table is still
                ' empty.
                Case "Qty", "DiscountRate", "DiscountAmount", "Price", "Amount", "PromoLimit", "PromoGroupMemberLimit"
                    dt.Columns.Add(c, GetType(Double))
                Case Else
                    dt.Columns.Add(c, GetType(String))
            End Select
        Next
        ' The stamp columns always go last, after every value column.
        dt.Columns.Add("UpdateUser", GetType(String))
        dt.Columns.Add("UpdateDate", GetType(Date))
        Return dt
    End Function

    Private Function PromoAddRow(ByVal po_dt As DataTable, ByVal po_hdr As DataRow, ByVal ParamArray pi_objVals() As Object) As DataRow
        Dim r As DataRow = po_dt.NewRow()
        ' k is 1, 5 or 6 as set by PromoDetailTable. It serves both as the mode switch and as the
        ' index of the first value column.
        Dim k As Integer = po_dt.ExtendedProperties("Fixed")
        r("PromoNo") = po_hdr("PromoNo")
        ' DetailNo numbers the rows 1, 2, 3 in the order they are added. This holds only while
        ' every row is added through this method.
        If k = 6 Then r("DetailNo") = po_dt.Rows.Count + 1
        If k >= 5 Then
            ' An unchecked date picker leaves the header value DBNull, and that DBNull is copied
            ' here.
            r("EffectiveDateFrom") = po_hdr("EffectiveDateFrom")
            r("EffectiveDateTo") = po_hdr("EffectiveDateTo")
            r("EffectiveTimeFrom") = po_hdr("EffectiveTimeFrom")
            r("EffectiveTimeTo") = po_hdr("EffectiveTimeTo")
        End If
        ' Values fill the columns after the fixed ones in order; for T_PromoDiscount (k = 6),
        ' ItemID goes to column 6 and DiscountRate to column 10. Fewer values leave the trailing
        ' columns DBNull. More values than value columns spill into the stamp columns or past the
        ' end of the row.
        For Each v As Object In pi_objVals
            r(k) = v
            k += 1
        Next
        r("UpdateUser") = po_hdr("UpdateUser")
        r("UpdateDate") = po_hdr("UpdateDate")
        po_dt.Rows.Add(r)
        Return r
    End Function

    ''' <summary>
    ''' Item rows of a detail grid: column 1 ID, 2 name, 3 UOM, 4 quantity and, when pi_intLast
    ''' is 5, one more numeric column.
    ''' </summary>
    Private Sub PromoGridRows(ByVal po_dg As DataGridView, ByVal po_dt As DataTable, ByVal po_hdr As DataRow, ByVal pi_intLast As Integer)
        ' Each grid row becomes one detail row. Column 4, and column 5 when used, go through CDbl,
        ' so a blank or non-numeric cell throws and SaveData's catch returns False.
        For i As Integer = 0 To po_dg.RowCount - 1
            If pi_intLast = 5 Then
                PromoAddRow(po_dt, po_hdr, Trim(po_dg.Item(1, i).Value), Trim(po_dg.Item(2, i).Value), Trim(po_dg.Item(3, i).Value),
                            CDbl(po_dg.Item(4, i).Value), CDbl(po_dg.Item(5, i).Value))
            Else
                PromoAddRow(po_dt, po_hdr, Trim(po_dg.Item(1, i).Value), Trim(po_dg.Item(2, i).Value), Trim(po_dg.Item(3, i).Value),
                            CDbl(po_dg.Item(4, i).Value))
            End If
        Next
    End Sub

    Private Function SaveData() As Boolean
        Dim objTrans As New clsTransaction
        Dim ds As New DataSet
        Dim dtHdr As DataTable
        Dim hdr As DataRow
        Dim dtNow As Date
        Dim strPrefix As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ' One server time stamps the header and, through PromoAddRow, every detail row. It
            ' also supplies the month in a new PromoNo.
            dtNow = pc_GetServerDateTime()

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' yyMM makes the prefix PRM followed by the two-digit year and month.
                ' pc_GetTableAutoNo is given that prefix and 4 to build the rest of the number.
                strPrefix = "PRM" & Format(dtNow, "yyMM")
                ' The number is written to txtID before the header is built, so hdr and every
                ' detail row take it. It stays in txtID even if the save then fails.
                txtID.Text = strPrefix & pc_GetTableAutoNo("T_Promo", "PromoNo", 4, strPrefix)
            End If

            ' Header
            dtHdr = New DataTable("T_Promo")
            For Each c As String In New String() {"PromoNo", "PromoName", "PromoStructName", "Remark", "ZoneID", "GroupMemberID", "EntryUser", "UpdateUser"}
                dtHdr.Columns.Add(c, GetType(String))
            Next
            For Each c As String In New String() {"EffectiveDateFrom", "EffectiveDateTo", "EffectiveTimeFrom", "EffectiveTimeTo", "EntryDate", "UpdateDate"}
                dtHdr.Columns.Add(c, GetType(Date))
            Next
            For Each c As String In New String() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
                dtHdr.Columns.Add(c, GetType(Integer))
            Next
            dtHdr.Columns.Add("MaksimalKelipatan", GetType(Double))
            hdr = dtHdr.NewRow()
            hdr("PromoNo") = Trim(txtID.Text)
            hdr("PromoName") = Trim(txtName.Text)
            hdr("PromoStructName") = Trim(txtStructName.Text)
            hdr("Remark") = Trim(txtRemark.Text)
            ' Appending "" turns a Nothing SelectedValue into an empty string.
            hdr("ZoneID") = Trim(cboZone.SelectedValue & "")
            ' This starts empty and is set below to the first ticked member group, if there is
            ' one.
            hdr("GroupMemberID") = ""
            If dtpEffectDate1.Checked Then hdr("EffectiveDateFrom") = dtpEffectDate1.Value.Date
            If dtpEffectDate2.Checked Then hdr("EffectiveDateTo") = dtpEffectDate2.Value.Date
            hdr("EffectiveTimeFrom") = dtpEffectTime1.Value
            hdr("EffectiveTimeTo") = dtpEffectTime2.Value
            hdr("Sunday") = IIf(chkMinggu.Checked, 1, 0)
            hdr("Monday") = IIf(chkSenin.Checked, 1, 0)
            hdr("Tuesday") = IIf(chkSelasa.Checked, 1, 0)
            hdr("Wednesday") = IIf(chkRabu.Checked, 1, 0)
            hdr("Thursday") = IIf(chkKamis.Checked, 1, 0)
            hdr("Friday") = IIf(chkJumat.Checked, 1, 0)
            hdr("Saturday") = IIf(chkSabtu.Checked, 1, 0)
            ' CDbl throws on empty or non-numeric text. The catch then returns False before
            ' SAVE_PROMO is reached.
            hdr("MaksimalKelipatan") = CDbl(txtMaxMultiplier.Text)
            hdr("EntryUser") = G_strUserID
            hdr("EntryDate") = dtNow
            hdr("UpdateUser") = G_strUserID
            hdr("UpdateDate") = dtNow
            dtHdr.Rows.Add(hdr)
            ds.Tables.Add(dtHdr)

            ' Branch, member group and coupon group picks (the grids may show only a filtered part)
            syncPromoBranchDataset()
            ' Together with the branch sync above, these copy the on-screen ticks into the
            ' datasets read below. Rows hidden by a filter or zone keep the pick recorded when
            ' they were last shown.
            syncPromoGroupMDataset()
            syncPromoCouponGrpDataset()
            Dim dt As DataTable

            dt = PromoDetailTable(1, "T_PromoBranch", "BranchID")
            For Each r As DataRow In dsDataPromoBranch.Tables(0).Rows
                ' Only rows with Selected = 1 are saved. Each of these rows carries the header's
                ' effective range because the table uses fixed level 1.
                If r("Selected") = 1 Then PromoAddRow(dt, hdr, r("BranchID"))
            Next
            ds.Tables.Add(dt)

            dt = PromoDetailTable(0, "T_PromoGroupMemberLimit", "GroupMemberID", "PromoGroupMemberLimit", "PromoGroupMemberCount")
            ' Changing DataType is allowed here only because the table has no rows yet.
            dt.Columns("PromoGroupMemberCount").DataType = GetType(Double)
            For Each r As DataRow In dsDataPromoGroupM.Tables(0).Rows
                If r("Selected") = 1 Then
                    ' Every ticked group gets the same limit from txtPromoMemberLimit and a count
                    ' of 0.
                    PromoAddRow(dt, hdr, r("GroupMemberID"), CDbl(txtPromoMemberLimit.Text), 0)
                    ' hdr is already in dtHdr, so this change reaches the saved header. It keeps
                    ' the first ticked group in dataset order.
                    If hdr("GroupMemberID") = "" Then hdr("GroupMemberID") = r("GroupMemberID")
                End If
            Next
            ds.Tables.Add(dt)

            dt = PromoDetailTable(0, "T_PromoCouponGroup", "CouponGroupID")
            For Each r As DataRow In dsDataPromoCouponGrp.Tables(0).Rows
                If r("Selected") = 1 Then PromoAddRow(dt, hdr, r("CouponGroupID"))
            Next
            ds.Tables.Add(dt)

            ' The used count of an edited promo is carried over; a new promo starts at 0.
            Dim dblPromoCount As Double = 0
            ' pc_FixNull gives 0 for a null PromoCount. An edited promo with no stored limit row
            ' also keeps 0.
            If m_FormMode = FormModeEnum.Enum_Edit Then
                Dim dsLimit As DataSet = objTrans.GET_PROMOLIMIT(Trim(txtID.Text))
                If dsLimit.Tables(0).Rows.Count > 0 Then dblPromoCount = pc_FixNull(dsLimit.Tables(0).Rows(0)("PromoCount"), 0)
            End If
            dt = PromoDetailTable(0, "T_PromoLimit", "PromoLimit", "PromoCount")
            dt.Columns("PromoCount").DataType = GetType(Double)
            ' T_PromoLimit always gets exactly one row.
            PromoAddRow(dt, hdr, CDbl(txtPromoLimit.Text), dblPromoCount)
            ds.Tables.Add(dt)

            ' Item tabs
            dt = PromoDetailTable(2, "T_PromoDiscount", "ItemID", "ItemName", "UOM", "Qty", "DiscountRate")
            ' Fixed level 2 adds DetailNo, so the grid rows are numbered 1 to n in grid order.
            PromoGridRows(dg3, dt, hdr, 5) : ds.Tables.Add(dt)
            dt = PromoDetailTable(2, "T_PromoDiscountAmount", "ItemID", "ItemName", "UOM", "Qty", "DiscountAmount")
            PromoGridRows(dgDA, dt, hdr, 5) : ds.Tables.Add(dt)

            ' Multi-level price is split into two tables: one row per item from dg4 here, and the
            ' item's price steps from dsDataMultiLevelPrice below.
            dt = PromoDetailTable(2, "T_PromoMultiLevelPrice", "ItemID", "ItemName", "UOM")
            For i As Integer = 0 To dg4.RowCount - 1
                PromoAddRow(dt, hdr, Trim(dg4.Item(1, i).Value), Trim(dg4.Item(2, i).Value), Trim(dg4.Item(3, i).Value))
            Next
            ds.Tables.Add(dt)
            ' This table uses fixed level 0, so DetailNo is an ordinary value column and is filled
            ' by hand from the row count.
            dt = PromoDetailTable(0, "T_PromoMultiLevelPriceDet", "DetailNo", "ItemID", "Qty", "Price")
            ' The empty filter selects every row, sorted by ItemID and then Qty, and DetailNo
            ' follows that order. For example, rows (B,10), (A,5), (A,1) get 1 = (A,1), 2 = (A,5),
            ' 3 = (B,10).
            For Each r As DataRow In dsDataMultiLevelPrice.Tables(0).Select("", "ItemID, Qty")
                PromoAddRow(dt, hdr, dt.Rows.Count + 1, r("ItemID"), r("Qty"), r("Price"))
            Next
            ds.Tables.Add(dt)

            dt = PromoDetailTable(2, "T_PromoItemBuy", "ItemID", "ItemName", "UOM", "Qty")
            PromoGridRows(dg6, dt, hdr, 4) : ds.Tables.Add(dt)
            dt = PromoDetailTable(2, "T_PromoItemGet", "ItemID", "ItemName", "UOM", "Qty")
            PromoGridRows(dg7, dt, hdr, 4) : ds.Tables.Add(dt)
            ' The item-group tabs use the same four-value layout, with group columns in place of
            ' item ones.
            dt = PromoDetailTable(2, "T_PromoItemGroupBuy", "ItemGroupID", "ItemGroupName", "UOM", "Qty")
            PromoGridRows(dgBGB, dt, hdr, 4) : ds.Tables.Add(dt)
            dt = PromoDetailTable(2, "T_PromoItemGroupGet", "ItemGroupID", "ItemGroupName", "UOM", "Qty")
            PromoGridRows(dgBGG, dt, hdr, 4) : ds.Tables.Add(dt)

            dt = PromoDetailTable(2, "T_PromoBundling", "Amount")
            ' The single bundling price row is written only when the bundle has items. The table
            ' is still added when it is empty.
            If dg8.RowCount > 0 Then PromoAddRow(dt, hdr, CDbl(txt4_BundlingPrice.Text))
            ds.Tables.Add(dt)
            dt = PromoDetailTable(2, "T_PromoBundlingDetail", "ItemID", "ItemName", "UOM", "Qty")
            PromoGridRows(dg8, dt, hdr, 4) : ds.Tables.Add(dt)

            dt = PromoDetailTable(2, "T_PromoPurchase", "ItemID", "ItemName", "UOM", "Qty")
            ' dg9 and dg10 hold the text that GridPurchase_Add formatted, read back here through
            ' CDbl.
            PromoGridRows(dg9, dt, hdr, 4) : ds.Tables.Add(dt)
            dt = PromoDetailTable(2, "T_PromoPurchaseSpecPrice", "ItemID", "ItemName", "UOM", "Qty", "Price")
            PromoGridRows(dg10, dt, hdr, 5) : ds.Tables.Add(dt)

            ' All seventeen tables are added on every save, whether or not they have rows. The
            ' first argument is True only in add mode, and SAVE_PROMO's result becomes the return
            ' value.
            SaveData = objTrans.SAVE_PROMO(m_FormMode = FormModeEnum.Enum_Add, ds)

            objTrans = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            objTrans = Nothing
            ds = Nothing
            ' The cursor is restored on both the success and error paths, and any error returns
            ' False.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class
