' Builds a return for the sale selected in the today's-sales grid. It reads the original record
' and writes a new record whose amounts and quantities are negated copies, saved under a newly
' numbered document. With the sales option checked, the header, detail lines, bill-of-materials
' components, promo lines and payment rows are assembled into template datasets. These go through
' ProcessPosted together with two more templates and are saved in one INSERT_POS call. With the
' BPP option checked, header, detail and payment rows are copied from the BPP datasets and saved
' through INSERT_BPP1. The number, POS date and shift are obtained once up front and stamped on
' the rows, and the number is shown in txtID only after the insert reports success.
Imports System.Management
Imports Microsoft.Office.Interop

Partial Public Class frmTrn_POSTodaySales
    Inherits System.Windows.Forms.Form

#Region "Return ke ketika tr sales"
    'Start---- Proccess Void Box atau Return Terhadap Polis
    Public Function returnSales() As Boolean
        ' clsT fetches the source transactions and performs the final insert, while clsM supplies
        ' the item master and bill-of-materials lookups used while expanding detail lines.
        Dim clsT As New clsTransaction
        Dim clsM As New clsMaster
        Dim ds, dsPost, dsData As DataSet
        Dim ldcDataID As Object
        Dim ldt, ldt1 As Date
        Dim lb_mail, lbl_res, lbl_res1 As Boolean
        Dim strVoucher, strPayDate, strEntryDate As String
        Dim lstrNewSires, lstrNewPackage, lstrNewItem As String
        Dim lint, lint1, lint_item As Integer
        Dim dsPOS, dsPOSDet, dsPOSPay, dsPOSPromo, dsPOSPromoDet, dsPOSBOM, dsMemberLedger As DataSet
        Dim dsBPP, dsBPPDet, dsBPPPay As DataSet
        Dim dsPOS1, dsItem, dsBOM As DataSet
        Dim dsRT, dsRS As DataSet
        Dim lstrPOSNo, lstrNewBoxNo As String
        ldcDataID = dg1.Item(10, dg1.CurrentRow.Index).Value
        ldt1 = Today
        ldt = dg1.Item(18, dg1.CurrentRow.Index).Value
        ' Any exception inside is caught below, shown in a critical message box and turned into a
        ' False result. This includes a source dataset with no row 0 or a value that cannot be
        ' converted.
        Try
            ' The prefix joins the branch, the literal -PS- and the server date formatted as yyMM
            ' (two-digit year then two-digit month), so each month has its own prefix. The BPP
            ' branch reuses this same number for its BPPNo.
            lstrNewBoxNo = G_strBranchID & "-PS-" & Format(pc_GetServerDateTime(), "yyMM")

            ' pc_GetTableAutoNo is given the S_POS table, its POSNo column, the value 5 and the
            ' prefix. Its result is appended to the prefix to form the full return number.
            lstrPOSNo = lstrNewBoxNo & pc_GetTableAutoNo("S_POS", "POSNo", 5, lstrNewBoxNo)
            ' This runs before any row is built because every header, detail, BOM, promo and
            ' payment row below takes its date and shift from m_dtPOSDate and m_strShiftID rather
            ' than from the source sale. That dates the return to the current POS day.
            Call pc_GetPOSDateShift(m_dtPOSDate, m_strShiftID)

            ' At most one branch runs; if neither option is checked, lbl_res keeps its default
            ' False and the function reports failure without saving anything.
            If rboSales.Checked = True Then
                ' The templates are filled in memory only; nothing is written to the database
                ' until the INSERT_POS call at the end of this branch.
                dsPOS = pc_GetDSTemplate("S_POS")
                dsPOSDet = pc_GetDSTemplate("S_POSDetail")
                dsPOSPay = pc_GetDSTemplate("S_POSPaymentMethod")

                dsPOSBOM = pc_GetDSTemplate("S_POSBOM")

                dsMemberLedger = pc_GetDSTemplate("T_MemberLedger")

                dsPOS1 = clsT.GET_POS1(m_dtPOSDate, "", "", G_strBranchID, "", G_strCashierNo, "", "")

                dsPOSPromo = pc_GetDSTemplate("S_POSPromo")
                dsPOSPromoDet = pc_GetDSTemplate("S_POSPromoDetail")

                ' Column 1 of the selected grid row holds the source transaction number. The
                ' header, its detail lines and its payments are all fetched by that trimmed
                ' number, so all three describe the same sale.
                ds = clsT.GET_POS1_TODAYSALES("", "", Trim(dg1.Item(1, dg1.CurrentRow.Index).Value), G_strBranchID, "", "", "", "")
                dsData = clsT.GET_POS_DETAIL(Trim(dg1.Item(1, dg1.CurrentRow.Index).Value))
                dsPost = clsT.GET_POS_PAYMENT(Trim(dg1.Item(1, dg1.CurrentRow.Index).Value))

                ' The guard checks only the grid. ds is still expected to hold the source header
                ' at row 0; if it does not, the indexer throws and the Catch reports the error.
                If dg1.RowCount > 0 Then
                    With dsPOS.Tables(0)
                        ' The header is the first and only row, so it is addressed as Rows(0).
                        ' Every amount and rate is multiplied by -1, so a source TotalTransaction
                        ' of 150000 becomes -150000 and a PB1Rate of 10 becomes -10. Member fields
                        ' are copied unchanged, so the return stays tied to the same member.
                        .Rows.Add()
                        .Rows(0)("POSNo") = Trim(lstrPOSNo)
                        .Rows(0)("Sts") = "R"
                        .Rows(0)("BranchId") = Trim(G_strBranchID)
                        .Rows(0)("POSDate") = m_dtPOSDate
                        .Rows(0)("POSDateTime") = pc_GetServerDateTime()
                        .Rows(0)("CashierID") = Trim(G_strCashierNo)
                        .Rows(0)("ShiftID") = m_strShiftID
                        .Rows(0)("UserID") = Trim(G_strUserID)
                        .Rows(0)("GroupMemberID") = Trim(ds.Tables(0).Rows(0).Item("GroupMemberID"))
                        .Rows(0)("GroupMemberName") = Trim(ds.Tables(0).Rows(0).Item("GroupMemberName"))
                        .Rows(0)("MemberID") = Trim(ds.Tables(0).Rows(0).Item("MemberID"))
                        .Rows(0)("MemberName") = Trim(ds.Tables(0).Rows(0).Item("MemberName"))
                        ' The remark places the source number after the fixed text, which is what
                        ' links this return header back to the original sale.
                        .Rows(0)("Remark") = Trim("RETURN dari " + dg1.Item(1, dg1.CurrentRow.Index).Value)
                        .Rows(0)("TotalDiscountAmount") = CDbl(ds.Tables(0).Rows(0).Item("TotalDiscountAmount") * -1)
                        .Rows(0)("TotalTaxAmount") = CDbl(ds.Tables(0).Rows(0).Item("TotalTaxAmount") * -1)
                        .Rows(0)("TotalTransaction") = CDbl(ds.Tables(0).Rows(0).Item("TotalTransaction") * -1)
                        .Rows(0)("ServiceChargeRate") = CDbl(ds.Tables(0).Rows(0).Item("ServiceChargeRate") * -1)
                        .Rows(0)("ServiceChargeAmount") = CDbl(ds.Tables(0).Rows(0).Item("ServiceChargeAmount") * -1)
                        .Rows(0)("PB1Rate") = CDbl(ds.Tables(0).Rows(0).Item("PB1Rate") * -1)
                        .Rows(0)("PB1Amount") = CDbl(ds.Tables(0).Rows(0).Item("PB1Amount") * -1)
                        .Rows(0)("TotalStruct") = CDbl(ds.Tables(0).Rows(0).Item("TotalStruct") * -1)
                        .Rows(0)("Payment") = CDbl(ds.Tables(0).Rows(0).Item("Payment") * -1)
                        .Rows(0)("ExtraCharge") = CDbl(ds.Tables(0).Rows(0).Item("ExtraCharge") * -1)
                        .Rows(0)("Change") = CDbl(ds.Tables(0).Rows(0).Item("Change") * -1)
                    End With
                    If dsData.Tables(0).Rows.Count > 0 Then
                        ' Detail rows are written at index lint, the same index as the source row,
                        ' which lines up only while dsPOSDet holds no rows before the loop. Qty,
                        ' COGS, Price, TaxRate, TaxAmount and Subtotal are negated, so a line of 3
                        ' at 20000 with subtotal 60000 becomes -3 at -20000 with subtotal -60000.
                        For lint = 0 To dsData.Tables(0).Rows.Count - 1
                            With dsPOSDet.Tables(0)
                                .Rows.Add()
                                .Rows(lint)("POSNo") = Trim(lstrPOSNo)
                                .Rows(lint)("POSDate") = m_dtPOSDate
                                .Rows(lint)("ItemID") = Trim(dsData.Tables(0).Rows(lint).Item("ItemID"))
                                .Rows(lint)("ItemName") = Trim(dsData.Tables(0).Rows(lint).Item("ItemName"))
                                .Rows(lint)("UOM") = Trim(dsData.Tables(0).Rows(lint).Item("UOM"))
                                .Rows(lint)("Qty") = CDbl(dsData.Tables(0).Rows(lint).Item("Qty") * -1)
                                .Rows(lint)("COGS") = CDbl(dsData.Tables(0).Rows(lint).Item("COGS") * -1)

                                .Rows(lint)("Price") = CDbl(dsData.Tables(0).Rows(lint).Item("Price") * -1)
                                .Rows(lint)("TaxRate") = CDbl(dsData.Tables(0).Rows(lint).Item("TaxRate") * -1)
                                .Rows(lint)("TaxAmount") = CDbl(dsData.Tables(0).Rows(lint).Item("TaxAmount") * -1)
                                .Rows(lint)("Subtotal") = CDbl(dsData.Tables(0).Rows(lint).Item("Subtotal") * -1)
                                .Rows(lint)("TopUpNo") = Trim(dsData.Tables(0).Rows(lint).Item("TopUpNo"))
                            End With

                            ' Each item is looked up by its ID to decide whether its components
                            ' must also be reversed.
                            dsItem = clsM.GET_ITEM(Trim(dsData.Tables(0).Rows(lint).Item("ItemID")), "", "", "", "", "", "", "", "", "", "", "")

                            If dsItem.Tables(0).Rows.Count > 0 Then
                                ' Only items flagged BOM = 1 and with status NON STOCK are
                                ' expanded into component rows. Any other item, or one not found
                                ' in the master, produces no BOM rows.
                                If dsItem.Tables(0).Rows(0).Item("BOM") = 1 And dsItem.Tables(0).Rows(0).Item("StatusItem") = "NON STOCK" Then
                                    '************ 1. Source Output Default Item ID
                                    dsBOM = clsM.GET_BOM(Trim(dsData.Tables(0).Rows(lint).Item("ItemID")), "", "", "")
                                    If dsBOM.Tables(0).Rows.Count > 0 Then

                                        ' One S_POSBOM row is added per component. lint1 is read
                                        ' before Rows.Add, so it is the index of the row just
                                        ' added, and appending stays correct across successive
                                        ' items.
                                        For lint_item = 0 To dsBOM.Tables(0).Rows.Count - 1

                                            With dsPOSBOM.Tables(0)
                                                lint1 = dsPOSBOM.Tables(0).Rows.Count
                                                .Rows.Add()
                                                .Rows(lint1).Item("POSNo") = Trim(lstrPOSNo)
                                                .Rows(lint1).Item("POSDate") = m_dtPOSDate
                                                .Rows(lint1).Item("ItemID") = Trim(m_dsDataOriginal.Tables(0).Rows(lint)("ItemID"))
                                                .Rows(lint1).Item("ItemIDSource") = Trim(dsBOM.Tables(0).Rows(lint_item).Item("ItemIDSrc"))
                                                .Rows(lint1).Item("ItemNameSource") = Trim(dsBOM.Tables(0).Rows(lint_item).Item("ItemName"))
                                                ' BaseQty is the negated per-unit component
                                                ' quantity, while Qty scales it by the line quantity
                                                ' read from m_dsDataOriginal at the same index lint.
                                                ' For example, QtySrc 0.5 with a line Qty of 4 gives
                                                ' BaseQty -0.5 and Qty -2.
                                                .Rows(lint1).Item("BaseQty") = CDbl(dsBOM.Tables(0).Rows(lint_item).Item("QtySrc") * -1)
                                                .Rows(lint1).Item("Qty") = CDbl(dsBOM.Tables(0).Rows(lint_item).Item("QtySrc") * m_dsDataOriginal.Tables(0).Rows(lint)("Qty") * -1)
                                                .Rows(lint1).Item("UOM") = Trim(dsBOM.Tables(0).Rows(lint_item).Item("UOMSrc"))
                                            End With

                                        Next
                                    End If
                                End If
                            End If

                        Next


                    End If

                    ' Each promo row becomes extra detail lines with UOM PROMO, the PromoNo as
                    ' ItemID and zero tax. These are appended after the item lines, using the
                    ' current row count as the new index.
                    If dsPOSPromo.Tables(0).Rows.Count > 0 Then
                        For lint = 0 To dsPOSPromo.Tables(0).Rows.Count - 1
                            With dsPOSDet.Tables(0)
                                ' A Bundling promo yields two lines: one at the negated promo
                                ' Amount and one, marked (-), at the negated TotalNormalPrice.
                                ' With Qty 2, Amount 30000 and TotalNormalPrice 40000, the first
                                ' Subtotal is -2 × -30000 × -1 = -60000 and the second is -2 ×
                                ' -40000 = 80000, so the pair sums to 20000.
                                If dsPOSPromo.Tables(0).Rows(lint)("PromoType") = "Bundling" Then
                                    lint1 = dsPOSDet.Tables(0).Rows.Count
                                    .Rows.Add()
                                    .Rows(lint1)("POSNo") = Trim(lstrPOSNo)
                                    .Rows(lint1)("POSDate") = m_dtPOSDate
                                    .Rows(lint1)("ItemID") = Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoNo"))
                                    .Rows(lint1)("ItemName") = Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoType")) + " " + Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoName"))
                                    .Rows(lint1)("UOM") = "PROMO"
                                    .Rows(lint1)("Qty") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("Qty") * -1)
                                    .Rows(lint1)("COGS") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("Amount") * -1)
                                    .Rows(lint1)("Price") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("Amount") * -1)
                                    .Rows(lint1)("TaxRate") = 0
                                    .Rows(lint1)("TaxAmount") = 0
                                    .Rows(lint1)("Subtotal") = CDbl(.Rows(lint1)("Qty") * .Rows(lint1)("Price") * -1)
                                    .Rows(lint1)("TopUpNo") = ""


                                    lint1 = dsPOSDet.Tables(0).Rows.Count
                                    .Rows.Add()
                                    .Rows(lint1)("POSNo") = Trim(lstrPOSNo)
                                    .Rows(lint1)("POSDate") = m_dtPOSDate
                                    .Rows(lint1)("ItemID") = Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoNo"))
                                    .Rows(lint1)("ItemName") = Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoType")) + " " + Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoName")) + "(-)"

                                    .Rows(lint1)("UOM") = "PROMO"
                                    .Rows(lint1)("Qty") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("Qty") * -1)
                                    .Rows(lint1)("COGS") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("TotalNormalPrice")) * -1
                                    .Rows(lint1)("Price") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("TotalNormalPrice")) * -1
                                    .Rows(lint1)("TaxRate") = 0
                                    .Rows(lint1)("TaxAmount") = 0
                                    .Rows(lint1)("Subtotal") = CDbl(.Rows(lint1)("Qty") * .Rows(lint1)("Price"))
                                    .Rows(lint1)("TopUpNo") = ""
                                Else
                                    lint1 = dsPOSDet.Tables(0).Rows.Count
                                    .Rows.Add()
                                    .Rows(lint1)("POSNo") = Trim(lstrPOSNo)
                                    .Rows(lint1)("POSDate") = m_dtPOSDate
                                    .Rows(lint1)("ItemID") = Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoNo"))
                                    .Rows(lint1)("ItemName") = Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoType")) + " " + Trim(dsPOSPromo.Tables(0).Rows(lint)("PromoName"))
                                    .Rows(lint1)("UOM") = "PROMO"
                                    .Rows(lint1)("Qty") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("Qty2"))
                                    .Rows(lint1)("COGS") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("AmountPromo")) * -1
                                    .Rows(lint1)("Price") = CDbl(dsPOSPromo.Tables(0).Rows(lint)("AmountPromo")) * -1
                                    .Rows(lint1)("TaxRate") = 0
                                    .Rows(lint1)("TaxAmount") = 0
                                    .Rows(lint1)("Subtotal") = CDbl(.Rows(lint1)("Qty") * .Rows(lint1)("Price"))
                                    .Rows(lint1)("TopUpNo") = ""
                                End If

                            End With
                        Next
                    End If

                    ' Whatever promo rows and promo detail rows exist are restamped with the new
                    ' number, and the promo rows also with the POS date, so they are saved under
                    ' the return rather than the source.
                    With dsPOSPromo.Tables(0)
                        For lint = 0 To .Rows.Count - 1
                            .Rows(lint)("POSNo") = Trim(lstrPOSNo)
                            .Rows(lint)("POSDate") = m_dtPOSDate

                        Next
                    End With
                    With dsPOSPromoDet.Tables(0)
                        For lint = 0 To .Rows.Count - 1
                            .Rows(lint)("POSNo") = Trim(lstrPOSNo)
                        Next
                    End With


                    ' Payment rows are built only when the source sale has payments; otherwise no
                    ' payment rows at all, not even the RETURN summary row, are saved.
                    If dsPost.Tables(0).Rows.Count > 0 Then
                        With dsPOSPay.Tables(0)
                            For lint = 0 To .Rows.Count - 1
                                .Rows.Add()
                                .Rows(lint)("POSNo") = Trim(lstrPOSNo)
                                .Rows(lint)("POSDate") = m_dtPOSDate
                                .Rows(lint)("PaymentMethod") = Trim(dsPost.Tables(0).Rows(lint)("PaymentMethod"))
                                .Rows(lint)("RefNo") = Trim(dsPost.Tables(0).Rows(lint)("RefNo"))
                                .Rows(lint)("EDCId") = Trim(dsPost.Tables(0).Rows(lint)("EDCId"))
                                .Rows(lint)("CardNo") = Trim(dsPost.Tables(0).Rows(lint)("CardNo"))
                                .Rows(lint)("CardType") = Trim(dsPost.Tables(0).Rows(lint)("CardType"))
                                .Rows(lint)("VerifyNo") = Trim(dsPost.Tables(0).Rows(lint)("VerifyNo"))
                                .Rows(lint)("Amount") = CDbl(dsPost.Tables(0).Rows(lint)("Amount") * -1)
                                .Rows(lint)("ExtraChargeRate") = CDbl(dsPost.Tables(0).Rows(lint)("ExtraChargeRate") * -1)
                                .Rows(lint)("ExtraChargeAmount") = CDbl(dsPost.Tables(0).Rows(lint)("ExtraChargeAmount") * -1)
                                .Rows(lint)("TotalAmount") = CDbl(dsPost.Tables(0).Rows(lint)("TotalAmount") * -1)

                                If Trim(dg1.Item(1, lint).Value) = "MEMBER" Then

                                    dsMemberLedger.Tables(0).Rows.Add()
                                    dsMemberLedger.Tables(0).Rows(lint)("BranchID") = G_strBranchID
                                    dsMemberLedger.Tables(0).Rows(lint)("MemberID") = Trim(dg1.Item(3, lint).Value)
                                    dsMemberLedger.Tables(0).Rows(lint)("TransactionType") = "POS"
                                    dsMemberLedger.Tables(0).Rows(lint)("TransactionDate") = m_dtPOSDate
                                    dsMemberLedger.Tables(0).Rows(lint)("TransactionDatetime") = pc_GetServerDateTime()
                                    dsMemberLedger.Tables(0).Rows(lint)("Amount") = dg1.Item(9, lint).Value
                                    dsMemberLedger.Tables(0).Rows(lint)("RefNo") = Trim(lstrPOSNo)
                                    dsMemberLedger.Tables(0).Rows(lint)("EntryUser") = G_strUserID
                                    dsMemberLedger.Tables(0).Rows(lint)("EntryDate") = pc_GetServerDateTime()

                                End If

                            Next

                            ' After the per-method rows, one summary row with method RETURN is
                            ' appended at the next free index. Its Amount and TotalAmount are the
                            ' negated sums over every source payment row, so payments of 50000 and
                            ' 25000 give -75000. Card fields are blank and the extra-charge fields
                            ' are zero.
                            lint = .Rows.Count
                            .Rows.Add()
                            .Rows(lint)("POSNo") = Trim(lstrPOSNo)
                            .Rows(lint)("POSDate") = m_dtPOSDate
                            .Rows(lint)("PaymentMethod") = "RETURN"
                            .Rows(lint)("RefNo") = ""
                            .Rows(lint)("EDCId") = ""
                            .Rows(lint)("CardNo") = ""
                            .Rows(lint)("CardType") = ""
                            .Rows(lint)("VerifyNo") = ""
                            .Rows(lint)("Amount") = CDbl(dsPost.Tables(0).Compute("Sum(Amount)", "") * -1)
                            .Rows(lint)("ExtraChargeRate") = 0
                            .Rows(lint)("ExtraChargeAmount") = 0
                            .Rows(lint)("TotalAmount") = CDbl(dsPost.Tables(0).Compute("Sum(TotalAmount)", "") * -1)


                        End With
                    End If

                    ' These two templates go into ProcessPosted and then into the insert, so
                    ' whatever ProcessPosted puts into them is saved in the same call as the
                    ' return.
                    dsRT = pc_GetDSTemplate("R_Transaction")
                    dsRS = pc_GetDSTemplate("R_StockMovement")

                    ' This is called after all header, detail and BOM rows exist, because it is
                    ' handed those finished sets; moving it earlier would give it an incomplete
                    ' return.
                    Call ProcessPosted(dsPOS, dsPOSDet, dsPOSBOM, dsRT, dsRS)

                    ' One call saves the header, details, payments, promos, promo details, BOM
                    ' rows, member ledger and the two derived sets under lstrPOSNo. Its Boolean
                    ' result becomes the function's result.
                    lbl_res = clsT.INSERT_POS(dsPOS, dsPOSDet, dsPOSPay, dsPOSPromo, dsPOSPromoDet, dsPOSBOM, lstrPOSNo, dsMemberLedger, dsRT, dsRS)
                End If

            ElseIf rboBPP.Checked = True Then
                ' For BPP the selected number is passed as read from the grid, without Trim.
                ' GET_BPP1 supplies the header, GET_BPP2 the product lines and GET_BPP_PAYMENT the
                ' payments.
                dsPOS1 = clsT.GET_BPP1(dg1.Item(1, dg1.CurrentRow.Index).Value, "")
                dsPOS = clsT.GET_BPP2(dg1.Item(1, dg1.CurrentRow.Index).Value, "")
                dsPOSPay = clsT.GET_BPP_PAYMENT(dg1.Item(1, dg1.CurrentRow.Index).Value)

                dsBPP = pc_GetDSTemplate("S_BPP")
                dsBPPDet = pc_GetDSTemplate("S_BPPDetail")
                dsBPPPay = pc_GetDSTemplate("S_BPPPaymentMethod")

                If dg1.RowCount > 0 Then

                    ' This follows the same pattern as the sales header but is keyed by BPPNo.
                    ' Amounts are negated, date and shift come from the current POS day, and
                    ' TransactionCount is fixed at 1.
                    With dsBPP.Tables(0)
                        .Rows.Add()
                        .Rows(0)("BPPNo") = Trim(lstrPOSNo)
                        .Rows(0)("Sts") = "R"
                        .Rows(0)("BranchId") = Trim(G_strBranchID)
                        .Rows(0)("BPPDate") = m_dtPOSDate
                        .Rows(0)("BPPDateTime") = pc_GetServerDateTime()
                        .Rows(0)("CashierID") = Trim(G_strCashierNo)
                        .Rows(0)("ShiftID") = m_strShiftID
                        .Rows(0)("UserID") = Trim(G_strUserID)
                        .Rows(0)("Remark") = "RETURN dari " + dg1.Item(1, dg1.CurrentRow.Index).Value
                        .Rows(0)("TotalDiscountAmount") = dsPOS1.Tables(0).Rows(0).Item("TotalDiscountAmount") * -1
                        .Rows(0)("TotalTaxAmount") = dsPOS1.Tables(0).Rows(0).Item("TotalTaxAmount") * -1
                        .Rows(0)("TotalTransaction") = dsPOS1.Tables(0).Rows(0).Item("TotalTransaction") * -1
                        .Rows(0)("TotalStruct") = dsPOS1.Tables(0).Rows(0).Item("TotalStruct") * -1
                        .Rows(0)("Payment") = dsPOS1.Tables(0).Rows(0).Item("Payment") * -1
                        .Rows(0)("Change") = dsPOS1.Tables(0).Rows(0).Item("Change") * -1
                        .Rows(0)("ExtraCharge") = dsPOS1.Tables(0).Rows(0).Item("ExtraCharge") * -1
                        .Rows(0)("TransactionCount") = 1
                    End With

                End If

                ' dg2 only gates whether lines are copied; the rows themselves come from dsPOS,
                ' not from the grid. Qty, Price, TaxRate, TaxAmount, Discount and Subtotal are
                ' negated, while product code and description are copied as they are.
                If dg2.RowCount > 0 Then
                    For lint = 0 To dsPOS.Tables(0).Rows.Count - 1
                        With dsBPPDet.Tables(0)
                            .Rows.Add()
                            .Rows(lint)("BPPNo") = Trim(lstrPOSNo)
                            .Rows(lint)("BPPDate") = m_dtPOSDate
                            .Rows(lint)("BPPProduct") = dsPOS.Tables(0).Rows(lint).Item("BPPProduct")
                            .Rows(lint)("BPPDescription") = dsPOS.Tables(0).Rows(lint).Item("BPPDescription")
                            .Rows(lint)("Qty") = dsPOS.Tables(0).Rows(lint).Item("Qty") * -1
                            .Rows(lint)("Price") = dsPOS.Tables(0).Rows(lint).Item("Price") * -1
                            .Rows(lint)("TaxRate") = dsPOS.Tables(0).Rows(lint).Item("TaxRate") * -1
                            .Rows(lint)("TaxAmount") = dsPOS.Tables(0).Rows(lint).Item("TaxAmount") * -1
                            .Rows(lint)("Discount") = dsPOS.Tables(0).Rows(lint).Item("Discount") * -1
                            .Rows(lint)("Subtotal") = dsPOS.Tables(0).Rows(lint).Item("Subtotal") * -1

                        End With
                    Next

                End If

                ' dg3 gates the payment copy in the same way. Method and card fields are copied
                ' unchanged, and Amount, ExtraChargeRate, ExtraChargeAmount and TotalAmount are
                ' negated. Unlike the sales branch, no RETURN summary row is added here.
                If dg3.RowCount > 0 Then
                    With dsBPPPay.Tables(0)
                        For lint = 0 To dsPOSPay.Tables(0).Rows.Count - 1
                            .Rows.Add()
                            .Rows(lint)("BPPNo") = Trim(lstrPOSNo)
                            .Rows(lint)("BPPDate") = m_dtPOSDate
                            .Rows(lint)("PaymentMethod") = dsPOSPay.Tables(0).Rows(lint)("PaymentMethod")
                            .Rows(lint)("RefNo") = dsPOSPay.Tables(0).Rows(lint)("RefNo")
                            .Rows(lint)("EDCId") = dsPOSPay.Tables(0).Rows(lint)("EDCId")
                            .Rows(lint)("CardNo") = dsPOSPay.Tables(0).Rows(lint)("CardNo")
                            .Rows(lint)("CardType") = dsPOSPay.Tables(0).Rows(lint)("CardType")
                            .Rows(lint)("VerifyNo") = dsPOSPay.Tables(0).Rows(lint)("VerifyNo")
                            .Rows(lint)("Amount") = dsPOSPay.Tables(0).Rows(lint)("Amount") * -1
                            .Rows(lint)("ExtraChargeRate") = dsPOSPay.Tables(0).Rows(lint)("ExtraChargeRate") * -1
                            .Rows(lint)("ExtraChargeAmount") = dsPOSPay.Tables(0).Rows(lint)("ExtraChargeAmount") * -1
                            .Rows(lint)("TotalAmount") = dsPOSPay.Tables(0).Rows(lint)("TotalAmount") * -1

                        Next
                    End With
                End If

                ' INSERT_BPP1 is called whether or not dg1 had rows, and it also receives the
                ' source header dsPOS1 alongside the three filled templates.
                lbl_res = clsT.INSERT_BPP1(dsBPP, dsBPPDet, dsBPPPay, dsPOS1)
            End If
            ' The new return number is shown once the return has been saved.
            If lbl_res Then txtID.Text = lstrPOSNo

            ' The result is True only when the insert of the chosen branch reported success.
            Return lbl_res
        Catch ex As Exception
            ' On any exception the message is shown and False is returned, so the caller sees the
            ' same result as a failed insert.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function
    'End---- Proccess Void Box atau Return Terhadap Polis

#End Region


End Class
