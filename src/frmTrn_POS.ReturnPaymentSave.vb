' Saves two kinds of POS documents from this form: a sales return built from the item grid, and a
' member payment built from a member ID and an amount. Both fill template datasets for header,
' lines, payments, promotions, BOM, member ledger and posting. Both number the document with the
' same branch-and-month prefix and hand everything to clsTransaction.INSERT_POS in a single call.
' The return path first passes its header, line and BOM datasets through ProcessPosted, which
' reads the last stock movement per item and writes the transaction header and the stock movement
' rows with running quantity and average cost. Both methods read shared form and global state such
' as m_dtPOSDate, m_strShiftID, the member fields, G_strBranchID and G_strUserID, leave the saved
' number in m_strSalesReturnPOSNo or m_strLastPOSNo, and report failure as False rather than
' throwing.
Imports System.Data.SqlClient
Imports System.Drawing.Image
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Newtonsoft
Imports Newtonsoft.Json

Partial Public Class frmTrn_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a POS document into posting rows. The first header row becomes one transaction row in
    ''' dsPost. Each detail line whose item exists in the item master becomes a "POS RETURN" stock
    ''' movement in dsPost2, and each BOM row whose source item exists becomes a "POS BOM" movement
    ''' in the same table. Both outputs are filled in place through ByRef. The method has no error
    ''' handling of its own, so any lookup or conversion failure propagates to the caller.
    ''' </summary>
    Private Function ProcessPosted(ByVal dsData As DataSet, ByVal dsData2 As DataSet, ByVal dsData3 As DataSet, _
    ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean

        Dim clsS As New clsSystem
        Dim clsD As New clsMaster
        Dim dtD As DataTable
        Dim dsD As DataSet
        Dim strBranchName As String = ""
        ' Tracks whether any line or BOM row produced a movement row.
        Dim blnHVNH As Boolean = False
        ' Converts the document UOM to the stock unit. It is reset to 1 for each row, so an item
        ' with no unit record for that UOM counts one-for-one.
        Dim dblUnitFactor As Double
        Dim i As Integer
        Dim j As Integer
        Dim dsST As DataSet
        Dim dblCOGSDoc As Double

        ProcessPosted = False
        ' With no header row nothing is built, yet the function still reaches the True result at
        ' the end.
        If dsData.Tables(0).Rows.Count > 0 Then
            '----- Header ------
            dtD = dsPost.Tables(0)

            ' If the branch is not found, BranchName stays an empty string in the header and in
            ' every movement row.
            dsD = clsD.GET_BRANCH1(dsData.Tables(0).Rows(0).Item("BranchID"), "", "", "", "", "", "", "", False)
            If dsD.Tables(0).Rows.Count > 0 Then
                strBranchName = dsD.Tables(0).Rows(0).Item("BranchName")
            End If

            ' The header is written to row 0, so the table passed in dsPost must arrive empty for
            ' the new row to be the one filled.
            dtD.Rows.Add()
            dtD.Rows(0).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
            ' TransactionDate is the GET_DATESHIFT value of the server time, while
            ' TransactionDateTime and ApproveDate keep the raw server time.
            dtD.Rows(0).Item("TransactionDate") = clsS.GET_DATESHIFT(pc_GetServerDateTime)
            dtD.Rows(0).Item("TransactionDateTime") = pc_GetServerDateTime()
            dtD.Rows(0).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
            dtD.Rows(0).Item("TransactionType") = "POS RETURN"
            dtD.Rows(0).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
            dtD.Rows(0).Item("BranchName") = strBranchName
            dtD.Rows(0).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
            dtD.Rows(0).Item("ApproveUser") = G_strUserID
            dtD.Rows(0).Item("ApproveDate") = pc_GetServerDateTime()
            dtD = Nothing

            '--------------------------------------------------------------------------
            '-- TABLE ITEM STOCK QTY
            '--------------------------------------------------------------------------
            j = 0
            ' Lines whose ItemID has no item master record are skipped and leave no movement row.
            If dsData2.Tables(0).Rows.Count > 0 Then
                For i = 0 To dsData2.Tables(0).Rows.Count - 1
                    ' j counts only the rows added in this loop, so it indexes the new row as long
                    ' as dsPost2's table started empty.
                    dtD = dsPost2.Tables(0)

                    dsD = clsD.GET_ITEM(dsData2.Tables(0).Rows(i).Item("ItemID"), "", "", "", "", "", "", "", "", "", "", "")
                    If dsD.Tables(0).Rows.Count > 0 Then

                        blnHVNH = True
                        dtD.Rows.Add()
                        ' Document number, dates, branch and remark are copied from the single
                        ' header row, so every movement of this document shares them.
                        dtD.Rows(j).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                        dtD.Rows(j).Item("TransactionDate") = clsS.GET_DATESHIFT(pc_GetServerDateTime)
                        dtD.Rows(j).Item("TransactionDateTime") = pc_GetServerDateTime()
                        dtD.Rows(j).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                        dtD.Rows(j).Item("TransactionType") = "POS RETURN"
                        dtD.Rows(j).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                        dtD.Rows(j).Item("BranchName") = strBranchName
                        dtD.Rows(j).Item("ItemID") = dsData2.Tables(0).Rows(i).Item("ItemID")
                        dtD.Rows(j).Item("ItemName") = dsData2.Tables(0).Rows(i).Item("ItemName")
                        dtD.Rows(j).Item("SalesPrice") = dsData2.Tables(0).Rows(i).Item("Price")
                        dtD.Rows(j).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                        dtD.Rows(j).Item("Posted") = 1
                        dtD.Rows(j).Item("PostedUser") = G_strUserID
                        dtD.Rows(j).Item("PostedDateTime") = pc_GetServerDateTime()
                        dtD.Rows(j).Item("BOM") = 0
                        ' QtyDoc and UOMDoc keep the quantity and unit as entered on the document,
                        ' before unit conversion.
                        dtD.Rows(j).Item("QtyDoc") = dsData2.Tables(0).Rows(i).Item("Qty")
                        dtD.Rows(j).Item("UOMDoc") = dsData2.Tables(0).Rows(i).Item("UOM")
                        dblUnitFactor = 1
                        dsD = clsD.GET_ITEMUNIT(dtD.Rows(j).Item("ItemID"), dtD.Rows(j).Item("UOMDoc"), "")
                        If dsD.Tables(0).Rows.Count > 0 Then
                            dblUnitFactor = dsD.Tables(0).Rows(0).Item("Factor")
                        End If
                        dtD.Rows(j).Item("COGSDoc") = dsData2.Tables(0).Rows(i).Item("COGS")

                        ' Zero defaults describe an item with no earlier movement at this branch.
                        ' Otherwise the last movement's closing quantity, lock and cost become
                        ' this row's opening values.
                        dtD.Rows(j).Item("QtyLock") = 0
                        dtD.Rows(j).Item("QtyBefore") = 0
                        dtD.Rows(j).Item("COGSBefore") = 0
                        dsST = clsS.GET_LASTSTOCKMOVEMENT(dtD.Rows(j).Item("BranchID"), dtD.Rows(j).Item("ItemID"), False)
                        If dsST.Tables(0).Rows.Count > 0 Then
                            dtD.Rows(j).Item("QtyLock") = dsST.Tables(0).Rows(0).Item("QtyLock")
                            dtD.Rows(j).Item("QtyBefore") = dsST.Tables(0).Rows(0).Item("QtyAfter")
                            dtD.Rows(j).Item("COGSBefore") = dsST.Tables(0).Rows(0).Item("COGSAfter")
                        End If
                        ' An earlier row of this batch for the same item and branch carries on from its result.
                        pc_CarryStockFromBatch(dtD, j)
                        ' Savedata_SalesReturn stores line Qty already negated, so a grid quantity
                        ' of 2 arrives as -2. With a unit factor of 12 the movement Qty is -2 × 12
                        ' × -1 = 24, which adds stock back. A positive line Qty would produce an
                        ' outgoing movement.
                        dtD.Rows(j).Item("Qty") = dsData2.Tables(0).Rows(i).Item("Qty") * dblUnitFactor * -1
                        dtD.Rows(j).Item("COGS") = dsData2.Tables(0).Rows(i).Item("COGS")
                        dtD.Rows(j).Item("QtyAfter") = dtD.Rows(j).Item("QtyBefore") + dtD.Rows(j).Item("Qty")
                        dtD.Rows(j).Item("COGSAfter") = dtD.Rows(j).Item("COGSBefore")
                        ' When QtyAfter is zero the average has no divisor, so COGSAfter keeps
                        ' COGSBefore.
                        If dtD.Rows(j).Item("QtyAfter") <> 0 Then
                            ' Weighted average cost, rounded to a whole number, with midpoints
                            ' going to the even integer. Example: QtyBefore 10 at 1000 plus Qty 24
                            ' at 1100 gives QtyAfter 34 and COGSAfter = Round((10000 + 26400) /
                            ' 34) = Round(1070.59) = 1071.
                            dtD.Rows(j).Item("COGSAfter") = Math.Round(((dtD.Rows(j).Item("QtyBefore") * dtD.Rows(j).Item("COGSBefore")) + (dtD.Rows(j).Item("Qty") * dtD.Rows(j).Item("COGS"))) / dtD.Rows(j).Item("QtyAfter"))
                        End If
                        ' Available quantity excludes the locked quantity taken from the last
                        ' movement.
                        dtD.Rows(j).Item("QtyAvailable") = dtD.Rows(j).Item("QtyAfter") - dtD.Rows(j).Item("QtyLock")

                        j += 1
                    End If
                Next

                dtD = Nothing

            End If

            j = 0
            ' Each BOM row names a source item. Only source items found in the item master become
            ' movement rows, added to the same dsPost2 table as the return rows.
            If dsData3.Tables(0).Rows.Count > 0 Then
                For i = 0 To dsData3.Tables(0).Rows.Count - 1

                    dtD = dsPost2.Tables(0)

                    dsD = clsD.GET_ITEM(dsData3.Tables(0).Rows(i).Item("ItemIDSource"), "", "", "", "", "", "", "", "", "", "", "")
                    If dsD.Tables(0).Rows.Count > 0 Then

                        blnHVNH = True
                        dtD.Rows.Add()
                        dtD.Rows(j).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                        ' Here TransactionDate is the plain server date, not the GET_DATESHIFT
                        ' value used for return rows.
                        dtD.Rows(j).Item("TransactionDate") = pc_GetServerDateTime.Date
                        dtD.Rows(j).Item("TransactionDateTime") = pc_GetServerDateTime()
                        dtD.Rows(j).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                        dtD.Rows(j).Item("TransactionType") = "POS BOM"
                        dtD.Rows(j).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                        dtD.Rows(j).Item("BranchName") = strBranchName
                        dtD.Rows(j).Item("ItemID") = dsData3.Tables(0).Rows(i).Item("ItemIDSource")
                        dtD.Rows(j).Item("ItemName") = dsData3.Tables(0).Rows(i).Item("ItemNameSource")
                        ' A zero SalesPrice and BOM flag 1 set these rows apart from return rows,
                        ' which carry the line price and BOM 0.
                        dtD.Rows(j).Item("SalesPrice") = 0
                        dtD.Rows(j).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                        dtD.Rows(j).Item("Posted") = 1
                        dtD.Rows(j).Item("PostedUser") = G_strUserID
                        dtD.Rows(j).Item("PostedDateTime") = pc_GetServerDateTime()
                        dtD.Rows(j).Item("BOM") = 1
                        dtD.Rows(j).Item("QtyDoc") = dsData3.Tables(0).Rows(i).Item("Qty")
                        dtD.Rows(j).Item("UOMDoc") = dsData3.Tables(0).Rows(i).Item("UOM")
                        dblUnitFactor = 1
                        dsD = clsD.GET_ITEMUNIT(dtD.Rows(j).Item("ItemID"), dtD.Rows(j).Item("UOMDoc"), "")
                        If dsD.Tables(0).Rows.Count > 0 Then
                            dblUnitFactor = dsD.Tables(0).Rows(0).Item("Factor")
                        End If

                        dblCOGSDoc = 0
                        ' Cost comes from the item detail record for G_strBranchID rather than the
                        ' header's BranchId. dblCOGSDoc stays 0 when no detail record exists.
                        dsD = clsD.GET_ITEMDETAIL(dtD.Rows(j).Item("ItemID"), G_strBranchID, "", "", "", False)
                        If dsD.Tables(0).Rows.Count > 0 Then
                            dblCOGSDoc = pc_FixNull(dsD.Tables(0).Rows(0).Item("COGS"), 0)
                        End If
                        dtD.Rows(j).Item("COGSDoc") = dblCOGSDoc

                        dtD.Rows(j).Item("QtyLock") = 0
                        dtD.Rows(j).Item("QtyBefore") = 0
                        dtD.Rows(j).Item("COGSBefore") = 0
                        dsST = clsS.GET_LASTSTOCKMOVEMENT(dtD.Rows(j).Item("BranchID"), dtD.Rows(j).Item("ItemID"), False)
                        If dsST.Tables(0).Rows.Count > 0 Then
                            dtD.Rows(j).Item("QtyLock") = dsST.Tables(0).Rows(0).Item("QtyLock")
                            dtD.Rows(j).Item("QtyBefore") = dsST.Tables(0).Rows(0).Item("QtyAfter")
                            dtD.Rows(j).Item("COGSBefore") = dsST.Tables(0).Rows(0).Item("COGSAfter")
                        End If
                        ' An earlier row of this batch for the same item and branch carries on from its result.
                        pc_CarryStockFromBatch(dtD, j)
                        ' The BOM quantity is converted by the unit factor but not negated, so the
                        ' sign of the source row decides the stock direction.
                        dtD.Rows(j).Item("Qty") = dsData3.Tables(0).Rows(i).Item("Qty") * dblUnitFactor
                        dtD.Rows(j).Item("COGS") = dblCOGSDoc
                        dtD.Rows(j).Item("QtyAfter") = dtD.Rows(j).Item("QtyBefore") + dtD.Rows(j).Item("Qty")
                        dtD.Rows(j).Item("COGSAfter") = dtD.Rows(j).Item("COGSBefore")
                        If dtD.Rows(j).Item("QtyAfter") <> 0 Then
                            ' This is the same average as for return rows but unrounded. Example:
                            ' QtyBefore 5 at 200 plus Qty 5 at 300 gives QtyAfter 10 and COGSAfter
                            ' 250; fractional results are kept as computed.
                            dtD.Rows(j).Item("COGSAfter") = ((dtD.Rows(j).Item("QtyBefore") * dtD.Rows(j).Item("COGSBefore")) + (dtD.Rows(j).Item("Qty") * dtD.Rows(j).Item("COGS"))) / dtD.Rows(j).Item("QtyAfter")
                        End If
                        dtD.Rows(j).Item("QtyAvailable") = dtD.Rows(j).Item("QtyAfter") - dtD.Rows(j).Item("QtyLock")

                        j += 1
                    End If
                Next

                dtD = Nothing
            End If

            ' When no line or BOM row produced a movement, the header row built above is cleared,
            ' so no transaction header is posted without movements.
            If blnHVNH = False Then
                dsPost.Tables(0).Clear()
            End If
        End If

        ' Reached on every path that does not throw, including an empty header or no matching
        ' items, so the result does not show whether anything was posted.
        ProcessPosted = True

        clsD = Nothing
        dsD = Nothing
        dsST = Nothing

    End Function
    ''' <summary>
    ''' Saves the grid contents as a sales return with status "R": one header row, one detail row
    ''' per grid row, a single CASH payment row and the posting rows from ProcessPosted, all written
    ''' by one INSERT_POS call. Money amounts and quantities are stored negated. Any exception, from
    ''' a non-numeric subtotal label or grid cell up to the insert itself, is swallowed and yields
    ''' False, leaving m_strSalesReturnPOSNo unchanged.
    ''' </summary>
    Public Function Savedata_SalesReturn() As Boolean

        Dim clsT As New clsTransaction
        Dim dsHeader As DataSet
        Dim dsLine As DataSet
        Dim dsPayment As DataSet
        Dim dsPromo As DataSet
        Dim dsPromoD As DataSet
        Dim dsBOM As DataSet
        Dim dsLedger As DataSet

        Dim intLoop As Integer
        Dim strPatternPreFix As String
        Dim strAutoNo As String

        Dim dsPost As DataSet
        Dim dsPost2 As DataSet

        Try

            ' The promotion, promotion detail, BOM and ledger datasets get no rows here and reach
            ' the insert exactly as pc_GetDSTemplate returned them.
            dsHeader = pc_GetDSTemplate("S_POS")
            dsLine = pc_GetDSTemplate("S_POSDetail")
            dsPayment = pc_GetDSTemplate("S_POSPaymentMethod")
            dsPromo = pc_GetDSTemplate("S_POSPromo")
            dsPromoD = pc_GetDSTemplate("S_POSPromoDetail")
            dsBOM = pc_GetDSTemplate("S_POSBOM")
            dsLedger = pc_GetDSTemplate("T_MemberLedger")

            'auto no
            strPatternPreFix = G_strBranchID & "-PS-" & Format(pc_GetServerDateTime, "yyMM")
            ' The number is the branch ID, "-PS-" and the server year and month as yyMM, followed
            ' by whatever pc_GetTableAutoNo returns for S_POS.POSNo under that prefix. Returns and
            ' member payments therefore draw from the same sequence.
            strAutoNo = strPatternPreFix & pc_GetTableAutoNo("S_POS", "POSNo", 5, strPatternPreFix)

            '----------------------------------------------------------------------
            '------------------------------ HEADER -------------------------------
            '--------------------------------------------------------------------

            With dsHeader.Tables(0)
                .Rows.Add()
                .Rows(0).Item("POSNo") = Trim(strAutoNo)
                .Rows(0).Item("Sts") = "R"
                .Rows(0).Item("BranchId") = Trim(G_strBranchID)
                .Rows(0).Item("POSDate") = m_dtPOSDate
                .Rows(0).Item("POSDateTime") = pc_GetServerDateTime()
                .Rows(0).Item("CashierID") = Trim(G_strCashierNo)
                .Rows(0).Item("ShiftID") = m_strShiftID
                .Rows(0).Item("UserID") = Trim(G_strUserID)
                '------- Group Member ---------
                .Rows(0).Item("GroupMemberID") = Trim(m_strGroupMemberID)
                .Rows(0).Item("GroupMemberName") = Trim(m_strGroupMemberName)
                '------- Member ---------
                .Rows(0).Item("MemberID") = Trim(m_strMemberID)
                .Rows(0).Item("MemberName") = Trim(m_strMemberName)
                '--------------------
                .Rows(0).Item("Remark") = ""
                ' Header totals are negated. For example, a subtotal label of 150000 stores
                ' -150000 in TotalTransaction, TotalStruct and Payment. Service charge, PB1, extra
                ' charge and change stay zero.
                .Rows(0).Item("TotalDiscountAmount") = m_TotDiscAmount * -1
                .Rows(0).Item("TotalTaxAmount") = m_TotTaxAmount * -1
                .Rows(0).Item("TotalTransaction") = CDbl(lblSubTotal.Text) * -1
                .Rows(0).Item("ServiceChargeRate") = 0
                .Rows(0).Item("ServiceChargeAmount") = 0
                .Rows(0).Item("PB1Rate") = 0
                .Rows(0).Item("PB1Amount") = 0
                .Rows(0).Item("TotalStruct") = CDbl(lblSubTotal.Text) * -1
                .Rows(0).Item("Payment") = CDbl(lblSubTotal.Text) * -1
                .Rows(0).Item("ExtraCharge") = 0
                .Rows(0).Item("Change") = 0
            End With

            '----------------------------------------------------------------------
            '------------------------------ LINE -------------------------------
            '--------------------------------------------------------------------

            If dg1.RowCount > 0 Then
                ' Grid columns are read by index: 1 ItemID, 2 name, 3 qty, 4 UOM, 5 price, 6
                ' subtotal, 7 tax rate, 8 per-unit tax, 9 COGS. Reordering the grid's columns
                ' changes what is saved.
                With dsLine.Tables(0)
                    For intLoop = 0 To dg1.RowCount - 1
                        .Rows.Add()
                        .Rows(intLoop).Item("POSNo") = Trim(strAutoNo)
                        .Rows(intLoop).Item("POSDate") = m_dtPOSDate
                        .Rows(intLoop).Item("ItemID") = Trim(dg1.Item(1, intLoop).Value)
                        .Rows(intLoop).Item("ItemName") = Trim(dg1.Item(2, intLoop).Value)
                        .Rows(intLoop).Item("UOM") = Trim(dg1.Item(4, intLoop).Value)
                        ' The quantity is negated here, and ProcessPosted negates it again to get
                        ' a positive stock movement.
                        .Rows(intLoop).Item("Qty") = CDbl(dg1.Item(3, intLoop).Value) * -1
                        ' COGS stays positive and feeds ProcessPosted's average cost calculation.
                        .Rows(intLoop).Item("COGS") = CDbl(dg1.Item(9, intLoop).Value)
                        .Rows(intLoop).Item("Price") = CDbl(dg1.Item(5, intLoop).Value)
                        .Rows(intLoop).Item("TaxRate") = CDbl(dg1.Item(7, intLoop).Value)
                        ' Column 8 is treated as tax per unit: a value of 1000 with quantity 2
                        ' gives TaxAmount -2000. The subtotal from column 6 is taken as shown, not
                        ' recomputed.
                        .Rows(intLoop).Item("TaxAmount") = CDbl((dg1.Item(8, intLoop).Value * dg1.Item(3, intLoop).Value)) * -1
                        .Rows(intLoop).Item("Subtotal") = CDbl(dg1.Item(6, intLoop).Value) * -1
                        .Rows(intLoop).Item("TopUpNo") = ""
                    Next
                End With
            End If

            '----------------------------------------------------------------------
            '------------------------------ Payment -------------------------------
            '--------------------------------------------------------------------

            With dsPayment.Tables(0)
                ' A single CASH row refunds the full subtotal as a negative amount, matching the
                ' header Payment.
                .Rows.Add()
                .Rows(0).Item("POSNo") = Trim(strAutoNo)
                .Rows(0).Item("POSDate") = m_dtPOSDate
                .Rows(0).Item("PaymentMethod") = "CASH"
                .Rows(0).Item("RefNo") = ""
                .Rows(0).Item("EDCId") = ""
                .Rows(0).Item("CardNo") = ""
                .Rows(0).Item("CardType") = ""
                .Rows(0).Item("VerifyNo") = ""
                .Rows(0).Item("Amount") = CDbl(lblSubTotal.Text) * -1
                .Rows(0).Item("ExtraChargeRate") = 0
                .Rows(0).Item("ExtraChargeAmount") = 0
                .Rows(0).Item("TotalAmount") = CDbl(lblSubTotal.Text) * -1
            End With

            '----------------------------------------------------------------------
            '------------------------------ STOCK MOVEMENT -------------------------------
            '--------------------------------------------------------------------

            dsPost = pc_GetDSTemplate("R_Transaction")
            dsPost2 = pc_GetDSTemplate("R_StockMovement")
            ' The posting rows are built before the insert. dsBOM has no rows here, so only return
            ' movements are produced. The Boolean result is not checked.
            ProcessPosted(dsHeader, dsLine, dsBOM, dsPost, dsPost2)

            '----------------------------------------------------------------------
            '------------------------------ EXECUTE -------------------------------
            '--------------------------------------------------------------------

            clsT.INSERT_POS(dsHeader, dsLine, dsPayment, dsPromo, dsPromoD, dsBOM, m_strPOSNoH, dsLedger, dsPost, dsPost2)
            ' INSERT_POS receives m_strPOSNoH in the slot where Savedata_MemberPayment passes its
            ' own new number. The new number is stored only after INSERT_POS returns without
            ' throwing.
            m_strSalesReturnPOSNo = Trim(strAutoNo)

            clsT = Nothing
            dsHeader = Nothing

            Return True

        Catch ex As Exception
            ' The exception is discarded; the caller only sees False.
            clsT = Nothing
            dsHeader = Nothing

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Records a member payment with no items. It writes a header with status "P" and zero totals,
    ''' two payment rows that cancel each other out, and one member ledger entry; no detail lines
    ''' and no posting rows are added. It returns False without writing anything when the member ID
    ''' is empty, the amount is zero, the member or group is not found, or any exception occurs.
    ''' </summary>
    Public Function Savedata_MemberPayment(ByVal pi_strMemberID As String, ByVal pi_dblAmount As Double) As Boolean

        Dim intLoop As Integer
        Dim clsM As New clsMaster
        Dim clsT As New clsTransaction
        Dim dsHeader As DataSet
        Dim dsLine As DataSet
        Dim dsPayment As DataSet
        Dim dsPromo As DataSet
        Dim dsPromoD As DataSet
        Dim dsBOM As DataSet
        Dim dsLedger As DataSet

        Dim strPatternPreFix As String
        Dim strAutoNo As String

        Dim dsPost As DataSet
        Dim dsPost2 As DataSet

        Dim dsMember As DataSet
        Dim dsGroupMember As DataSet

        Try

            ' Negative amounts pass this check and are recorded with their sign.
            If pi_strMemberID = "" Or pi_dblAmount = 0 Then
                Return False
            End If

            ' An unknown member stops the save before any dataset is built.
            dsMember = clsM.GET_MEMBER(pi_strMemberID, "", "", 1, "", "", "", "")
            If dsMember.Tables(0).Rows.Count = 0 Then
                Return False
            End If

            ' The group comes from the form field m_strGroupMemberID, not from the member record,
            ' so a missing group refuses the payment even when the member exists.
            dsGroupMember = clsM.GET_MEMBERGROUP(m_strGroupMemberID, "", "", "", "", "")
            If dsGroupMember.Tables(0).Rows.Count = 0 Then
                Return False
            End If

            dsHeader = pc_GetDSTemplate("S_POS")
            dsLine = pc_GetDSTemplate("S_POSDetail")
            dsPayment = pc_GetDSTemplate("S_POSPaymentMethod")
            dsPromo = pc_GetDSTemplate("S_POSPromo")
            dsPromoD = pc_GetDSTemplate("S_POSPromoDetail")
            dsBOM = pc_GetDSTemplate("S_POSBOM")
            dsLedger = pc_GetDSTemplate("T_MemberLedger")

            'auto no
            strPatternPreFix = G_strBranchID & "-PS-" & Format(pc_GetServerDateTime, "yyMM")
            strAutoNo = strPatternPreFix & pc_GetTableAutoNo("S_POS", "POSNo", 5, strPatternPreFix)

            '----------------------------------------------------------------------
            '------------------------------ HEADER -------------------------------
            '--------------------------------------------------------------------

            With dsHeader.Tables(0)
                .Rows.Add()
                .Rows(0).Item("POSNo") = Trim(strAutoNo)
                .Rows(0).Item("Sts") = "P"
                .Rows(0).Item("BranchId") = Trim(G_strBranchID)
                .Rows(0).Item("POSDate") = m_dtPOSDate
                .Rows(0).Item("POSDateTime") = pc_GetServerDateTime()
                .Rows(0).Item("CashierID") = Trim(G_strCashierNo)
                .Rows(0).Item("ShiftID") = m_strShiftID
                .Rows(0).Item("UserID") = Trim(G_strUserID)
                '------- Group Member ---------
                .Rows(0).Item("GroupMemberID") = dsGroupMember.Tables(0).Rows(0).Item("GroupMemberID")
                .Rows(0).Item("GroupMemberName") = dsGroupMember.Tables(0).Rows(0).Item("GroupMemberName")
                '------- Member ---------
                .Rows(0).Item("MemberID") = dsMember.Tables(0).Rows(0).Item("MemberID")
                .Rows(0).Item("MemberName") = dsMember.Tables(0).Rows(0).Item("MemberName")
                '--------------------
                .Rows(0).Item("Remark") = ""
                ' All header totals are zero, so the money appears only in the payment rows and
                ' the ledger entry.
                .Rows(0).Item("TotalDiscountAmount") = 0
                .Rows(0).Item("TotalTaxAmount") = 0
                .Rows(0).Item("TotalTransaction") = 0
                .Rows(0).Item("ServiceChargeRate") = 0
                .Rows(0).Item("ServiceChargeAmount") = 0
                .Rows(0).Item("PB1Rate") = 0
                .Rows(0).Item("PB1Amount") = 0
                .Rows(0).Item("TotalStruct") = 0
                .Rows(0).Item("Payment") = 0
                .Rows(0).Item("ExtraCharge") = 0
                .Rows(0).Item("Change") = 0
            End With

            '----------------------------------------------------------------------
            '------------------------------ Payment -------------------------------
            '--------------------------------------------------------------------

            With dsPayment.Tables(0)
                .Rows.Add()
                .Rows(0).Item("POSNo") = Trim(strAutoNo)
                .Rows(0).Item("POSDate") = m_dtPOSDate
                .Rows(0).Item("PaymentMethod") = "CASH"
                .Rows(0).Item("RefNo") = ""
                .Rows(0).Item("EDCId") = ""
                .Rows(0).Item("CardNo") = ""
                .Rows(0).Item("CardType") = ""
                .Rows(0).Item("VerifyNo") = ""
                .Rows(0).Item("Amount") = pi_dblAmount
                .Rows(0).Item("ExtraChargeRate") = 0
                .Rows(0).Item("ExtraChargeAmount") = 0
                .Rows(0).Item("TotalAmount") = pi_dblAmount
                ' Example: an amount of 50000 gives a CASH row of 50000 and a MEMBER row of -50000
                ' whose RefNo is the member ID. The two rows net to zero, matching the header's
                ' zero Payment.
                .Rows.Add()
                .Rows(1).Item("POSNo") = Trim(strAutoNo)
                .Rows(1).Item("POSDate") = m_dtPOSDate
                .Rows(1).Item("PaymentMethod") = "MEMBER"
                .Rows(1).Item("RefNo") = pi_strMemberID
                .Rows(1).Item("EDCId") = ""
                .Rows(1).Item("CardNo") = ""
                .Rows(1).Item("CardType") = ""
                .Rows(1).Item("VerifyNo") = ""
                .Rows(1).Item("Amount") = pi_dblAmount * -1
                .Rows(1).Item("ExtraChargeRate") = 0
                .Rows(1).Item("ExtraChargeAmount") = 0
                .Rows(1).Item("TotalAmount") = pi_dblAmount * -1
            End With

            '----------------------------------------------------------------------
            '------------------------------ Member Ledger -------------------------------
            '--------------------------------------------------------------------

            With dsLedger.Tables(0)
                .Rows.Add()
                ' intLoop is never assigned in this method and stays 0, which addresses the single
                ' row just added as long as the ledger template is empty.
                .Rows(intLoop).Item("BranchID") = G_strBranchID
                .Rows(intLoop).Item("MemberID") = pi_strMemberID
                .Rows(intLoop).Item("TransactionType") = "POS"
                .Rows(intLoop).Item("TransactionDate") = m_dtPOSDate
                .Rows(intLoop).Item("TransactionDatetime") = pc_GetServerDateTime()
                ' The ledger amount has the same sign as the MEMBER payment row, for example
                ' -50000, and RefNo ties it to the new POS number.
                .Rows(intLoop).Item("Amount") = pi_dblAmount * -1
                .Rows(intLoop).Item("RefNo") = Trim(strAutoNo)
                .Rows(intLoop).Item("EntryUser") = G_strUserID
                .Rows(intLoop).Item("EntryDate") = pc_GetServerDateTime()
            End With

            '----------------------------------------------------------------------
            '------------------------------ STOCK MOVEMENT -------------------------------
            '--------------------------------------------------------------------

            dsPost = pc_GetDSTemplate("R_Transaction")
            ' ProcessPosted is not called, so the posting datasets reach the insert without
            ' transaction or stock movement rows.
            dsPost2 = pc_GetDSTemplate("R_StockMovement")

            '----------------------------------------------------------------------
            '------------------------------ EXECUTE -------------------------------
            '--------------------------------------------------------------------

            clsT.INSERT_POS(dsHeader, dsLine, dsPayment, dsPromo, dsPromoD, dsBOM, strAutoNo, dsLedger, dsPost, dsPost2)
            ' The new number is passed to INSERT_POS and stored in m_strLastPOSNo only after the
            ' insert succeeds.
            m_strLastPOSNo = Trim(strAutoNo)

            clsT = Nothing
            dsHeader = Nothing

            Return True

        Catch ex As Exception
            clsT = Nothing
            dsHeader = Nothing

            Return False
        End Try
    End Function
End Class
