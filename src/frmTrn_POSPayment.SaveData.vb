Imports QuadeTo.ServiceVMS
Imports QuadeTo.ServiceFFG
Imports System.Math
Partial Public Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

#Region "Save"

    'Save Data Header and Detail
    Function Savedata() As Boolean
        ' Holds the value of INSERT_POS, which becomes the function's result; it is set only on
        ' the full path that reaches the final insert.
        Dim iResult As Boolean
        ' Carries the change due (payment minus total) from the header block down to the CHANGE
        ' payment row, where it is read back with CDbl.
        Dim strReturn As String

        Dim strTmpTrnNo As String
        Dim strTrnNo As String

        Dim tClsTrn As New clsTransaction
        Dim tClsMst As New clsMaster

        Dim ds As New DataSet
        Dim dsData As DataSet
        Dim dsPOS As DataSet
        Dim dsPOSD As DataSet
        Dim dsPM As DataSet
        Dim dsBom As DataSet
        Dim dsMbrLdg As DataSet
        Dim dsItem As DataSet
        Dim dsTrans As DataSet
        Dim dsMovement As DataSet
        Dim intR As Integer
        Dim intD As Integer
        Dim intM As Integer
        Dim intIntX As Integer

        ' Stays empty unless a detail line carries the fixed item ID tested below; a non-empty
        ' value later triggers the separate WATERBOM payment call.
        Dim strItemID As String = ""
        Dim dblItemQty As Double

        Try
            ' A bill from the Payment Point comes with bill lines (S_BPPDetail), not sale lines.
            If m_strSelectedBPP <> "" Then Return Savedata_BPP()
            ' The wait cursor is reset to default before every return below (success, each service
            ' failure, and the outer Catch), so any new early exit must reset it too.
            Me.Cursor = Cursors.WaitCursor

            ' Each template gives an empty table shaped like its target table; rows are added at
            ' index 0 upward, which is why the loops below can address a new row by the loop
            ' counter.
            dsPOS = pc_GetDSTemplate("S_POS")
            dsPOSD = pc_GetDSTemplate("S_POSDetail")
            dsPM = pc_GetDSTemplate("S_POSPaymentMethod")
            dsBom = pc_GetDSTemplate("S_POSBOM")
            dsMbrLdg = pc_GetDSTemplate("T_MemberLedger")
            Dim isCoupon As Boolean

            ' A coupon number makes the coupon record load into ds; that dataset is edited and
            ' written back further down when a group coupon ID or number is set.
            isCoupon = G_CouponNo <> ""
            If isCoupon = True Then
                ds = tClsTrn.GET_COUPONBYNO(G_CouponNo, G_CouponID)
            End If

            ' The prefix is branch ID, "-PS-" and the server date as two-digit year and month, so
            ' numbering restarts per branch and month; the auto number is asked for the next POSNo
            ' under that prefix with width argument 5.
            strTmpTrnNo = G_strBranchID & "-PS" & "-" & Format(pc_GetServerDateTime(), "yyMM")
            strTrnNo = strTmpTrnNo & pc_GetTableAutoNo("S_POS", "POSNo", 5, strTmpTrnNo)
            strReturn = 0
            ' Nothing is built or saved when the payment grid is empty; the Else branch at the end
            ' returns False without touching any table.
            If dg1.RowCount > 0 Then
                With dsPOS.Tables(0)
                    .Rows.Add()
                    .Rows(0).Item("POSNo") = Trim(strTrnNo)
                    .Rows(0).Item("Sts") = "C"
                    .Rows(0).Item("BranchId") = Trim(G_strBranchID)
                    .Rows(0).Item("POSDate") = m_dtPOSDate
                    .Rows(0).Item("POSDateTime") = pc_GetServerDateTime()
                    .Rows(0).Item("CashierID") = Trim(G_strCashierNo)
                    .Rows(0).Item("ShiftID") = m_strShiftID
                    .Rows(0).Item("UserID") = Trim(G_strUserID)
                    .Rows(0).Item("GroupMemberID") = Trim(m_strGrpMemberID)
                    .Rows(0).Item("GroupMemberName") = Trim(m_strGrpMemberName)
                    .Rows(0).Item("MemberID") = Trim(m_strMemberID)
                    .Rows(0).Item("MemberName") = Trim(m_strMemberName)
                    .Rows(0).Item("Remark") = Trim(txtRemark.Text)
                    .Rows(0).Item("TotalDiscountAmount") = m_dblTotDiscAmt
                    .Rows(0).Item("TotalTaxAmount") = m_dblTotTaxAmt
                    ' The subtotal label is taken as after discount, so the discount is added back
                    ' to give the gross value: subtotal 90000 with discount 10000 stores 100000.
                    .Rows(0).Item("TotalTransaction") = CDbl(lblSubTotalAmt.Text) + m_dblTotDiscAmt
                    .Rows(0).Item("ServiceChargeRate") = m_dblServicechargeRate
                    .Rows(0).Item("ServiceChargeAmount") = CDbl(lblServicechargeAmt.Text)
                    .Rows(0).Item("PB1Rate") = m_dblPB1Rate
                    .Rows(0).Item("PB1Amount") = CDbl(lblPB1Amt.Text)
                    ' The receipt total is subtotal plus service charge plus PB1 tax, taken from
                    ' the labels: 100000 + 5000 + 10500 = 115500.
                    .Rows(0).Item("TotalStruct") = CDbl(lblSubTotalAmt.Text) + CDbl(lblServicechargeAmt.Text) + CDbl(lblPB1Amt.Text)
                    .Rows(0).Item("Payment") = CDbl(lblTotalPaymentAmt.Text)
                    .Rows(0).Item("ExtraCharge") = CDbl(lblExtraChargeAmt.Text)
                    ' Change is total paid minus amount due: paying 150000 on 115500 stores 34500,
                    ' and a negative result stores a negative number here.
                    .Rows(0).Item("Change") = CDbl(lblTotalPaymentAmt.Text) - CDbl(lblTotalAmt.Text)
                    strReturn = CDbl(lblTotalPaymentAmt.Text) - CDbl(lblTotalAmt.Text)

                    ' Coupon fields are written only when a coupon number was entered; otherwise
                    ' those header columns keep their template defaults.
                    If Trim(G_CouponNo) <> "" Then
                        .Rows(0).Item("CouponNo") = G_CouponNo
                        .Rows(0).Item("CouponGroupID") = G_CouponID
                    End If
                End With
                ' Copies each original sale line into the detail table one to one, so detail row
                ' intR matches source row intR; promo lines are appended after these.
                If m_dsDataOriginal.Tables(0).Rows.Count > 0 Then
                    For intR = 0 To m_dsDataOriginal.Tables(0).Rows.Count - 1
                        With dsPOSD.Tables(0)
                            .Rows.Add()
                            .Rows(intR).Item("POSNo") = Trim(strTrnNo)
                            .Rows(intR).Item("POSDate") = m_dtPOSDate
                            .Rows(intR).Item("ItemID") = Trim(m_dsDataOriginal.Tables(0).Rows(intR).Item("ItemID"))
                            .Rows(intR).Item("ItemName") = Trim(m_dsDataOriginal.Tables(0).Rows(intR).Item("ItemName"))
                            .Rows(intR).Item("UOM") = Trim(m_dsDataOriginal.Tables(0).Rows(intR).Item("UOM"))
                            .Rows(intR).Item("Qty") = CDbl(m_dsDataOriginal.Tables(0).Rows(intR).Item("Qty"))
                            .Rows(intR).Item("COGS") = CDbl(m_dsDataOriginal.Tables(0).Rows(intR).Item("COGS"))
                            .Rows(intR).Item("Price") = CDbl(m_dsDataOriginal.Tables(0).Rows(intR).Item("Price"))
                            ' A non-zero G_dblFreeTax zeroes tax on every line; otherwise the
                            ' stored tax amount is the per-unit tax times quantity, e.g. 1100 per
                            ' unit for 3 units gives 3300.
                            If G_dblFreeTax = 0 Then
                                .Rows(intR).Item("TaxRate") = CDbl(m_dsDataOriginal.Tables(0).Rows(intR).Item("TaxRate"))
                                .Rows(intR).Item("TaxAmount") = CDbl(m_dsDataOriginal.Tables(0).Rows(intR).Item("TaxAmount") * m_dsDataOriginal.Tables(0).Rows(intR).Item("Qty"))
                            Else
                                .Rows(intR).Item("TaxRate") = 0
                                .Rows(intR).Item("TaxAmount") = 0
                            End If
                            .Rows(intR).Item("Subtotal") = Trim(m_dsDataOriginal.Tables(0).Rows(intR).Item("Subtotal"))
                            .Rows(intR).Item("TopUpNo") = Trim(m_dsDataOriginal.Tables(0).Rows(intR).Item("TopUpNo"))

                            ' Matching this fixed item ID records the item for the later WATERBOM
                            ' payment; if several lines match, the last one is kept.
                            If .Rows(intR).Item("ItemID") = "00003854" Then
                                strItemID = .Rows(intR).Item("ItemID")
                                dblItemQty = .Rows(intR).Item("Qty")
                            End If
                        End With

                        ' Looks up the item master by ID alone (every other filter empty) to
                        ' decide whether the sold item must be broken down into its bill of
                        ' materials.
                        dsItem = tClsMst.GET_ITEM(Trim(m_dsDataOriginal.Tables(0).Rows(intR).Item("ItemID")), "", "", "", "", "", "", "", "", "", "", "")

                        If dsItem.Tables(0).Rows.Count > 0 Then
                            ' Only items flagged BOM = 1 and marked NON STOCK are exploded; stock
                            ' items and items not found in the master add no BOM rows.
                            If dsItem.Tables(0).Rows(0).Item("BOM") = 1 And dsItem.Tables(0).Rows(0).Item("StatusItem") = "NON STOCK" Then
                                dsData = tClsMst.GET_BOM(Trim(m_dsDataOriginal.Tables(0).Rows(intR).Item("ItemID")), "", "", "")
                                If dsData.Tables(0).Rows.Count > 0 Then
                                    For intD = 0 To dsData.Tables(0).Rows.Count - 1
                                        With dsBom.Tables(0)
                                            ' The row count is read before Add, so intM is the
                                            ' index of the row about to be added; BOM rows from
                                            ' every sold item share this one table.
                                            intM = dsBom.Tables(0).Rows.Count
                                            .Rows.Add()
                                            .Rows(intM).Item("POSNo") = Trim(strTrnNo)
                                            .Rows(intM).Item("POSDate") = m_dtPOSDate
                                            .Rows(intM).Item("ItemID") = Trim(m_dsDataOriginal.Tables(0).Rows(intR).Item("ItemID"))
                                            .Rows(intM).Item("ItemIDSource") = Trim(dsData.Tables(0).Rows(intD).Item("ItemIDSrc"))
                                            .Rows(intM).Item("ItemNameSource") = Trim(dsData.Tables(0).Rows(intD).Item("ItemName"))
                                            .Rows(intM).Item("BaseQty") = CDbl(dsData.Tables(0).Rows(intD).Item("QtySrc"))
                                            ' Component quantity is the per-unit source quantity
                                            ' times the quantity sold: 0.25 per unit for 4 units
                                            ' sold gives 1.
                                            .Rows(intM).Item("Qty") = CDbl(dsData.Tables(0).Rows(intD).Item("QtySrc") * m_dsDataOriginal.Tables(0).Rows(intR).Item("Qty"))
                                            .Rows(intM).Item("UOM") = Trim(dsData.Tables(0).Rows(intD).Item("UOMSrc"))
                                        End With
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If

                ' Promotions are written as extra detail lines with UOM "PROMO", the promo number
                ' in ItemID, and zero tax, after all ordinary sale lines.
                If m_dsDataPOSPromo.Tables(0).Rows.Count > 0 Then
                    For intR = 0 To m_dsDataPOSPromo.Tables(0).Rows.Count - 1
                        With dsPOSD.Tables(0)
                            ' A bundling promo gives two lines: a positive line at the bundle
                            ' amount and a negative line at the normal price. For quantity 2,
                            ' amount 50000 and normal price 60000, subtotals are +100000 and
                            ' -120000, a net reduction of 20000.
                            If m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoType") = "Bundling" Then
                                intIntX = dsPOSD.Tables(0).Rows.Count
                                .Rows.Add()
                                .Rows(intIntX).Item("POSNo") = Trim(strTrnNo)
                                .Rows(intIntX).Item("POSDate") = m_dtPOSDate
                                .Rows(intIntX).Item("ItemID") = Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoNo"))
                                .Rows(intIntX).Item("ItemName") = Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoType")) & " " & Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoName"))
                                .Rows(intIntX).Item("UOM") = "PROMO"
                                .Rows(intIntX).Item("Qty") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("Qty"))
                                .Rows(intIntX).Item("COGS") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("Amount"))
                                .Rows(intIntX).Item("Price") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("Amount"))
                                .Rows(intIntX).Item("TaxRate") = 0
                                .Rows(intIntX).Item("TaxAmount") = 0
                                ' Subtotal is recomputed here as quantity times price, unlike sale
                                ' lines, which copy the Subtotal value from the source row.
                                .Rows(intIntX).Item("Subtotal") = CDbl(.Rows(intIntX).Item("Qty") * .Rows(intIntX).Item("Price"))
                                .Rows(intIntX).Item("TopUpNo") = ""

                                ' A fresh index is taken for the second row, since the first Add
                                ' has already grown the table by one.
                                intIntX = dsPOSD.Tables(0).Rows.Count
                                .Rows.Add()
                                .Rows(intIntX).Item("POSNo") = Trim(strTrnNo)
                                .Rows(intIntX).Item("POSDate") = m_dtPOSDate
                                .Rows(intIntX).Item("ItemID") = Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoNo"))
                                ' The "(-)" suffix on the name marks the offsetting line that
                                ' takes the normal price back off.
                                .Rows(intIntX).Item("ItemName") = Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoType")) & " " & Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoName")) & "(-)"
                                .Rows(intIntX).Item("UOM") = "PROMO"
                                .Rows(intIntX).Item("Qty") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("Qty"))
                                .Rows(intIntX).Item("COGS") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("TotalNormalPrice")) * -1
                                .Rows(intIntX).Item("Price") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("TotalNormalPrice")) * -1
                                .Rows(intIntX).Item("TaxRate") = 0
                                .Rows(intIntX).Item("TaxAmount") = 0
                                .Rows(intIntX).Item("Subtotal") = CDbl(.Rows(intIntX).Item("Qty") * .Rows(intIntX).Item("Price"))
                                .Rows(intIntX).Item("TopUpNo") = ""
                            Else
                                ' Any other promo type gives one negative line using Qty2 and
                                ' AmountPromo: quantity 3 at 5000 gives a subtotal of -15000.
                                intIntX = dsPOSD.Tables(0).Rows.Count
                                .Rows.Add()
                                .Rows(intIntX).Item("POSNo") = Trim(strTrnNo)
                                .Rows(intIntX).Item("POSDate") = m_dtPOSDate
                                .Rows(intIntX).Item("ItemID") = Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoNo"))
                                .Rows(intIntX).Item("ItemName") = Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoType")) & " " & Trim(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("PromoName"))
                                .Rows(intIntX).Item("UOM") = "PROMO"
                                .Rows(intIntX).Item("Qty") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("Qty2"))
                                .Rows(intIntX).Item("COGS") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("AmountPromo")) * -1
                                .Rows(intIntX).Item("Price") = CDbl(m_dsDataPOSPromo.Tables(0).Rows(intR).Item("AmountPromo")) * -1
                                .Rows(intIntX).Item("TaxRate") = 0
                                .Rows(intIntX).Item("TaxAmount") = 0
                                .Rows(intIntX).Item("Subtotal") = CDbl(.Rows(intIntX).Item("Qty") * .Rows(intIntX).Item("Price"))
                                .Rows(intIntX).Item("TopUpNo") = ""
                            End If
                        End With
                    Next
                End If
                ' The promo and promo-detail datasets held on the form are stamped with the new
                ' number in place and passed as they are to INSERT_POS.
                With m_dsDataPOSPromo.Tables(0)
                    For intR = 0 To .Rows.Count - 1
                        .Rows(intR).Item("POSNo") = Trim(strTrnNo)
                        .Rows(intR).Item("POSDate") = m_dtPOSDate
                    Next
                End With
                ' Only POSNo is set on promo detail rows; unlike the promo rows above, they get no
                ' POSDate here.
                With m_dsDataPOSPromoDet.Tables(0)
                    For intR = 0 To .Rows.Count - 1
                        .Rows(intR).Item("POSNo") = Trim(strTrnNo)
                    Next
                End With

                If dg1.RowCount > 0 Then
                    With dsPM.Tables(0)
                        ' Grid columns map to payment fields: 1 method, 2 total, 3 reference, 4
                        ' EDC, 6 card number, 7 card type, 8 verify number, 9 amount, 10 and 11
                        ' extra charge rate and amount.
                        For intR = 0 To dg1.RowCount - 1
                            .Rows.Add()
                            .Rows(intR).Item("POSNo") = Trim(strTrnNo)
                            .Rows(intR).Item("POSDate") = m_dtPOSDate
                            .Rows(intR).Item("PaymentMethod") = Trim(dg1.Item(1, intR).Value)
                            .Rows(intR).Item("RefNo") = Trim(dg1.Item(3, intR).Value)
                            .Rows(intR).Item("EDCId") = Trim(dg1.Item(4, intR).Value)
                            .Rows(intR).Item("CardNo") = Trim(dg1.Item(6, intR).Value)
                            .Rows(intR).Item("CardType") = Trim(dg1.Item(7, intR).Value)
                            .Rows(intR).Item("VerifyNo") = Trim(dg1.Item(8, intR).Value)
                            .Rows(intR).Item("Amount") = dg1.Item(9, intR).Value
                            .Rows(intR).Item("ExtraChargeRate") = dg1.Item(10, intR).Value
                            .Rows(intR).Item("ExtraChargeAmount") = dg1.Item(11, intR).Value
                            .Rows(intR).Item("TotalAmount") = dg1.Item(2, intR).Value

                            ' For a MEMBER payment, grid column 3 carries the member ID; one
                            ' ledger row per such payment records the payment amount against that
                            ' member, with the new POSNo as its reference.
                            If Trim(dg1.Item(1, intR).Value) = "MEMBER" Then
                                intM = dsMbrLdg.Tables(0).Rows.Count
                                dsMbrLdg.Tables(0).Rows.Add()
                                dsMbrLdg.Tables(0).Rows(intM).Item("BranchID") = G_strBranchID
                                dsMbrLdg.Tables(0).Rows(intM).Item("MemberID") = Trim(dg1.Item(3, intR).Value)
                                dsMbrLdg.Tables(0).Rows(intM).Item("TransactionType") = "POS"
                                dsMbrLdg.Tables(0).Rows(intM).Item("TransactionDate") = m_dtPOSDate
                                dsMbrLdg.Tables(0).Rows(intM).Item("TransactionDatetime") = pc_GetServerDateTime()
                                dsMbrLdg.Tables(0).Rows(intM).Item("Amount") = dg1.Item(9, intR).Value
                                dsMbrLdg.Tables(0).Rows(intM).Item("RefNo") = Trim(strTrnNo)
                                dsMbrLdg.Tables(0).Rows(intM).Item("EntryUser") = G_strUserID
                                dsMbrLdg.Tables(0).Rows(intM).Item("EntryDate") = pc_GetServerDateTime()
                            End If
                        Next

                        ' Change is recorded as one extra payment line with a negative amount, so
                        ' all payment lines together equal the amount due: paid 150000 on 115500
                        ' adds a CHANGE line of -34500. No line is added when change is zero or
                        ' negative.
                        If CDbl(strReturn) > 0 Then
                            intR = .Rows.Count
                            .Rows.Add()
                            .Rows(intR).Item("POSNo") = Trim(strTrnNo)
                            .Rows(intR).Item("POSDate") = m_dtPOSDate
                            .Rows(intR).Item("PaymentMethod") = "CHANGE"
                            .Rows(intR).Item("RefNo") = ""
                            .Rows(intR).Item("EDCId") = ""
                            .Rows(intR).Item("CardNo") = ""
                            .Rows(intR).Item("CardType") = ""
                            .Rows(intR).Item("VerifyNo") = ""
                            .Rows(intR).Item("Amount") = CDbl(strReturn) * -1
                            .Rows(intR).Item("ExtraChargeRate") = 0
                            .Rows(intR).Item("ExtraChargeAmount") = 0
                            .Rows(intR).Item("TotalAmount") = CDbl(strReturn) * -1
                        End If
                    End With
                End If

                ' Marks the loaded coupon as used by this sale. UPDATE_COUPON is called on its
                ' own, ahead of the voucher and bill-payment calls and the final insert.
                If m_strGrpCouponID <> "" Or m_strGrpCouponNo <> "" Then
                    With ds.Tables(0)
                        If .Rows.Count > 0 Then
                            .Rows(0).Item("CouponNo") = m_strGrpCouponNo
                            .Rows(0).Item("POSDate") = m_dtPOSDate
                            .Rows(0).Item("POSNo") = Trim(strTrnNo)
                            .Rows(0).Item("BranchID") = G_strBranchID
                            .Rows(0).Item("UpdateUser") = G_strUserID
                            .Rows(0).Item("UpdateDate") = pc_GetServerDateTime()
                        End If
                    End With
                    tClsTrn.UPDATE_COUPON(ds)
                End If

                ' The outer Try has an empty Catch, so an error while looping over voucher rows is
                ' ignored and saving goes on; a failed voucher call itself is caught by the inner
                ' Try and ends the save.
                Try
                    If dsPM.Tables(0).Rows.Count > 0 Then
                        Dim sd As New ServiceVMS.ServiceSoapClient
                        With dsPM.Tables(0)
                            For intD = 0 To .Rows.Count - 1
                                ' Each VOUCHER payment line sends its reference number to the
                                ' voucher service with the new POSNo, the date as yyyy-MM-dd, the
                                ' shift as an integer and the fixed "NON FUEL" type.
                                If .Rows(intD).Item("PaymentMethod") = "VOUCHER" Then
                                    Try
                                        ' CInt on m_strShiftID throws if the shift ID is not
                                        ' numeric; the inner Catch handles that like a connection
                                        ' error.
                                        sd.voucherTransaction(vms_Username, vms_Password, .Rows(intD).Item("RefNo"), Trim(strTrnNo), m_dtPOSDate.ToString("yyyy-MM-dd"), CInt(m_strShiftID), Trim(G_strBranchID), "NON FUEL")
                                    Catch ex As Exception
                                        MsgBox("Connection Error!", MsgBoxStyle.Critical, "ERROR")
                                        Me.Cursor = Cursors.Default
                                        Savedata = False
                                        Exit Function
                                    End Try
                                End If
                            Next
                        End With
                    End If
                Catch ex As Exception

                End Try
                ' Top-up lines are handled in two passes: the first only inquires about every
                ' external top-up, so a connection failure stops the save before any payment is
                ' sent; the second pass then pays them.
                With dsPOSD.Tables(0)
                    If .Rows.Count > 0 Then
                        For intD = 0 To .Rows.Count - 1
                            If .Rows(intD).Item("TopUpNo") <> "" Then
                                ' Top-up numbers that start with this branch's ID and "-TP-" are
                                ' skipped by both passes; only other top-up numbers go to the
                                ' bill-payment service.
                                If .Rows(intD).Item("TopUpNo").ToString.StartsWith(G_strBranchID & "-TP-") Then

                                Else
                                    Dim BPP_IN As New ServiceBPP.ServiceBPPSoapClient
                                    Dim rq As New ServiceBPP.TBPPRequest

                                    rq.BranchID = G_strBranchID
                                    rq.UserID = G_strUserID
                                    rq.RefNo = ""

                                    Try '------------------------------------------------ INQUIRY
                                        rq.RefType = ""
                                        rq.ID = .Rows(intD).Item("TopUpNo").ToString

                                        ' The inquiry sends amount 0 and its response is not read;
                                        ' only an exception from the call stops the save.
                                        rq.Amount = 0
                                        BPP_IN.Inquiry(rq)
                                    Catch ex As Exception
                                        MsgBox("Connection Error!", MsgBoxStyle.Critical, "ERROR")
                                        Me.Cursor = Cursors.Default
                                        Savedata = False
                                        Exit Function
                                    End Try

                                End If
                            End If
                        Next
                        ' Cleared before the payment pass so that the receipt text built here
                        ' holds only this sale's top-up receipts.
                        m_strReceiptExtraData = ""
                        For intD = 0 To .Rows.Count - 1
                            If .Rows(intD).Item("TopUpNo") <> "" Then
                                If .Rows(intD).Item("TopUpNo").ToString.StartsWith(G_strBranchID & "-TP-") Then

                                Else
                                    Dim BPP_IN As New ServiceBPP.ServiceBPPSoapClient
                                    Dim rq As New ServiceBPP.TBPPRequest
                                    Dim rs As ServiceBPP.TBPPResponse
                                    rq.BranchID = G_strBranchID
                                    rq.UserID = G_strUserID
                                    rq.RefNo = ""

                                    Try '------------------------------------------------ PAYMENT
                                        rq.RefType = ""
                                        rq.ID = .Rows(intD).Item("TopUpNo").ToString

                                        ' The line price is the amount charged through the service
                                        ' for that top-up.
                                        rq.Amount = .Rows(intD).Item("Price")
                                        rs = BPP_IN.Payment(rq)
                                        ' A Result of 0 is treated as a refusal: the service code
                                        ' and message are shown and the save stops.
                                        If rs.Result = 0 Then
                                            MsgBox("[" & rs.Code & "] " & rs.Message, MsgBoxStyle.Critical, "ERROR")
                                            Me.Cursor = Cursors.Default
                                            Savedata = False
                                            Exit Function
                                        Else
                                            ' Each accepted payment is recorded locally with the
                                            ' service status, the new POSNo and the sale date; no
                                            ' customer ID is passed on this path.
                                            tClsTrn.INSERTUPDATE_BPPPAYMENT(rq.ID, rq.RefType, rq.RefNo, "", rq.Amount, rs.Status, rq.BranchID, rq.UserID, strTrnNo, m_dtPOSDate, "")
                                            ' The service receipt uses "|" as a line separator; it
                                            ' is turned into line breaks and appended, so several
                                            ' top-ups give one combined receipt text.
                                            m_strReceiptExtraData = m_strReceiptExtraData & rs.Receipt.Replace("|", vbCrLf)
                                        End If
                                    Catch ex As Exception
                                        ' A call that throws here is not treated as a failure: the
                                        ' line is marked PENDING TRANSACTION on the receipt and
                                        ' the save goes on.
                                        m_strReceiptExtraData = m_strReceiptExtraData & "PENDING TRANSACTION" & vbCrLf
                                    End Try
                                End If
                            End If
                        Next
                    End If
                End With

                ' A sale of the fixed item sends one WATERBOM payment built from form fields
                ' (request ID, amount, barcode) rather than from the detail line.
                If strItemID <> "" Then
                    Dim BPP_IN As New ServiceBPP.ServiceBPPSoapClient
                    Dim rq As New ServiceBPP.TBPPRequest
                    Dim rs As ServiceBPP.TBPPResponse

                    rq.BranchID = G_strBranchID
                    rq.UserID = G_strUserID
                    rq.RefType = "WATERBOM"
                    rq.ID = m_strReqID
                    rq.Amount = m_dblAmount
                    rq.POSNo = strTrnNo
                    rq.RefNo = m_strBarcode
                    ' Receipt2 carries the top-up receipt text collected above, so that text goes
                    ' to the service before being replaced by the WATERBOM receipt below.
                    rq.Receipt2 = m_strReceiptExtraData
                    rq.CustID2 = G_CustID
                    rq.Receipt = ""
                    rq.CustID = G_CustID

                    Try
                        rs = BPP_IN.Payment(rq)
                        If rs.Result = 0 Then
                            MsgBox("[" & rs.Code & "] " & rs.Message, MsgBoxStyle.Critical, "ERROR")
                            Me.Cursor = Cursors.Default
                            Savedata = False
                            Exit Function
                        Else
                            tClsTrn.INSERTUPDATE_BPPPAYMENT(rq.ID, rq.RefType, rq.RefNo, "", rq.Amount, rs.Status, rq.BranchID, rq.UserID, strTrnNo, m_dtPOSDate, G_CustID)
                            ' This assignment replaces, rather than appends to, the collected
                            ' receipt text, so only the WATERBOM receipt is left for printing.
                            m_strReceiptExtraData = rs.Receipt.Replace("|", vbCrLf)
                        End If
                    Catch ex As Exception
                        MsgBox("Connection Error! " & vbCrLf & "Please Check Your Connection and Try again!", MsgBoxStyle.Critical, "ERROR")
                        Me.Cursor = Cursors.Default
                        Savedata = False
                        Exit Function
                    End Try
                End If

                ' Empty transaction and stock-movement tables are handed to ProcessPosted together
                ' with the header, detail and BOM data, and then saved with everything else.
                dsTrans = pc_GetDSTemplate("R_Transaction")
                dsMovement = pc_GetDSTemplate("R_StockMovement")

                ProcessPosted(dsPOS, dsPOSD, dsBom, dsTrans, dsMovement)

                ' All tables, including the member ledger and the promo datasets stamped above, go
                ' to INSERT_POS in one call; its result is the function's result.
                iResult = tClsTrn.INSERT_POS(dsPOS, dsPOSD, dsPM, m_dsDataPOSPromo, m_dsDataPOSPromoDet, dsBom, m_strPOSNoH, dsMbrLdg, dsTrans, dsMovement)

                ' The number is kept on the form for later use whatever INSERT_POS returned.
                m_strPOSNo = strTrnNo

                Me.Cursor = Cursors.Default

                Savedata = iResult
            Else
                Savedata = False
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            tClsTrn = Nothing
            dsPOS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Savedata = False
        End Try

    End Function

    ''' <summary>
    ''' Records a bill paid from the Payment Point: the S_BPP header, its bill lines as handed in and
    ''' the payments of dg1 (with the change), under a new BPP number that the receipt prints.
    ''' </summary>
    Private Function Savedata_BPP() As Boolean
        ' Unlike Savedata, this path sets no wait cursor and calls no external service; it builds
        ' the header and payment tables and saves them in one call.
        Dim tClsTrn As New clsTransaction
        Dim dsBPP As DataSet = pc_GetDSTemplate("S_BPP")
        Dim dsBPPPay As DataSet = pc_GetDSTemplate("S_BPPPaymentMethod")
        ' Same numbering scheme as sales but with "-BP-", so bill-payment numbers run on their own
        ' sequence per branch and month in S_BPP.
        Dim strPrefix As String = G_strBranchID & "-BP-" & Format(pc_GetServerDateTime(), "yyMM")
        Dim strBPPNo As String = strPrefix & pc_GetTableAutoNo("S_BPP", "BPPNo", 5, strPrefix)
        ' Change is worked out once and used both in the header and for the CHANGE row: paying
        ' 200000 on 185000 gives 15000.
        Dim dblChange As Double = CDbl(lblTotalPaymentAmt.Text) - CDbl(lblTotalAmt.Text)
        Dim dr As DataRow
        Try
            dr = dsBPP.Tables(0).Rows.Add()
            dr("BPPNo") = strBPPNo : dr("Sts") = "C" : dr("BranchId") = Trim(G_strBranchID)
            dr("BPPDate") = m_dtPOSDate : dr("BPPDateTime") = pc_GetServerDateTime()
            dr("CashierID") = Trim(G_strCashierNo) : dr("ShiftID") = m_strShiftID : dr("UserID") = Trim(G_strUserID)
            dr("Remark") = Trim(txtRemark.Text) : dr("TotalDiscountAmount") = m_dblTotDiscAmt : dr("TotalTaxAmount") = m_dblTotTaxAmt
            ' The receipt total here is the grand total minus the extra charge: 105000 with 5000
            ' extra charge stores 100000.
            dr("TotalTransaction") = CDbl(lblSubTotalAmt.Text) + m_dblTotDiscAmt : dr("TotalStruct") = CDbl(lblTotalAmt.Text) - CDbl(lblExtraChargeAmt.Text)
            dr("ExtraCharge") = CDbl(lblExtraChargeAmt.Text) : dr("Payment") = CDbl(lblTotalPaymentAmt.Text) : dr("Change") = dblChange
            dr("TransactionCount") = 1
            ' The bill lines are stamped with the new number in place in m_dsDataOriginal and
            ' passed straight to INSERT_BPP1, with no copy into a template.
            For Each drLine As DataRow In m_dsDataOriginal.Tables(0).Rows
                drLine("BPPNo") = strBPPNo : drLine("BPPDate") = m_dtPOSDate
            Next
            ' Payment rows use the same grid column mapping as the sale path but add no member
            ' ledger rows.
            For intR As Integer = 0 To dg1.RowCount - 1
                dr = dsBPPPay.Tables(0).Rows.Add()
                dr("BPPNo") = strBPPNo : dr("BPPDate") = m_dtPOSDate : dr("PaymentMethod") = Trim(dg1.Item(1, intR).Value)
                dr("RefNo") = Trim(dg1.Item(3, intR).Value) : dr("EDCId") = Trim(dg1.Item(4, intR).Value)
                dr("CardNo") = Trim(dg1.Item(6, intR).Value) : dr("CardType") = Trim(dg1.Item(7, intR).Value) : dr("VerifyNo") = Trim(dg1.Item(8, intR).Value)
                dr("Amount") = dg1.Item(9, intR).Value : dr("ExtraChargeRate") = dg1.Item(10, intR).Value
                dr("ExtraChargeAmount") = dg1.Item(11, intR).Value : dr("TotalAmount") = dg1.Item(2, intR).Value
            Next
            ' As in the sale path, positive change becomes a negative CHANGE payment line, so
            ' payments minus change equal the amount due.
            If dblChange > 0 Then
                dr = dsBPPPay.Tables(0).Rows.Add()
                dr("BPPNo") = strBPPNo : dr("BPPDate") = m_dtPOSDate : dr("PaymentMethod") = "CHANGE"
                dr("RefNo") = "" : dr("EDCId") = "" : dr("CardNo") = "" : dr("CardType") = "" : dr("VerifyNo") = ""
                dr("Amount") = dblChange * -1 : dr("ExtraChargeRate") = 0 : dr("ExtraChargeAmount") = 0 : dr("TotalAmount") = dblChange * -1
            End If
            ' A False result from the insert returns False without a message, and m_strPOSNo is
            ' then left unchanged.
            If tClsTrn.INSERT_BPP1(dsBPP, m_dsDataOriginal, dsBPPPay, Nothing) = False Then Return False
            ' The BPP number goes into m_strPOSNo, the same field the sale path fills, only once
            ' the insert has succeeded.
            m_strPOSNo = strBPPNo
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

End Class
