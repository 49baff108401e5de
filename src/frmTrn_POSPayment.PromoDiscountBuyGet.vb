Partial Public Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

#Region " Function "

    ''' <summary>
    ''' Clears the payment, promotion and suggestion grids and the totals before a sale is shown.
    ''' </summary>
    Private Sub InsertBlank()
        ' Runs inside a Try, so a failure partway leaves the grids or labels that were already
        ' cleared as they are and shows the error in a message box.
        Try
            ' dg1 is the payment grid that btnSave_Click counts and scans for CASH rows, so
            ' clearing it also means saving is refused until a payment is added again.
            dg1.Rows.Clear()
            dg2.Rows.Clear()
            dg3.Rows.Clear()

            ' Every amount is written as a whole number with thousand separators, the same "#,##0"
            ' format that txtCashAmt_TextChanged reapplies; later code reads these labels back
            ' with CDbl.
            txtCashAmt.Text = Format(0, "#,##0")
            lblSubTotalAmt.Text = Format(0, "#,##0")
            lblServiceChargeAmt.Text = Format(0, "#,##0")
            lblPB1Amt.Text = Format(0, "#,##0")
            lblExtraChargeAmt.Text = Format(0, "#,##0")
            lblTotalAmt.Text = Format(0, "#,##0")
            lblTotalPaymentAmt.Text = Format(0, "#,##0")
            lblChange.Text = Format(0, "#,##0")
            ' The change caption and amount start hidden for each new sale.
            lblCapChange.Visible = False
            lblChange.Visible = False
            ' The first tab is selected again so the screen opens in the same place for every
            ' sale.
            TabC.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Adds one row to dsDataGrid (pi_blnSuggest False) or dsDataSuggest (True) with the layout
    ''' that SetFormPaymentPOS reads.
    ''' </summary>
    Private Sub AddPromoRow(ByVal pi_blnSuggest As Boolean, ByVal pi_strPromoNo As String, ByVal pi_strPromoName As String, _
                            ByVal pi_strPromoType As String, ByVal pi_drItem As DataRow, ByVal pi_dblQty As Double, _
                            ByVal pi_dblPrice As Double, ByVal pi_dblDisc As Double, ByVal pi_dblQtyPromo As Double, _
                            ByVal pi_dblBundlingPrice As Double, ByVal pi_intSts As Integer, ByVal pi_dblQtyItemPromo As Double)
        Dim dtGrid As DataTable
        Dim intIndex As Integer

        ' Real promotions go to dsDataGrid, which Promo fills. Suggestions go to dsDataSuggest,
        ' which SuggestPromo fills.
        If pi_blnSuggest Then dtGrid = dsDataSuggest.Tables(0) Else dtGrid = dsDataGrid.Tables(0)
        ' The new row's index is the row count before Add.
        intIndex = dtGrid.Rows.Count
        ' Add with no values appends an empty row that the lines below then fill column by column.
        dtGrid.Rows.Add()
        dtGrid.Rows(intIndex).Item("PromoNo") = Trim(pi_strPromoNo)
        dtGrid.Rows(intIndex).Item("PromoName") = Trim(pi_strPromoName)
        dtGrid.Rows(intIndex).Item("PromoType") = Trim(pi_strPromoType)
        ' pi_drItem must offer ItemID, ItemName, UOM and Price columns; SuggestPromo builds a
        ' one-row table with exactly these four for items that are not in the cart.
        dtGrid.Rows(intIndex).Item("ItemID") = Trim(pi_drItem.Item("ItemID"))
        dtGrid.Rows(intIndex).Item("ItemName") = Trim(pi_drItem.Item("ItemName"))
        dtGrid.Rows(intIndex).Item("UOM") = Trim(pi_drItem.Item("UOM"))
        dtGrid.Rows(intIndex).Item("Qty") = pi_dblQty
        dtGrid.Rows(intIndex).Item("Price") = pi_dblPrice
        ' NormalPrice always comes from the item row, not from pi_dblPrice, so a discounted or
        ' free line still keeps the item's own price beside the promotion price.
        dtGrid.Rows(intIndex).Item("NormalPrice") = pi_drItem.Item("Price")
        dtGrid.Rows(intIndex).Item("Disc") = pi_dblDisc
        dtGrid.Rows(intIndex).Item("QtyPromo") = pi_dblQtyPromo
        dtGrid.Rows(intIndex).Item("BundlingPrice") = pi_dblBundlingPrice
        dtGrid.Rows(intIndex).Item("Sts") = pi_intSts
        dtGrid.Rows(intIndex).Item("QtyItemPromo") = pi_dblQtyItemPromo
    End Sub

    ''' <summary>
    ''' Tells whether a promotion row may be used for the current member and coupon group. An
    ''' over-limit row shows its message once per promotion (pi_strLastPromoNo keeps the last one).
    ''' </summary>
    Private Function PromoAllowed(ByVal pi_drPromo As DataRow, ByRef pi_strLastPromoNo As String) As Boolean
        Dim clsTrans As New clsTransaction
        Dim dsCoupon As DataSet

        ' Some promotion queries may not return an OverLimit column; then the limit check is
        ' skipped and only the coupon group decides.
        If pi_drPromo.Table.Columns.Contains("OverLimit") Then
            If pc_FixNull(pi_drPromo.Item("OverLimit"), 0) = 1 Then
                ' pi_strLastPromoNo is ByRef, so the caller's variable remembers the last
                ' over-limit promotion across calls. Consecutive over-limit rows of the same
                ' promotion show one message. If an over-limit row of another promotion comes
                ' between, the message is shown again.
                If pi_strLastPromoNo <> Trim(pi_drPromo.Item("PromoNo")) Then
                    pi_strLastPromoNo = Trim(pi_drPromo.Item("PromoNo"))
                    MsgBox("Maximum promo limit " & Trim(pi_drPromo.Item("PromoName")) & " for " & m_strMemberName & " has been reached!", MsgBoxStyle.Information, "Promo Not Available")
                End If
                Return False
            End If
        End If

        ' A promotion tied to a coupon group applies only when the sale carries that group.
        dsCoupon = clsTrans.GET_PROMOCOUPONGRP(Trim(pi_drPromo.Item("PromoNo")), False, "")
        If Not dsCoupon Is Nothing Then
            If dsCoupon.Tables(0).Rows.Count > 0 Then
                For Each drCoupon As DataRow In dsCoupon.Tables(0).Rows
                    ' Matching any one of the promotion's coupon groups is enough.
                    If Trim(pc_FixNull(drCoupon.Item("CouponGroupID"), "")) = m_strGrpCouponID Then Return True
                Next
                ' The promotion has coupon groups, but none of them is the sale's group, so it is
                ' refused.
                Return False
            End If
        End If
        ' No coupon-group rows, or no DataSet at all, means the promotion is open to every sale.
        Return True
    End Function

    Private Sub PromoDiscount(ByRef pi_dsData As DataSet, ByVal dtDate As Date, ByVal dtTime As Date, ByVal intDay As Integer)
        Dim clsTrans As New clsTransaction
        Dim dsPromo As DataSet
        Dim strLastPromoNo As String = ""
        Dim dblRate As Double

        For Each drItem As DataRow In pi_dsData.Tables(0).Rows
            ' Rows already used up by promotion types that ran earlier are passed over.
            If drItem.Item("Qty") <= 0 Then Continue For
            ' The first argument is blank and the item is given, so the query returns the discount
            ' promotions that apply to this item.
            dsPromo = clsTrans.GET_PROMODISC_POS("", Trim(drItem.Item("ItemID")), G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
            If dsPromo Is Nothing Then Continue For
            For Each drPromo As DataRow In dsPromo.Tables(0).Rows
                ' Over-limit and wrong coupon-group promotions are skipped, and the next row for
                ' the item is tried.
                If Not PromoAllowed(drPromo, strLastPromoNo) Then Continue For
                ' The promotion's Qty is the least quantity bought for the rate to apply.
                If drItem.Item("Qty") < pc_FixNull(drPromo.Item("Qty"), 0) Then Continue For
                dblRate = pc_FixNull(drPromo.Item("DiscountRate"), 0)
                ' The whole quantity becomes one grid line at the reduced unit price, and Disc
                ' keeps the percentage. For example, price 20,000 and rate 15 give 20,000 × 0.85 =
                ' 17,000.
                AddPromoRow(False, drPromo.Item("PromoNo"), drPromo.Item("PromoName"), "Discount", drItem, _
                            drItem.Item("Qty"), drItem.Item("Price") * (1 - dblRate / 100), dblRate, _
                            drItem.Item("Qty"), 0, 0, drItem.Item("Qty"))
                ' Zeroing the cart row keeps later promotion types and the final plain-line
                ' transfer in Promo from using the same units again.
                drItem.Item("Qty") = 0
                ' At most one discount applies per item: the first allowed row whose minimum
                ' quantity is met, in the order the query returns them.
                Exit For
            Next
        Next
    End Sub

    Private Sub PromoDiscountAmount(ByRef pi_dsData As DataSet, ByVal dtDate As Date, ByVal dtTime As Date, ByVal intDay As Integer)
        Dim clsTrans As New clsTransaction
        Dim dsPromo As DataSet
        Dim strLastPromoNo As String = ""
        Dim dblAmount As Double

        For Each drItem As DataRow In pi_dsData.Tables(0).Rows
            ' As in PromoDiscount, only rows with quantity still left are tried.
            If drItem.Item("Qty") <= 0 Then Continue For
            dsPromo = clsTrans.GET_PROMODISCAMOUNT_POS("", Trim(drItem.Item("ItemID")), G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
            If dsPromo Is Nothing Then Continue For
            For Each drPromo As DataRow In dsPromo.Tables(0).Rows
                If Not PromoAllowed(drPromo, strLastPromoNo) Then Continue For
                If drItem.Item("Qty") < pc_FixNull(drPromo.Item("Qty"), 0) Then Continue For
                dblAmount = pc_FixNull(drPromo.Item("DiscountAmount"), 0)
                ' The amount is taken off each unit and never below zero.
                If dblAmount > drItem.Item("Price") Then dblAmount = drItem.Item("Price")
                ' Disc holds the amount taken off each unit, not a percentage. For example, price
                ' 5,000 and amount 7,000 cap the amount at 5,000, so the line price is 0.
                AddPromoRow(False, drPromo.Item("PromoNo"), drPromo.Item("PromoName"), "Discount Amount", drItem, _
                            drItem.Item("Qty"), drItem.Item("Price") - dblAmount, dblAmount, _
                            drItem.Item("Qty"), 0, 0, drItem.Item("Qty"))
                ' The whole cart quantity is consumed, as in PromoDiscount.
                drItem.Item("Qty") = 0
                Exit For
            Next
        Next
    End Sub

    Private Sub PromoMultiLevelPrice(ByRef pi_dsData As DataSet, ByVal dtDate As Date, ByVal dtTime As Date, ByVal intDay As Integer)
        Dim clsTrans As New clsTransaction
        Dim dsPromo As DataSet
        Dim strLastPromoNo As String = ""
        Dim drLevel As DataRow

        For Each drItem As DataRow In pi_dsData.Tables(0).Rows
            If drItem.Item("Qty") <= 0 Then Continue For
            dsPromo = clsTrans.GET_PROMOMLP_POS("", Trim(drItem.Item("ItemID")), G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
            If dsPromo Is Nothing Then Continue For
            ' The level with the highest quantity that the purchase reaches gives the price.
            drLevel = Nothing
            For Each drPromo As DataRow In dsPromo.Tables(0).Rows
                If Not PromoAllowed(drPromo, strLastPromoNo) Then Continue For
                ' Only levels the bought quantity reaches are candidates.
                If drItem.Item("Qty") >= drPromo.Item("Qty") Then
                    ' Keeps the reached level with the largest quantity. For example, with levels
                    ' 3 at 9,000, 6 at 8,000 and 12 at 7,000, buying 8 picks the level for 6, so
                    ' all 8 units cost 8,000.
                    If drLevel Is Nothing OrElse drPromo.Item("Qty") > drLevel.Item("Qty") Then drLevel = drPromo
                End If
            Next
            If Not drLevel Is Nothing Then
                ' The level price is written to both Price and BundlingPrice, and Disc stays 0
                ' because the saving is in the price itself.
                AddPromoRow(False, drLevel.Item("PromoNo"), drLevel.Item("PromoName"), "Multi Level Price", drItem, _
                            drItem.Item("Qty"), drLevel.Item("Price"), 0, _
                            drItem.Item("Qty"), drLevel.Item("Price"), 0, drItem.Item("Qty"))
                ' Only an item that reached a level is consumed; otherwise its quantity stays for
                ' later promotion types.
                drItem.Item("Qty") = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies buy-and-get promotions. pi_dsBuy and pi_dsGet list, for one promotion, the cart
    ''' rows that count and the quantity per set (one row per requirement, with the cart rows in
    ''' pi_arrBuyRows/pi_arrGetRows). Returns the number of sets applied.
    ''' </summary>
    Private Function ApplyBuyGet(ByVal pi_drPromo As DataRow, ByVal pi_lstBuy As List(Of KeyValuePair(Of DataRow, Double)), _
                                 ByVal pi_lstGet As List(Of KeyValuePair(Of DataRow, Double))) As Integer
        ' MaksimalKelipatan caps how many sets can be applied in one go.
        Dim intSets As Integer = pc_FixNull(pi_drPromo.Item("MaksimalKelipatan"), 1)
        ' A cap of zero or less is treated as one set.
        If intSets < 1 Then intSets = 1
        ' A promotion needs at least one bought and one given requirement to produce anything.
        If pi_lstBuy.Count = 0 Or pi_lstGet.Count = 0 Then Return 0

        ' A cart row that is both bought and given must cover both quantities.
        Dim dicNeed As New Dictionary(Of DataRow, Double)
        ' Buy and get requirements are merged per cart row. The dictionary is keyed by the DataRow
        ' object itself, so two requirements met by the same cart row, even two on the buy side,
        ' add up their per-set quantities.
        For Each kv In pi_lstBuy.Concat(pi_lstGet)
            ' A per-set quantity of zero or less cancels the whole promotion, which also keeps the
            ' division below from dividing by zero.
            If kv.Value <= 0 Then Return 0
            If dicNeed.ContainsKey(kv.Key) Then dicNeed(kv.Key) += kv.Value Else dicNeed.Add(kv.Key, kv.Value)
        Next
        For Each kv In dicNeed
            ' Int rounds down, so 7 in the cart with 3 needed per set fits 2 sets.
            Dim intFit As Integer = Int(kv.Key.Item("Qty") / kv.Value)
            ' The set count ends as the smallest fit over all cart rows and the cap. For example,
            ' with a cap of 5 and row A needing 2 to buy plus 1 to get, a quantity of 7 gives 7 /
            ' 3 = 2 sets.
            If intFit < intSets Then intSets = intFit
        Next
        ' If any cart row cannot cover one set, nothing is added and the cart is not changed.
        If intSets <= 0 Then Return 0

        For Each kv In pi_lstBuy
            ' Bought units keep the cart price with Sts 0. QtyPromo holds the set count and
            ' QtyItemPromo the quantity per set.
            AddPromoRow(False, pi_drPromo.Item("PromoNo"), pi_drPromo.Item("PromoName"), "Buy Get", kv.Key, _
                        intSets * kv.Value, kv.Key.Item("Price"), 0, intSets, 0, 0, kv.Value)
        Next
        For Each kv In pi_lstGet
            ' Given units are priced 0 and marked with Sts 1.
            AddPromoRow(False, pi_drPromo.Item("PromoNo"), pi_drPromo.Item("PromoName"), "Buy Get", kv.Key, _
                        intSets * kv.Value, 0, 0, intSets, 0, 1, kv.Value)
        Next
        For Each kv In dicNeed
            ' Deduction happens once per cart row using the combined need. In the example above, 7
            ' − 2 × 3 leaves 1 unit for later promotions.
            kv.Key.Item("Qty") = kv.Key.Item("Qty") - intSets * kv.Value
        Next
        ' Both callers ignore the returned set count.
        Return intSets
    End Function

    Private Sub PromoBuyGet(ByRef pi_dsData As DataSet, ByVal dtDate As Date, ByVal dtTime As Date, ByVal intDay As Integer)
        Dim clsTrans As New clsTransaction
        Dim dsPromo, dsBuy, dsGet As DataSet
        Dim strLastPromoNo As String = ""
        Dim rows() As DataRow

        ' With a blank promotion number and item, the query returns the list of active buy-get
        ' promotions for the branch, time and member.
        dsPromo = clsTrans.GET_PROMOBUY_POS("", "", G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
        If dsPromo Is Nothing Then Exit Sub
        For Each drPromo As DataRow In dsPromo.Tables(0).Rows
            If Not PromoAllowed(drPromo, strLastPromoNo) Then Continue For
            ' The same query called with the promotion number returns that promotion's bought
            ' items and their quantities per set.
            dsBuy = clsTrans.GET_PROMOBUY_POS(Trim(drPromo.Item("PromoNo")), "", G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
            dsGet = clsTrans.GET_PROMOGET_POS(Trim(drPromo.Item("PromoNo")), "", G_strBranchID)
            ' Both lists are required; a missing one skips just this promotion.
            If dsBuy Is Nothing Or dsGet Is Nothing Then Continue For

            Dim lstBuy As New List(Of KeyValuePair(Of DataRow, Double))
            Dim lstGet As New List(Of KeyValuePair(Of DataRow, Double))
            Dim blnMissing As Boolean = False
            For Each drBuy As DataRow In dsBuy.Tables(0).Rows
                ' Only cart rows that still have quantity can meet a requirement, so units taken
                ' by earlier promotions are not counted twice.
                rows = pi_dsData.Tables(0).Select("ItemID=" & pc_StrToSQL(Trim(drBuy.Item("ItemID"))) & " AND Qty > 0")
                ' One missing item is enough to skip the whole promotion.
                If rows.Length = 0 Then blnMissing = True : Exit For
                ' Only the first matching cart row is used, even if the item appears on several
                ' rows.
                lstBuy.Add(New KeyValuePair(Of DataRow, Double)(rows(0), drBuy.Item("Qty")))
            Next
            If blnMissing Then Continue For
            For Each drGet As DataRow In dsGet.Tables(0).Rows
                rows = pi_dsData.Tables(0).Select("ItemID=" & pc_StrToSQL(Trim(drGet.Item("ItemID"))) & " AND Qty > 0")
                If rows.Length = 0 Then blnMissing = True : Exit For
                lstGet.Add(New KeyValuePair(Of DataRow, Double)(rows(0), drGet.Item("Qty")))
            Next
            If blnMissing Then Continue For
            ' Each promotion deducts from the cart before the next one is tried, so promotions
            ' listed earlier by the query take the shared units first.
            ApplyBuyGet(drPromo, lstBuy, lstGet)
        Next
    End Sub

    ''' <summary>
    ''' The group form of Buy Get: each requirement names an item group, and the first cart row
    ''' whose item belongs to that group fills it. The rows are shown as Buy Get.
    ''' </summary>
    Private Sub PromoBuyGetGroup(ByRef pi_dsData As DataSet, ByVal dtDate As Date, ByVal dtTime As Date, ByVal intDay As Integer)
        Dim clsTrans As New clsTransaction
        Dim dsPromo, dsBuy, dsGet As DataSet
        Dim strLastPromoNo As String = ""

        dsPromo = clsTrans.GET_PROMOBUYGRP_POS("", "", G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
        If dsPromo Is Nothing Then Exit Sub
        For Each drPromo As DataRow In dsPromo.Tables(0).Rows
            If Not PromoAllowed(drPromo, strLastPromoNo) Then Continue For
            Dim lstBuy As New List(Of KeyValuePair(Of DataRow, Double))
            Dim lstGet As New List(Of KeyValuePair(Of DataRow, Double))
            ' Each dictionary maps an item group to its quantity per set. An entry is removed when
            ' a cart row claims it, so what is left at the end are unmet groups.
            Dim dicBuyGroup As New Dictionary(Of String, Double)
            Dim dicGetGroup As New Dictionary(Of String, Double)

            dsBuy = clsTrans.GET_PROMOBUYGRP_POS(Trim(drPromo.Item("PromoNo")), "", G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
            dsGet = clsTrans.GET_PROMOGETGRP_POS(Trim(drPromo.Item("PromoNo")), "", G_strBranchID)
            If dsBuy Is Nothing Or dsGet Is Nothing Then Continue For
            For Each dr As DataRow In dsBuy.Tables(0).Rows
                ' If a group is listed twice, only its first quantity is kept.
                If Not dicBuyGroup.ContainsKey(Trim(dr.Item("ItemGroupID"))) Then dicBuyGroup.Add(Trim(dr.Item("ItemGroupID")), dr.Item("Qty"))
            Next
            For Each dr As DataRow In dsGet.Tables(0).Rows
                If Not dicGetGroup.ContainsKey(Trim(dr.Item("ItemGroupID"))) Then dicGetGroup.Add(Trim(dr.Item("ItemGroupID")), dr.Item("Qty"))
            Next

            ' The groups of each cart item are read through the item filter of the same queries.
            For Each drItem As DataRow In pi_dsData.Tables(0).Rows
                ' Rows already consumed cannot fill a group.
                If drItem.Item("Qty") <= 0 Then Continue For
                Dim dsB As DataSet = clsTrans.GET_PROMOBUYGRP_POS(Trim(drPromo.Item("PromoNo")), Trim(drItem.Item("ItemID")), G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
                If Not dsB Is Nothing Then
                    For Each dr As DataRow In dsB.Tables(0).Rows
                        Dim strGrp As String = Trim(dr.Item("ItemGroupID"))
                        ' A group is taken by the first cart row, in cart order, whose item
                        ' belongs to it. One cart row can fill several groups, and ApplyBuyGet
                        ' then adds their needs together.
                        If dicBuyGroup.ContainsKey(strGrp) Then
                            lstBuy.Add(New KeyValuePair(Of DataRow, Double)(drItem, dicBuyGroup(strGrp)))
                            dicBuyGroup.Remove(strGrp)
                        End If
                    Next
                End If
                ' The get groups are checked separately, so the same cart row can fill both a buy
                ' group and a get group.
                Dim dsG As DataSet = clsTrans.GET_PROMOGETGRP_POS(Trim(drPromo.Item("PromoNo")), Trim(drItem.Item("ItemID")), G_strBranchID)
                If Not dsG Is Nothing Then
                    For Each dr As DataRow In dsG.Tables(0).Rows
                        Dim strGrp As String = Trim(dr.Item("ItemGroupID"))
                        If dicGetGroup.ContainsKey(strGrp) Then
                            lstGet.Add(New KeyValuePair(Of DataRow, Double)(drItem, dicGetGroup(strGrp)))
                            dicGetGroup.Remove(strGrp)
                        End If
                    Next
                End If
            Next
            ' Every group must be filled by some cart row.
            If dicBuyGroup.Count > 0 Or dicGetGroup.Count > 0 Then Continue For
            ' Applied per promotion in list order, deducting from the cart before the next
            ' promotion is matched.
            ApplyBuyGet(drPromo, lstBuy, lstGet)
        Next
    End Sub

    ''' <summary>
    ''' Lists in dsDataSuggest the promotions that the items left in the cart nearly reach: a
    ''' discount or price level that needs more of an item bought, or a Buy Get whose bought items
    ''' are in the cart. Nothing is applied here.
    ''' </summary>
    Private Sub SuggestPromo(ByVal pi_dsData As DataSet)
        Dim clsTrans As New clsTransaction
        Dim dsPromo As DataSet
        Dim dtDate As Date, dtTime As Date
        Dim intDay As Integer
        Dim strLast As String = ""

        Try
            ' The date, time and weekday are built the same way as in Promo, so suggestions come
            ' from the same promotion windows that the applying routines use.
            dtDate = Format(pc_GetServerDateTime(), "dd-MMM-yyyy")
            dtTime = G_strTimeZero & " " & Format(pc_GetServerDateTime(), "HH:mm")
            intDay = pc_GetServerDateTime.DayOfWeek
            If intDay = 0 Then intDay = 7

            ' Nothing here changes Qty, so every remaining row is checked against all three
            ' promotion types.
            For Each drItem As DataRow In pi_dsData.Tables(0).Rows
                If drItem.Item("Qty") <= 0 Then Continue For

                dsPromo = clsTrans.GET_PROMODISC_POS("", Trim(drItem.Item("ItemID")), G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
                If Not dsPromo Is Nothing Then
                    For Each drPromo As DataRow In dsPromo.Tables(0).Rows
                        ' Over-limit promotions are left out without a message, because the
                        ' suggestion list only reports and never applies anything.
                        If pc_FixNull(drPromo.Item("OverLimit"), 0) = 1 Then Continue For
                        ' Only a discount whose minimum is not yet reached is suggested, shown at
                        ' the promotion's quantity. For example, buying 2 with a promotion of 3 at
                        ' 10% off suggests 3 units at 90% of the price.
                        If drItem.Item("Qty") < pc_FixNull(drPromo.Item("Qty"), 0) Then
                            AddPromoRow(True, drPromo.Item("PromoNo"), drPromo.Item("PromoName"), "Discount", drItem, _
                                        drPromo.Item("Qty"), drItem.Item("Price") * (1 - pc_FixNull(drPromo.Item("DiscountRate"), 0) / 100), _
                                        pc_FixNull(drPromo.Item("DiscountRate"), 0), drPromo.Item("Qty"), 0, 0, drPromo.Item("Qty"))
                            ' One discount suggestion per item at most.
                            Exit For
                        End If
                    Next
                End If

                dsPromo = clsTrans.GET_PROMOMLP_POS("", Trim(drItem.Item("ItemID")), G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
                If Not dsPromo Is Nothing Then
                    Dim drNext As DataRow = Nothing
                    For Each drPromo As DataRow In dsPromo.Tables(0).Rows
                        If pc_FixNull(drPromo.Item("OverLimit"), 0) = 1 Then Continue For
                        If drItem.Item("Qty") < drPromo.Item("Qty") Then
                            ' Picks the smallest level above the current quantity, which is the
                            ' next step up. For example, levels 3, 6 and 12 with 4 bought suggest
                            ' 6.
                            If drNext Is Nothing OrElse drPromo.Item("Qty") < drNext.Item("Qty") Then drNext = drPromo
                        End If
                    Next
                    If Not drNext Is Nothing Then
                        AddPromoRow(True, drNext.Item("PromoNo"), drNext.Item("PromoName"), "Multi Level Price", drItem, _
                                    drNext.Item("Qty"), drNext.Item("Price"), 0, drNext.Item("Qty"), drNext.Item("Price"), 0, drNext.Item("Qty"))
                    End If
                End If

                dsPromo = clsTrans.GET_PROMOBUY_POS("", Trim(drItem.Item("ItemID")), G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
                If Not dsPromo Is Nothing Then
                    For Each drPromo As DataRow In dsPromo.Tables(0).Rows
                        If pc_FixNull(drPromo.Item("OverLimit"), 0) = 1 Then Continue For
                        Dim dsGet As DataSet = clsTrans.GET_PROMOGET_POS(Trim(drPromo.Item("PromoNo")), "", G_strBranchID)
                        If dsGet Is Nothing Then Continue For
                        ' The bought side is shown as one set at the item's cart price, using the
                        ' quantity from the promotion row.
                        AddPromoRow(True, drPromo.Item("PromoNo"), drPromo.Item("PromoName"), "Buy Get", drItem, _
                                    drPromo.Item("Qty"), drItem.Item("Price"), 0, 1, 0, 0, drPromo.Item("Qty"))
                        For Each drGet As DataRow In dsGet.Tables(0).Rows
                            ' A given item need not be in the cart, so a one-row table is built
                            ' with the columns AddPromoRow reads, and Price 0 makes its
                            ' NormalPrice 0.
                            Dim dtRow As New DataTable
                            dtRow.Columns.Add("ItemID") : dtRow.Columns.Add("ItemName") : dtRow.Columns.Add("UOM") : dtRow.Columns.Add("Price", GetType(Double))
                            dtRow.Rows.Add(drGet.Item("ItemID"), drGet.Item("ItemName"), drGet.Item("UOM"), 0)
                            ' Given items are listed at price 0 with Sts 1, the same markers that
                            ' ApplyBuyGet uses.
                            AddPromoRow(True, drPromo.Item("PromoNo"), drPromo.Item("PromoName"), "Buy Get", dtRow.Rows(0), _
                                        drGet.Item("Qty"), 0, 0, 1, 0, 1, drGet.Item("Qty"))
                        Next
                        ' Only the first buy-get promotion that has a get list is suggested for
                        ' each item.
                        Exit For
                    Next
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region " Event "

    Private Sub frmTrn_POSPayment_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The cash box takes focus each time the form becomes active, for example after a dialog
        ' closes.
        txtCashAmt.Focus()
    End Sub

    ''' <summary>
    ''' The same function keys as the grids and the cash box: F1 save, F2 cash, F3 other
    ''' payment, F4 delete, F5 back to the cash box.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TabC.KeyDown, btnAddCash.KeyDown, btnDelete.KeyDown, btnOtherPayment.KeyDown
        Try
            Select Case e.KeyCode
                ' The handlers are called directly with Nothing as EventArgs; btnSave_Click and
                ' btnOtherPayment_Click do not read it.
                Case Keys.F1 : btnSave_Click(btnSave, Nothing)
                Case Keys.F2 : btnAddCash_Click(btnAddCash, Nothing)
                Case Keys.F3 : btnOtherPayment_Click(btnOtherPayment, Nothing)
                Case Keys.F4 : btnDelete_Click(btnDelete, Nothing)
                Case Keys.F5 : txtCashAmt.Focus()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnOtherPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtherPayment.Click
        Dim dblRest As Double
        Try
            ' The other method is offered for what is still unpaid.
            dblRest = CDbl(lblTotalAmt.Text) - CDbl(lblTotalPaymentAmt.Text)
            ' When nothing is owed, the other-payment dialog is not offered and focus moves to
            ' Save.
            If dblRest <= 0 Then
                MsgBox("Payment is already complete", MsgBoxStyle.Information, "Other Payment")
                btnSave.Focus()
                Exit Sub
            End If
            With frmTrn_POSPaymentOtherMethod
                ' The dialog opens only when SetFormOtherPayment returns True for the remaining
                ' amount and member.
                If .SetFormOtherPayment(dblRest, m_strMemberID) = True Then
                    .ShowDialog()
                End If
            End With
            ' InsertAmount runs whether or not the dialog was shown.
            InsertAmount()
            dg1.ClearSelection()
            txtCashAmt.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strPrinter As String
        Dim blnCash As Boolean = False
        Dim dblChange As Double
        Try
            ' dg1 must hold at least one payment row before anything is saved.
            If dg1.RowCount <= 0 Then
                MsgBox("Payment not found", MsgBoxStyle.Information, "Payment")
                txtCashAmt.Focus()
                Exit Sub
            End If
            ' Partial payment is refused; paying more than the total is allowed and becomes
            ' change.
            If CDbl(lblTotalPaymentAmt.Text) < CDbl(lblTotalAmt.Text) Then
                MsgBox("Total Payment is lower than Total Amount", MsgBoxStyle.Information, "Payment")
                txtCashAmt.Focus()
                Exit Sub
            End If
            For intRow As Integer = 0 To dg1.RowCount - 1
                ' Column 1 holds the payment method. Any CASH row means the cash drawer will be
                ' opened.
                If Trim(dg1.Item(1, intRow).Value) = "CASH" Then blnCash = True
            Next
            ' The change is worked out before saving, from the same two labels checked above.
            dblChange = CDbl(lblTotalPaymentAmt.Text) - CDbl(lblTotalAmt.Text)

            ' If saving fails, the form stays open and nothing is printed, no drawer is opened and
            ' p_blnPaymentDone stays unset.
            If Savedata() = False Then Exit Sub
            p_blnPaymentDone = True

            strPrinter = My.Settings.PrinterCashier
            ' A blank cashier printer setting skips the receipt but still finishes the sale.
            If strPrinter <> "" Then
                pdReceipt.PrinterSettings.PrinterName = strPrinter
                ' Print raises pdReceipt_PrintPage, which draws the receipt for m_strPOSNo.
                pdReceipt.Print()
            End If
            If blnCash Then dr_OpenDrawer(G_DrawerID)

            ' The change dialog appears only when more was paid than the total.
            If dblChange > 0 Then
                With frmTrn_POSPaymentChange
                    If .SetFormPaymentChange(dblChange) = True Then .ShowDialog()
                End With
            End If

            ' The sale is closed, so the register starts a new one.
            If m_strSelectedBPP = "" Then frmTrn_POS.InsertBlank()
            ' The form is closed and then disposed, so this instance is not shown again.
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub pdReceipt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdReceipt.PrintPage
        Try
            ' And evaluates both sides. When a POS number and m_strSelectedBPP are both set, the
            ' BPP receipt is printed; otherwise the plain receipt is printed.
            If Trim(m_strPOSNo) <> "" And m_strSelectedBPP <> "" Then
                PS_PrintReceiptBPP(Trim(m_strPOSNo), False, e, m_strReceiptExtraData)
            ElseIf Trim(m_strPOSNo) <> "" Then
                PS_PrintReceipt(Trim(m_strPOSNo), False, e, m_strReceiptExtraData)
            Else
                MsgBox("Receipt can not be printed" & vbCr & "Transaction Number Not Found", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCashAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCashAmt.TextChanged
        Dim dblTemp As Double
        ' Text that is not a number leaves dblTemp at 0, so the box shows 0.
        If IsNumeric(txtCashAmt.Text) Then dblTemp = CDbl(txtCashAmt.Text)
        ' Writing Text here raises TextChanged again, but the formatted text reads back as the
        ' same number and gives the same text. Decimals are rounded away, so 12.6 shows as 13.
        txtCashAmt.Text = Format((dblTemp), "#,##0")
        ' Replacing the text would move the caret, so it is put back at the end to let typing
        ' continue.
        txtCashAmt.Select(txtCashAmt.Text.Length, 0)
    End Sub

#End Region

End Class
