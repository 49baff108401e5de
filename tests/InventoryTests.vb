''' <summary>
''' Inventory jobs: transfer send and receive, waste, own use, request item, production, reconcile,
''' picking list, closing period, canvassing load / receive / approval and the price tag query.
''' Each test logs in to a branch of its own with items of its own, and makes its documents with
''' the same clsTransaction / clsMaster calls and the same DataSet shapes as the detail forms' Save.
''' </summary>
Public Class InventoryTests
    ''' <summary>
    ''' Shared across all instances and bumped with Interlocked, so two test instances built in the
    ''' same millisecond, even in parallel, still get different tags.
    ''' </summary>
    Private Shared s_intSeq As Integer
    ''' <summary>
    ''' Prefix of every id a test creates: branches and items are the tag plus a suffix, the
    ''' category is the tag itself, and ViewList filters transfers by it, so rows from other tests
    ''' never match.
    ''' </summary>
    Private ReadOnly m_strTag As String
    ''' <summary>
    ''' The server's date at construction; every document and stock row of the test is dated with
    ''' it, so dates line up with what the stored procedures and pc_GetServerDateTime see.
    ''' </summary>
    Private ReadOnly m_dtToday As Date
    ''' <summary>
    ''' One instance serves all calls of a test, including the AddressOf delete targets in the
    ''' delete-rule test.
    ''' </summary>
    Private ReadOnly trn As New clsTransaction

    ''' <summary>
    ''' Connect must run first: it sets the connection and login globals that every later query and
    ''' the server-date call depend on.
    ''' </summary>
    Public Sub New()
        Database.Connect()
        ' Tag is "V", the time to milliseconds, then the counter; it must exist before NewBranch,
        ' which builds the branch id from it.
        m_strTag = "V" & Format(Now, "HHmmssfff") & Threading.Interlocked.Increment(s_intSeq)
        m_dtToday = pc_GetServerDateTime().Date
        ' Replaces the branch set by Connect; helpers such as DocNo, NewItem and StockPost take
        ' G_strBranchID as the current branch, and tests switch it to act as another branch.
        G_strBranchID = NewBranch("S")
        G_strBranchNm = "BRANCH " & G_strBranchID
        ' NewItem files every new item under this category id, so the row must exist before any
        ' item is made.
        Assert.True(da_ExecSQL("INSERT INTO I_ItemCategory (CategoryID, CategoryName) VALUES (" & pc_StrToSQL(m_strTag) & ", 'CATEGORY')"))
    End Sub

#Region "Jobs"
    <Fact>
    Public Sub WasteSavedThenPostedTakesItsQuantityOutOfStock()
        ' 100 pieces at COGS 1000 as opening stock, so the first movement row reads after 100,
        ' lock 0, available 100.
        Dim strItem As String = NewItem("A", 100, 1000)
        Dim strNo As String = DocNo("T_Waste", "WasteNo", "-WS-")
        ' StsPosted 0 makes this a draft; Total is 10 × 1000.
        Dim dsHead As DataSet = Fill("T_Waste", "WasteNo,WasteDate,BranchID,BranchName,Remark,Total,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate",
                                     {strNo, m_dtToday, G_strBranchID, G_strBranchNm, "broken", 10000, 0, UserID, Now, UserID, Now})
        Dim dsLine As DataSet = Fill("T_WasteDetail", "WasteNo,ItemID,ItemName,Qty,UOM,COGS,SubTotal", {strNo, strItem, "ITEM A", 10, "PCS", 1000, 10000})
        Assert.True(trn.INSERT_WASTE(dsHead, dsLine))
        ' Saving a draft moves no stock.
        AssertStock(G_strBranchID, strItem, 100, 0, 100)

        ' Posting is the same header with the posted flags set, saved through UPDATE together with
        ' the movement sets.
        MarkPosted(dsHead)
        ' Sign -1 takes the line out: 100 - 10 = 90.
        Dim dsPost() As DataSet = StockPost(strNo, "WASTE", dsLine, -1)
        ' Head, lines, transaction and movement go in one call, so the stock moves only when the
        ' document is marked posted.
        Assert.True(trn.UPDATE_WASTE(dsHead, dsLine, dsPost(0), dsPost(1)))
        AssertStock(G_strBranchID, strItem, 90, 0, 90)
        ' Read back to prove the header really changed to posted in the database.
        Assert.Equal(1, CInt(trn.GET_WASTE1("", "", strNo, "").Tables(0).Rows(0)("StsPosted")))
        Assert.Equal(1, trn.GET_WASTE2(strNo, "").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub OwnUseSavedThenPostedTakesItsQuantityOutOfStock()
        ' 50 at 200; taking 5 out leaves 45.
        Dim strItem As String = NewItem("B", 50, 200)
        Dim strNo As String = DocNo("T_OwnUse", "OwnUseNo", "-OU-")
        Dim dsHead As DataSet = Fill("T_OwnUse", "OwnUseNo,OwnUseDate,BranchID,BranchName,Remark,Total,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate",
                                     {strNo, m_dtToday, G_strBranchID, G_strBranchNm, "office", 1000, 0, UserID, Now, UserID, Now})
        Dim dsLine As DataSet = Fill("T_OwnUseDetail", "OwnUseNo,ItemID,ItemName,Qty,UOM,COGS,SubTotal", {strNo, strItem, "ITEM B", 5, "PCS", 200, 1000})
        Assert.True(trn.INSERT_OWNUSE(dsHead, dsLine))

        MarkPosted(dsHead)
        Dim dsPost() As DataSet = StockPost(strNo, "OWNUSE", dsLine, -1)
        Assert.True(trn.UPDATE_OWNUSE(dsHead, dsLine, dsPost(0), dsPost(1)))
        AssertStock(G_strBranchID, strItem, 45, 0, 45)
        Assert.Equal(1, CInt(trn.GET_OWNUSE1("", "", strNo, "").Tables(0).Rows(0)("StsPosted")))
    End Sub

    <Fact>
    Public Sub TransferSendPostedLocksTheQuantityAtTheSender()
        Dim strTo As String = NewBranch("R")
        Dim strItem As String = NewItem("A", 100, 1000)
        ' Posted with the lock option, so the 20 stays in the sender's quantity but is held.
        Dim strNo As String = SendTransfer(strTo, strItem, 20, "")
        ' Quantity 100 is unchanged, 20 is locked, available 100 - 20 = 80.
        AssertStock(G_strBranchID, strItem, 100, 20, 80)
        ' Only the fifth argument, the document number, narrows this query.
        Assert.Equal(1, CInt(trn.GET_TRANSFER1("", "", "", "", strNo, "", "", "", "", "", False, False, "", False, False).Tables(0).Rows(0)("StsPosted")))
    End Sub

    <Fact>
    Public Sub TransferReceiveAddsAtTheReceiverAndReleasesTheSendersLock()
        Dim strFrom As String = G_strBranchID
        Dim strTo As String = NewBranch("R")
        Dim strItem As String = NewItem("A", 100, 1000)
        Dim strNo As String = SendTransfer(strTo, strItem, 20, "")

        ' The receiving branch lists the transfers still on their way to it (frmTrn_TransferRcvDetail).
        G_strBranchID = strTo
        Assert.Contains(strNo, PendingReceipts())
        ' The receive update carries only the key, the receive date and the receiver; the test
        ' expects stock at both branches to change from it.
        Assert.True(trn.UPDATE_TRANSFERRCV(Fill("T_Transfer", "TransNo,TransTerimaDate,ReceiveBy", {strNo, m_dtToday, "RECEIVER"})))
        ' The receiver starts from nothing and gets the 20.
        AssertStock(strTo, strItem, 20, 0, 20)
        ' At the sender the lock is released and the quantity really leaves: 100 - 20 = 80, lock
        ' back to 0.
        AssertStock(strFrom, strItem, 80, 0, 80)
        ' The receiver's COGS is the line's 1000, since it had no earlier stock to average with.
        Assert.Equal(1000.0, CDbl(Stock(strTo, strItem)("COGSAfter")))
        Assert.DoesNotContain(strNo, PendingReceipts())
    End Sub

    <Fact>
    Public Sub TransferReceivedAtAnotherStoreReleasesTheSendersLockInBaseUnits()
        Dim strItem As String = NewItem("A", 100, 1000)
        ' One BOX is 12 PCS for this item.
        Assert.True(da_ExecSQL("INSERT INTO I_ItemUnit (ItemId, UOM, Factor) VALUES (" & pc_StrToSQL(strItem) & ", 'BOX', 12)"))
        ' 2 BOX sent and posted with a lock.
        Dim strNo As String = SendTransfer(NewBranch("R"), strItem, 2, "", True, "BOX")
        ' The lock is held in base units: 2 × 12 = 24, so available 100 - 24 = 76.
        AssertStock(G_strBranchID, strItem, 100, 24, 76)
        ' The receipt comes back from the other store by synchronization, without the release.
        Assert.True(da_ExecSQL("UPDATE T_Transfer SET TransTerimaDate=" & pc_StrToSQL(m_dtToday) & " WHERE TransNo=" & pc_StrToSQL(strNo)))
        ' The sweep finds the received transfer whose lock is still held and releases it.
        Assert.True(CheckAndProcessPostedUnLockTransfer(True))
        ' After the release the 24 leave: quantity 76, lock 0, available 76.
        AssertStock(G_strBranchID, strItem, 76, 0, 76)
    End Sub

    <Fact>
    Public Sub RequestItemIsOfferedToTheSupplyingBranchUntilATransferTakesIt()
        ' The request is made at the requesting branch, addressed to the supplying one.
        Dim strSupplier As String = NewBranch("P")
        ' Zero quantity means no opening movement row; the request needs none.
        Dim strItem As String = NewItem("A", 0, 0)
        Dim strPBNo As String = DocNo("T_PermintaanBarang", "PBNo", "-PB-")
        ' Header saved already posted (StsPosted 1), with no transfer number and StsTransfer 0, so
        ' it is open.
        Dim dsHead As DataSet = Fill("T_PermintaanBarang", "PBNo,PBDate,FromBranchID,FromBranchName,ToBranchID,ToBranchName,TransNo,StsTransfer,Remark,Total,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate",
                                     {strPBNo, m_dtToday, G_strBranchID, G_strBranchNm, strSupplier, "SUPPLIER", "", 0, "", 15, 1, UserID, Now, UserID, Now})
        ' One line asking for 15.
        Assert.True(trn.INSERT_PB(dsHead, Fill("T_PermintaanBarangDetail", "PBNo,ItemID,ItemName,SOH,AvgDay,LeadTime,SCD,Qty", {strPBNo, strItem, "ITEM A", 0, 0, 2, 0, 15})))

        ' The supplying branch picks it up in Transfer Send (GetPBInfo) with the lines in base units.
        Dim strRequester As String = G_strBranchID
        ' From here the test acts as the supplying branch, which the request is addressed to.
        G_strBranchID = strSupplier
        ' With the current branch and "1", "0" this query returns the request while it is open;
        ' the assertions below show it disappears once a transfer takes it.
        Dim dsOpen As DataSet = trn.GET_PB1("", "", strPBNo, "", G_strBranchID, "", "1", "0")
        Assert.Equal(strRequester, Trim(dsOpen.Tables(0).Rows(0)("FromBranchID")))
        Dim drLine As DataRow = trn.GET_PB2(strPBNo, "").Tables(0).Rows(0)
        ' The line is expected in the item's base unit, PCS.
        Assert.Equal("PCS", Trim(drLine("BaseUOM")))
        Assert.Equal(15.0, CDbl(drLine("Qty")))

        ' Saving the transfer marks the request taken; deleting the unposted transfer opens it again.
        Dim strTransNo As String = SendTransfer(strRequester, strItem, 15, strPBNo, False)
        ' Taken by a transfer, the request no longer appears in the open query.
        Assert.Empty(trn.GET_PB1("", "", strPBNo, "", G_strBranchID, "", "1", "0").Tables(0).Rows)
        ' Queried with only the last argument "1", it shows the transfer that took it.
        Assert.Equal(strTransNo, Trim(trn.GET_PB1("", "", strPBNo, "", "", "", "", "1").Tables(0).Rows(0)("TransNo")))
        ' An unposted transfer can be deleted, and deleting it is expected to free the request.
        Assert.True(trn.DELETE_TRANSFER(strTransNo))
        ' Open again: exactly one row.
        Assert.Single(trn.GET_PB1("", "", strPBNo, "", G_strBranchID, "", "1", "0").Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub ProductionPostedTakesTheBomComponentsOutAndPutsTheProductIn()
        ' Component: 50 pieces at 200.
        Dim strComp As String = NewItem("C", 50, 200)
        ' Product starts at zero with no movement row.
        Dim strProd As String = NewItem("P", 0, 0)
        ' frmMas_BOM.SaveData: Qty is always 1 (one unit of the product), QtySrc the component's quantity for it.
        Assert.True(New clsMaster().UPDATE_BOM(Fill("I_BOM", "ItemID,ItemIDSrc,Qty,UOM,QtySrc,UOMSrc,UpdateUser,UpdateDate", {strProd, strComp, 1, "PCS", 3, "PCS", UserID, Now})))
        Dim strNo As String = DocNo("T_Production", "ProdNo", "-PD-")

        ' The lines come from the product's BOM, QtySrc times the quantity produced (InsertGridBOM).
        Dim drBOM As DataRow = New clsMaster().GET_BOM(strProd, "", "", "").Tables(0).Rows(0)
        ' 3, the component count per product unit, read back from the saved BOM.
        Dim dblBase As Double = CDbl(drBOM("QtySrc"))
        ' Producing 5; the product's COGS is 3 × 200 = 600 per unit.
        Dim dsHead As DataSet = Fill("T_Production", "ProdNo,ProdDate,BranchID,BranchName,ItemId,ItemName,Qty,UOM,COGS,Remark,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate",
                                     {strNo, m_dtToday, G_strBranchID, G_strBranchNm, strProd, "PRODUCT", 5, "PCS", dblBase * 200, "", 0, UserID, Now, UserID, Now})
        ' BaseQty is the per-unit 3, Qty the total 3 × 5 = 15.
        Dim dsLine As DataSet = Fill("T_ProductionDetail", "ProdNo,ItemIDSource,ItemNameSource,BaseQty,Qty,UOM,COGS", {strNo, Trim(drBOM("ItemIDSrc")), "COMPONENT", dblBase, dblBase * 5, "PCS", 200})
        Assert.True(trn.INSERT_PROD(dsHead, dsLine))

        MarkPosted(dsHead)
        ' Components out: 50 - 15 = 35.
        Dim dsPost() As DataSet = StockPost(strNo, "PRODUCTION", Lines({strComp, "COMPONENT", dblBase * 5, "PCS", 200}), -1)
        ' Passing dsPost as pi_dsInto appends the product's inward movement to the same sets, so
        ' both directions are saved by the one UPDATE_PROD.
        StockPost(strNo, "PRODUCTION", Lines({strProd, "PRODUCT", 5, "PCS", dblBase * 200}), 1, False, dsPost)
        Assert.True(trn.UPDATE_PROD(dsHead, dsLine, dsPost(0), dsPost(1)))
        AssertStock(G_strBranchID, strComp, 35, 0, 35)
        AssertStock(G_strBranchID, strProd, 5, 0, 5)
        ' The product had no earlier stock, so its COGS is just the 600 given.
        Assert.Equal(600.0, CDbl(Stock(G_strBranchID, strProd)("COGSAfter")))
        Assert.Equal(1, trn.GET_PROD2(strNo, "").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ReconcileApprovedLaterMovesStockByTheCountDifference()
        ' System quantity 62 at 1000.
        Dim strItem As String = NewItem("A", 62, 1000)
        ' Config is swapped only for this block and restored afterwards, whether it passes or
        ' throws.
        WithConfig("BLIND_SYSTEM", "0",
            Sub()
                ' Outside blind mode the count is saved unposted, and posting it later moves the stock.
                Dim strNo As String = SaveReconcile(strItem, 62, 60, False)
                ' Saved unposted, the count changes nothing yet.
                AssertStock(G_strBranchID, strItem, 62, 0, 62)
                ' The header is taken as saved and edited in place before the update.
                Dim dsHead As DataSet = trn.GET_RECONCILE1("", "", strNo, "", "")
                Dim dsLine As DataSet = ReconcileLines(strNo, strItem, 62, 60)
                dsHead.Tables(0).Rows(0)("StsPosted") = 1
                dsHead.Tables(0).Rows(0)("PostedUser") = UserID
                dsHead.Tables(0).Rows(0)("PostedDate") = Now
                ' The line carries the difference 60 - 62 = -2 and the sign is +1, so the
                ' difference itself gives the direction: 62 + (-2) = 60.
                Dim dsPost() As DataSet = StockPost(strNo, "RECONCILE", Lines({strItem, "ITEM A", -2, "PCS", 1000}), 1)
                Assert.True(trn.UPDATE_RECONCILE(dsHead, dsLine, dsPost(0), dsPost(1)))
                AssertStock(G_strBranchID, strItem, 60, 0, 60)
                ' Posting keeps the one saved line.
                Assert.Equal(1, trn.GET_RECONCILE2(strNo, "").Tables(0).Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub PickingListTakesTheBranchStockAndDeductsWhatIsPicked()
        Dim strItem As String = NewItem("A", 40, 1000)
        ' The snapshot and picking-list calls are on clsMaster, not clsTransaction.
        Dim objMaster As New clsMaster
        ' SyncStock: the snapshot of the branch's stock (items with something available).
        Assert.True(da_ExecSQL2("exec PostPickingList1 " & pc_StrToSQL(G_strBranchID)))
        ' The snapshot starts from the item's 40 available.
        Assert.Equal(40.0, CDbl(objMaster.GET_LISTSOH(strItem).Tables(0).Rows(0)("QtyAvailable")))

        ' Print: the picked lines of a request are deducted from the snapshot and kept.
        Dim strPBNo As String = m_strTag & "-PB"
        ' One picked line of 12 under this request number.
        Dim dsFix As DataSet = Fill("T_PermintaanBarangDetail", "PBNo,ItemID,ItemName,SOH,SCD,Qty", {strPBNo, strItem, "ITEM A", 40, 1, 12})
        ' 40 - 12 = 28 left in the snapshot.
        Assert.True(objMaster.UPDATE_LISTSOH(dsFix))
        Assert.Equal(28.0, CDbl(objMaster.GET_LISTSOH(strItem).Tables(0).Rows(0)("QtyAvailable")))
        ' The picked line is kept under the request number with its 12.
        Assert.Equal(12.0, CDbl(objMaster.GET_PICKINGLIST(strPBNo).Tables(0).Rows(0)("Qty")))

        ' A fresh snapshot starts from the stock again.
        Assert.True(da_ExecSQL2("exec PostPickingList1 " & pc_StrToSQL(G_strBranchID)))
        ' Re-running the snapshot discards the earlier deduction.
        Assert.Equal(40.0, CDbl(objMaster.GET_LISTSOH(strItem).Tables(0).Rows(0)("QtyAvailable")))
    End Sub

    <Fact>
    Public Sub PickingListDeductsEachLineOfTheSameItem()
        Dim strItem As String = NewItem("A", 40, 1000)
        Dim objMaster As New clsMaster
        ' Fresh snapshot at 40 first.
        Assert.True(da_ExecSQL2("exec PostPickingList1 " & pc_StrToSQL(G_strBranchID)))
        ' checkStock splits one item over several request lines; every line is taken off.
        Dim dsFix As DataSet = Fill("T_PermintaanBarangDetail", "PBNo,ItemID,ItemName,SOH,SCD,Qty",
                                    {m_strTag & "-PB", strItem, "ITEM A", 40, 1, 12}, {m_strTag & "-PB", strItem, "ITEM A", 40, 1, 5})
        ' Two lines of the same item, 12 and 5: 40 - 12 - 5 = 23, not 28 as if only one line
        ' counted.
        Assert.True(objMaster.UPDATE_LISTSOH(dsFix))
        Assert.Equal(23.0, CDbl(objMaster.GET_LISTSOH(strItem).Tables(0).Rows(0)("QtyAvailable")))
    End Sub

    <Fact>
    Public Sub PickingListSnapshotKeepsAnotherBranchRowOfTheSameItem()
        Dim strItem As String = NewItem("A", 40, 1000)
        ' A second branch holding a row for the same item in the snapshot table.
        Dim strOther As String = NewBranch("O")
        ' 5 available there, inserted straight into the table.
        Assert.True(da_ExecSQL("INSERT INTO T_ListSOH (BranchID, ItemId, QtyAvailable) VALUES (" & pc_StrToSQL(strOther) & ", " & pc_StrToSQL(strItem) & ", 5)"))
        ' frmTrn_PickingList.getSOH: this branch's row of the item.
        Assert.True(trn.INSERT_PICKINGLIST(Fill("T_ListSOH", "BranchId,BranchName,ItemId,ItemName,QtyAfter,QtyAvailable,QtyLock,COGSAfter,StockDate,StockDateTime",
                                                {G_strBranchID, G_strBranchNm, strItem, "ITEM A", 40, 40, 0, 1000, Now, Now})))
        ' Ends with "BranchID=" so each query below appends the branch it reads.
        Dim strQty As String = "SELECT QtyAvailable FROM T_ListSOH WHERE ItemId=" & pc_StrToSQL(strItem) & " AND BranchID="
        ' The other branch keeps its 5 and this branch gets 40; neither row overwrites the other.
        Assert.Equal({5.0, 40.0}, {CDbl(Scalar(strQty & pc_StrToSQL(strOther))), CDbl(Scalar(strQty & pc_StrToSQL(G_strBranchID)))})
    End Sub

    <Fact>
    Public Sub ClosingPeriodRecordsTheClosingAndStampsOpenShifts()
        ' One old shift and one of today, both at this branch, sent as one batch.
        Assert.True(da_ExecSQL("INSERT INTO T_Shift (BranchID, ShiftDate, ShiftID) VALUES (" & pc_StrToSQL(G_strBranchID) & ", '2016-12-30', 'OLD')" & SQL_DELI &
                               "INSERT INTO T_Shift (BranchID, ShiftDate, ShiftID) VALUES (" & pc_StrToSQL(G_strBranchID) & ", " & pc_StrToSQL(m_dtToday) & ", 'NEW')"))
        Dim strRemark As String = "Closing " & m_strTag
        ' The remark carries the tag so the closing row can be found below.
        Assert.True(New clsMaster().UPDATE_CLOSINGPERIOD2(strRemark))

        Assert.Equal(1, CInt(Scalar("SELECT StsPosted FROM T_ClosingPeriod WHERE Remark=" & pc_StrToSQL(strRemark))))
        ' The old shift is expected to carry the fixed date in this assertion, not today.
        Assert.Equal(#4/1/2017#, CDate(Scalar("SELECT ClosingPeriod FROM T_Shift WHERE ShiftID='OLD' AND BranchID=" & pc_StrToSQL(G_strBranchID))))
        ' Today's shift is stamped with today.
        Assert.Equal(m_dtToday, CDate(Scalar("SELECT ClosingPeriod FROM T_Shift WHERE ShiftID='NEW' AND BranchID=" & pc_StrToSQL(G_strBranchID))))
        ' The latest closing must be at least today after this run.
        Assert.True(CDate(New clsMaster().CHECKMAXCLOSING().Tables(0).Rows(0)("ClosingPeriod")) >= m_dtToday)
    End Sub

    <Fact>
    Public Sub CanvassingLoadPostedIsOfferedToItsReceivingBranches()
        Dim strTo As String = NewBranch("R")
        Dim strItem As String = NewItem("A", 100, 1000)
        ' Load of 10 to one receiving branch, posted.
        Dim strLoadNo As String = LoadCanvas(strTo, strItem, 10)
        Assert.Equal(1, trn.GET_CANVASLOAD2(strLoadNo, "").Tables(0).Rows.Count)
        ' The load's first query argument is its number; posted gives 1.
        Assert.Equal(1, CInt(trn.GET_CANVASLOAD1(strLoadNo, "", "", "", False).Tables(0).Rows(0)("StsPosted")))
        ' FrmTrn_CanvasLoad: the list's date range.
        Assert.Empty(trn.GET_CANVASLOAD1(strLoadNo, m_dtToday.AddDays(1), m_dtToday.AddDays(2), "", False).Tables(0).Rows)
        ' Loading moves no stock at the sender.
        AssertStock(G_strBranchID, strItem, 100, 0, 100)
        ' This query lists a load only to a branch it is addressed to: none at the sender, one at
        ' the receiver.
        Assert.Empty(trn.GET_CANVASLOAD3(strLoadNo).Tables(0).Rows)
        G_strBranchID = strTo
        Assert.Single(trn.GET_CANVASLOAD3(strLoadNo).Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub CanvassingReceivePostedAddsTheLoadAtTheReceiver()
        Dim strTo As String = NewBranch("R")
        Dim strItem As String = NewItem("A", 100, 1000)
        Dim strLoadNo As String = ""
        ' The load number comes back through the ByRef argument.
        LoadAndReceiveCanvas(strTo, strItem, strLoadNo)
        ' The receipt alone puts 10 at the receiver.
        AssertStock(strTo, strItem, 10, 0, 10)
        ' COGS is the load line's 1000.
        Assert.Equal(1000.0, CDbl(Stock(strTo, strItem)("COGSAfter")))
    End Sub

    <Fact>
    Public Sub CanvassingApprovalClosesTheLoadAndTheGoodsLeaveTheSenderOnce()
        Dim strFrom As String = G_strBranchID
        Dim strTo As String = NewBranch("R")
        Dim strItem As String = NewItem("A", 100, 1000)
        Dim strLoadNo As String = ""
        ' The sender still has 100 here; only the approval takes the goods out.
        Dim strCanvasNo As String = LoadAndReceiveCanvas(strTo, strItem, strLoadNo)

        ' FrmTrn_CanvasApprovalDtl: the receipts of the load, approved with one movement per line
        ' out of the sending branch (ProcessPosted), and the load closed (StsPosted 2).
        Dim dsRcv As DataSet = trn.GET_CANVAS1("", "", "", "", "", "", "", "", "", "", False, False, "", False, strLoadNo)
        ' Receipts are found by the load number given as the last argument.
        Assert.Equal(strCanvasNo, Trim(dsRcv.Tables(0).Rows(0)("CanvassingNo")))
        ' Approval marks the receipt posted.
        Dim dsData As DataSet = Fill("T_Canvassing", "CanvassingNo,UpdateDate,UpdateUser,StsPosted,PostedUser,PostedDate", {strCanvasNo, m_dtToday, UserID, 1, UserID, Now})
        ' StsPosted 2 closes the load; 1 was posted.
        Dim dsLoad As DataSet = Fill("T_CanvassingLoad", "CanvassingLoadNo,Remark,PostedUser,PostedDate,UpdateUser,UpdateDate,StsPosted", {strLoadNo, "ok", UserID, Now, UserID, Now, 2})
        ' Movements are built from the receipt's lines but at the sending branch, which is why the
        ' branch is passed instead of the current one.
        Dim dsPost() As DataSet = StockPost(strCanvasNo, "CANVASAPPRV", trn.GET_CANVAS2(strCanvasNo, ""), -1, False, Nothing, strFrom)
        Assert.True(trn.UPDATE_CANVASAPPRV(dsData, dsPost(0), dsPost(1), dsLoad))
        ' The load reads back as closed.
        Assert.Equal(2, CInt(trn.GET_CANVASLOAD1(strLoadNo, "", "", "", False).Tables(0).Rows(0)("StsPosted")))

        ' 10 went from the sender to the receiver: the sender has 90 left, not less.
        AssertStock(strTo, strItem, 10, 0, 10)
        ' 100 - 10 = 90: the goods left the sender once, at the approval.
        AssertStock(strFrom, strItem, 90, 0, 90)
    End Sub

    <Fact>
    Public Sub CanvassingApprovalChainsTheStockOfTwoLinesOfTheSameItem()
        Dim strFrom As String = G_strBranchID
        Dim strTo As String = NewBranch("R")
        Dim strItem As String = NewItem("A", 100, 1000)
        Dim strLoadNo As String = ""
        Dim strCanvasNo As String = LoadAndReceiveCanvas(strTo, strItem, strLoadNo)
        ' A second line of 5 for the same item on the same receipt.
        Assert.True(da_ExecSQL("INSERT INTO T_CanvassingDetail (CanvassingNo, ItemID, ItemName, Qty, UOM, COGS, SubTotal) VALUES (" &
                               pc_StrToSQL(strCanvasNo) & ", " & pc_StrToSQL(strItem) & ", 'ITEM A', 5, 'PCS', 1000, 5000)"))

        ' FrmTrn_CanvasApprovalDtl.ProcessPosted itself (it reads no control), as SaveData calls it.
        Dim frm As FrmTrn_CanvasApprovalDtl = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(FrmTrn_CanvasApprovalDtl)), FrmTrn_CanvasApprovalDtl)
        ' The object never went through its constructor, so its finalizer is kept from running on
        ' it.
        GC.SuppressFinalize(frm)
        Dim dsData As DataSet = Fill("T_Canvassing", "CanvassingNo,UpdateDate,UpdateUser,StsPosted,PostedUser,PostedDate", {strCanvasNo, m_dtToday, UserID, 1, UserID, Now})
        Dim dsLoad As DataSet = Fill("T_CanvassingLoad", "CanvassingLoadNo,Remark,PostedUser,PostedDate,UpdateUser,UpdateDate,StsPosted", {strLoadNo, "ok", UserID, Now, UserID, Now, 2})
        ' Empty sets for ProcessPosted to fill, as SaveData hands them in.
        Dim dsPost() As DataSet = {pc_GetDSTemplate("R_Transaction"), pc_GetDSTemplate("R_StockMovement")}
        ' Fills one movement per line at the sending branch.
        Assert.True(frm.ProcessPosted(dsData, dsPost(0), dsPost(1)))
        Assert.True(trn.UPDATE_CANVASAPPRV(dsData, dsPost(0), dsPost(1), dsLoad))

        ' 10 and then 5 leave the sender: 85 left, the second line starting from the first's 90.
        AssertStock(strFrom, strItem, 85, 0, 85)
    End Sub

    <Fact>
    Public Sub PriceTagQueryReturnsTheListedItemsAtTheBranchPrice()
        ' Price 12500 at the current branch.
        Dim strA As String = NewItem("A", 0, 0, , , 12500)
        Dim strB As String = NewItem("B", 0, 0, , , 7000)
        ' Priced but not in the list, so it must not come back.
        NewItem("C", 0, 0, , , 9000)
        ' Same suffix, so the same item id as strA; with pi_blnNewItem False only a detail row at
        ' another branch is added, priced 99999.
        NewItem("A", 0, 0, NewBranch("X"), False, 99999)
        ' frmTrn_PrintPriceTag lists "<id padded to 15> | <name>" and sends the quoted ids.
        Dim strList As String = ""
        For Each strID As String In {strA, strB}
            ' The id padded to 15 and the name to 40, joined by " | ", as the form shows its list.
            Dim strLine As String = pc_SetTEXT(strID, 15, False) & " | " & pc_SetTEXT("ITEM", 40, False)
            ' The id is cut back from the line before the "|", and a comma separator follows every
            ' id but the last.
            strList &= pc_StrToSQL(strLine.Trim.Split("|")(0)) & IIf(strID = strB, "", ", ")
        Next
        ' The report is given the joined id list.
        Dim dt As DataTable = New clsReport().GET_REP_PRICETAG(strList).Tables(0)
        ' Two rows: the unlisted item is left out and strA's other-branch row adds none.
        Assert.Equal(2, dt.Rows.Count)
        ' The current branch's price, not 99999.
        Assert.Equal(12500.0, CDbl(dt.Select("ItemId=" & pc_StrToSQL(strA))(0)("SellingPrice")))
        Assert.Equal(7000.0, CDbl(dt.Select("ItemId=" & pc_StrToSQL(strB))(0)("SellingPrice")))
    End Sub
#End Region

#Region "Rules"
    <Fact>
    Public Sub ReconcileInBlindModeMovesStockWhenSaved()
        Dim strItem As String = NewItem("A", 62, 1000)
        ' In blind mode the count is posted as it is saved.
        WithConfig("BLIND_SYSTEM", "1", Sub() SaveReconcile(strItem, 62, 65, True))
        ' 62 + (65 - 62) = 65.
        AssertStock(G_strBranchID, strItem, 65, 0, 65)
    End Sub

    <Fact>
    Public Sub PostedDocumentsAreNotDeletedAndDraftsAreDeletedWithTheirLines()
        ' Each case is a header table, its key column and its delete call; the detail table is the
        ' header name plus "Detail" with the same key.
        Dim lstCases As New List(Of Tuple(Of String, String, Func(Of String, Boolean))) From {
            Tuple.Create(Of String, String, Func(Of String, Boolean))("T_Waste", "WasteNo", AddressOf trn.DELETE_WASTE),
            Tuple.Create(Of String, String, Func(Of String, Boolean))("T_OwnUse", "OwnUseNo", AddressOf trn.DELETE_OWNUSE),
            Tuple.Create(Of String, String, Func(Of String, Boolean))("T_PermintaanBarang", "PBNo", AddressOf trn.DELETE_PB),
            Tuple.Create(Of String, String, Func(Of String, Boolean))("T_Transfer", "TransNo", AddressOf trn.DELETE_TRANSFER),
            Tuple.Create(Of String, String, Func(Of String, Boolean))("T_Production", "ProdNo", AddressOf trn.DELETE_PROD),
            Tuple.Create(Of String, String, Func(Of String, Boolean))("T_Reconcile", "ReconcileNo", AddressOf trn.DELETE_RECONCILE),
            Tuple.Create(Of String, String, Func(Of String, Boolean))("T_Canvassing", "CanvassingNo", AddressOf trn.DELETE_CANVAS),
            Tuple.Create(Of String, String, Func(Of String, Boolean))("T_CanvassingLoad", "CanvassingLoadNo", AddressOf trn.DELETE_CANVASLOAD)}
        For Each c In lstCases
            Dim strDetail As String = c.Item1 & "Detail"
            ' One posted (1) and one draft (0) document per table, with distinct numbers from the
            ' tag.
            For Each intPosted As Integer In {1, 0}
                Dim strNo As String = m_strTag & "-" & intPosted
                ' A header with only key and status, and one detail row.
                Assert.True(da_ExecSQL("INSERT INTO " & c.Item1 & " (" & c.Item2 & ", StsPosted) VALUES (" & pc_StrToSQL(strNo) & ", " & intPosted & ")" & SQL_DELI &
                                       "INSERT INTO " & strDetail & " (" & c.Item2 & ") VALUES (" & pc_StrToSQL(strNo) & ")"))
                ' Delete is expected to return True only for the draft.
                Assert.Equal(intPosted = 0, c.Item3(strNo))
                ' Rows left equal intPosted: the posted header stays (1), the draft is gone (0).
                Assert.Equal(intPosted, CInt(Scalar("SELECT COUNT(*) FROM " & c.Item1 & " WHERE " & c.Item2 & "=" & pc_StrToSQL(strNo))))
                ' The detail row goes with the draft and stays with the posted document.
                Assert.Equal(intPosted, CInt(Scalar("SELECT COUNT(*) FROM " & strDetail & " WHERE " & c.Item2 & "=" & pc_StrToSQL(strNo))))
                ' pc_CheckPosted agrees with the status.
                Assert.Equal(intPosted = 1, pc_CheckPosted(c.Item1, c.Item2, strNo, False))
            Next
        Next
    End Sub

    <Fact>
    Public Sub PostingThatFailsLeavesTheDocumentAndTheStockAsTheyWere()
        Dim strItem As String = NewItem("A", 100, 1000)
        Dim strNo As String = DocNo("T_Waste", "WasteNo", "-WS-")
        Dim dsHead As DataSet = Fill("T_Waste", "WasteNo,WasteDate,BranchID,BranchName,Remark,Total,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate",
                                     {strNo, m_dtToday, G_strBranchID, G_strBranchNm, "draft", 10000, 0, UserID, Now, UserID, Now})
        Dim dsLine As DataSet = Fill("T_WasteDetail", "WasteNo,ItemID,ItemName,Qty,UOM,COGS,SubTotal", {strNo, strItem, "ITEM A", 10, "PCS", 1000, 10000})
        Assert.True(trn.INSERT_WASTE(dsHead, dsLine))

        ' The last statement of the posting batch (the movement) is refused by the database; the
        ' header update and the rewritten lines before it go back with it.
        MarkPosted(dsHead)
        ' A changed remark shows whether the header update went back too.
        dsHead.Tables(0).Rows(0)("Remark") = "posted"
        Dim dsPost() As DataSet = StockPost(strNo, "WASTE", dsLine, -1)
        ' A 150-character unit on the movement row makes the last statement fail.
        dsPost(1).Tables(0).Rows(0)("UOMDoc") = New String("X"c, 150)
        ' The failure surfaces as an exception, not a False return.
        Assert.ThrowsAny(Of Exception)(Sub() trn.UPDATE_WASTE(dsHead, dsLine, dsPost(0), dsPost(1)))
        Dim drHead As DataRow = trn.GET_WASTE1("", "", strNo, "").Tables(0).Rows(0)
        ' Header still a draft with its old remark.
        Assert.Equal({"0", "draft"}, {CStr(drHead("StsPosted")), Trim(drHead("Remark"))})
        ' The line rewritten earlier in the batch is back to one.
        Assert.Single(trn.GET_WASTE2(strNo, "").Tables(0).Rows)
        ' No transaction row survived.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM R_Transaction WHERE TransactionNo=" & pc_StrToSQL(strNo))))
        ' Stock untouched: 100, 0, 100.
        AssertStock(G_strBranchID, strItem, 100, 0, 100)
    End Sub

    <Fact>
    Public Sub DocumentNumbersRunOnPerPrefix()
        Dim strPrefix As String = G_strBranchID & "-WS-2601"
        ' No number yet under this prefix: 00001.
        Assert.Equal("00001", pc_GetTableAutoNo("T_Waste", "WasteNo", 5, strPrefix))
        Assert.True(da_ExecSQL("INSERT INTO T_Waste (WasteNo) VALUES (" & pc_StrToSQL(strPrefix & "00009") & ")" & SQL_DELI &
                               "INSERT INTO T_Waste (WasteNo) VALUES (" & pc_StrToSQL(strPrefix & "00002") & ")"))
        ' Next after the highest, 9 + 1 = 00010, not the row count.
        Assert.Equal("00010", pc_GetTableAutoNo("T_Waste", "WasteNo", 5, strPrefix))
        ' Another prefix runs on its own from 00001.
        Assert.Equal("00001", pc_GetTableAutoNo("T_Waste", "WasteNo", 5, G_strBranchID & "-WS-2602"))
    End Sub

    <Fact>
    Public Sub TransferViewApproveAndCancelMoveTheTransferOutOfTheOpenList()
        Dim strItem As String = NewItem("A", 100, 1000)
        ' Two posted transfers to different branches.
        Dim strApprove As String = SendTransfer(NewBranch("R"), strItem, 5, "")
        Dim strCancel As String = SendTransfer(NewBranch("Q"), strItem, 5, "")
        ' The user is linked to this branch before the first listing.
        Assert.True(da_ExecSQL("INSERT INTO M_UserBranch (UserId, BranchID) VALUES (" & pc_StrToSQL(UserID) & ", " & pc_StrToSQL(G_strBranchID) & ")"))
        ' Both are open under status "0".
        Assert.Equal(2, ViewList("0").Count)

        ' frmTrn_TransferViewDetail.SaveRespond
        Dim dsApprove As New DataSet, dsCancel As New DataSet
        ' A DataTable can belong to only one DataSet, so a copy is added.
        dsApprove.Tables.Add(Fill("T_Transfer", "TransNo,StsApprove,ApproveUser,ApproveDate", {strApprove, 1, UserID, Now}).Tables(0).Copy)
        dsCancel.Tables.Add(Fill("T_Transfer", "TransNo,StsCancel,CancelUser,CancelDate", {strCancel, 1, UserID, Now}).Tables(0).Copy)
        Assert.True(trn.UPDATE_TRANSFER_APPROVE(dsApprove))
        Assert.True(trn.UPDATE_TRANSFER_CANCEL(dsCancel))
        ' Neither is open any more.
        Assert.Empty(ViewList("0"))
        ' Status "2" lists the approved one and "3" the cancelled one.
        Assert.Equal({strApprove}, ViewList("2"))
        Assert.Equal({strCancel}, ViewList("3"))
    End Sub
#End Region

#Region "Documents as the detail forms save them"
    ''' <summary>frmTrn_TransferSendDetail: saved, then (with pi_blnPost) posted in Edit, which locks the quantity.</summary>
    Private Function SendTransfer(ByVal pi_strTo As String, ByVal pi_strItem As String, ByVal pi_dblQty As Double,
                                  ByVal pi_strPBNo As String, Optional ByVal pi_blnPost As Boolean = True, Optional ByVal pi_strUOM As String = "PCS") As String
        ' Number under the sender's prefix.
        Dim strNo As String = DocNo("T_Transfer", "TransNo", "-TS-")
        ' Saved first as a draft; Amount is qty × 1000.
        Dim dsHead As DataSet = Fill("T_Transfer", "TransNo,TransDate,BranchIDKirim,BranchNameKirim,BranchIDTerima,BranchNameTerima,PBNo,DeliveryBy,VehicleNo,Amount,Remark,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate",
                                     {strNo, m_dtToday, G_strBranchID, G_strBranchNm, pi_strTo, "BRANCH " & pi_strTo, pi_strPBNo, "DRIVER", "B 1234", pi_dblQty * 1000, "", 0, UserID, Now, UserID, Now})
        ' COGS 1000 per line whatever the UOM; the UOM conversion happens in the stock posting.
        Dim dsLine As DataSet = Fill("T_TransferDetail", "TransNo,ItemID,ItemName,Qty,UOM,COGS,SubTotal,ExpireDate", {strNo, pi_strItem, "ITEM A", pi_dblQty, pi_strUOM, 1000, pi_dblQty * 1000, m_dtToday.AddYears(1)})
        Assert.True(trn.INSERT_TRANSFER(dsHead, dsLine))
        If pi_blnPost Then
            MarkPosted(dsHead)
            ' Lock True holds the quantity at the sender until the receipt releases it.
            Dim dsPost() As DataSet = StockPost(strNo, "TRANSFERSEND", dsLine, -1, True)
            Assert.True(trn.UPDATE_TRANSFER(dsHead, dsLine, dsPost(0), dsPost(1)))
        End If
        Return strNo
    End Function

    Private Function PendingReceipts() As List(Of String)
        ' The sixth argument 0 and the eighth, the current branch, select transfers still due at
        ' this receiver.
        Return Column(trn.GET_TRANSFER1("", "", "", "", "", 0, "", G_strBranchID, "", "", False, False, "", False, False), "TransNo")
    End Function

    Private Function ViewList(ByVal pi_strStatus As String) As String()
        ' Ninth argument is the tag, tenth the status, last True; sorted so whole arrays can be
        ' compared.
        Return Column(trn.GET_TRANSFER1("", "", "", "", "", "", "", "", m_strTag, pi_strStatus, False, False, "", False, True), "TransNo").OrderBy(Function(s) s).ToArray
    End Function

    ''' <summary>frmTrn_ReconcileDetail: Add with the count of one item (Posted ticked only in blind mode).</summary>
    Private Function SaveReconcile(ByVal pi_strItem As String, ByVal pi_dblSystem As Double, ByVal pi_dblCount As Double, ByVal pi_blnPosted As Boolean) As String
        Dim strNo As String = DocNo("T_Reconcile", "ReconcileNo", "-RC-")
        Dim dsHead As DataSet = Fill("T_Reconcile", "ReconcileNo,ReconcileDate,BranchID,BranchName,Remark,Total,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate",
                                     {strNo, m_dtToday, G_strBranchID, G_strBranchNm, "", pi_dblCount * 1000, 0, UserID, Now, UserID, Now})
        Dim dsLine As DataSet = ReconcileLines(strNo, pi_strItem, pi_dblSystem, pi_dblCount)
        ' Empty movement sets by default, so an unposted save still passes both to
        ' INSERT_RECONCILE.
        Dim dsPost() As DataSet = {pc_GetDSTemplate("R_Transaction"), pc_GetDSTemplate("R_StockMovement")}
        If pi_blnPosted Then
            MarkPosted(dsHead)
            ' The line is the difference count - system with sign +1; for 62 counted as 65 it is
            ' +3.
            dsPost = StockPost(strNo, "RECONCILE", Lines({pi_strItem, "ITEM A", pi_dblCount - pi_dblSystem, "PCS", 1000}), 1)
        End If
        Assert.True(trn.INSERT_RECONCILE(dsHead, dsLine, dsPost(0), dsPost(1)))
        ' The date-time is set by a separate call after the insert.
        Assert.True(trn.UPDATE_RECONCILE_DATETIME(strNo, Now))
        Return strNo
    End Function

    Private Function ReconcileLines(ByVal pi_strNo As String, ByVal pi_strItem As String, ByVal pi_dblSystem As Double, ByVal pi_dblCount As Double) As DataSet
        ' Qty is the system figure, QtyAfter the count, QtyDiff their difference; 62 and 60 give
        ' -2 and SubTotal 60 × 1000.
        Return Fill("T_ReconcileDetail", "ReconcileNo,ItemID,ItemName,UOM,Qty,COGS,QtyAfter,COGSAfter,QtyDiff,SubTotal,ExpireDate",
                    {pi_strNo, pi_strItem, "ITEM A", "PCS", pi_dblSystem, 1000, pi_dblCount, 1000, pi_dblCount - pi_dblSystem, pi_dblCount * 1000, m_dtToday.AddYears(1)})
    End Function

    ''' <summary>FrmTrn_CanvasLoadDetail: Add, then Edit with Posted ticked (no stock moves until the approval).</summary>
    Private Function LoadCanvas(ByVal pi_strTo As String, ByVal pi_strItem As String, ByVal pi_dblQty As Double) As String
        ' Numbered under the sending branch.
        Dim strNo As String = DocNo("T_CanvassingLoad", "CanvassingLoadNo", "-CL-")
        Dim dsHead As DataSet = Fill("T_CanvassingLoad", "CanvassingLoadNo,CanvassingLoadDate,BranchIDKirim,BranchNameKirim,DeliveryBy,VehicleNo,Amount,Remark,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate",
                                     {strNo, m_dtToday, G_strBranchID, G_strBranchNm, "DRIVER", "B 1234", pi_dblQty * 1000, "", 0, UserID, Now, UserID, Now})
        Dim dsLine As DataSet = Fill("T_CanvassingLoadDetail", "CanvassingLoadNo,ItemID,ItemName,Qty,UOM,COGS,SubTotal", {strNo, pi_strItem, "ITEM A", pi_dblQty, "PCS", 1000, pi_dblQty * 1000})
        ' The branches the load is addressed to.
        Dim dsBranch As DataSet = Fill("T_CanvassingLoadBranch", "CanvassingLoadNo,BranchIDReceive", {strNo, pi_strTo})
        Assert.True(trn.INSERT_CANVASLOAD(dsHead, dsLine, dsBranch))

        ' A load moves no stock, so both movement sets stay empty.
        Dim dsPost() As DataSet = {pc_GetDSTemplate("R_Transaction"), pc_GetDSTemplate("R_StockMovement")}
        ' First Edit unposted, then again after MarkPosted, as the form's Add then Edit.
        Assert.True(trn.UPDATE_CANVASLOAD(dsHead, dsLine, dsPost(0), dsPost(1), dsBranch))
        MarkPosted(dsHead)
        Assert.True(trn.UPDATE_CANVASLOAD(dsHead, dsLine, dsPost(0), dsPost(1), dsBranch))
        Return strNo
    End Function

    ''' <summary>A load of 10 to pi_strTo, received there; the sender stays the current branch.</summary>
    Private Function LoadAndReceiveCanvas(ByVal pi_strTo As String, ByVal pi_strItem As String, ByRef po_strLoadNo As String) As String
        ' Kept so the sender and the globals can be restored after acting as the receiver.
        Dim strFrom As String = G_strBranchID
        po_strLoadNo = LoadCanvas(pi_strTo, pi_strItem, 10)
        ' ReceiveCanvas works as the receiving branch, and the load query lists the load only
        ' there.
        G_strBranchID = pi_strTo
        G_strBranchNm = "BRANCH " & pi_strTo
        ' Assigned to the function name, so the globals below are restored before it returns.
        LoadAndReceiveCanvas = ReceiveCanvas(po_strLoadNo, strFrom, pi_strItem, 10)
        G_strBranchID = strFrom
        G_strBranchNm = "BRANCH " & strFrom
    End Function

    ''' <summary>FrmTrn_CanvasSendDetail at the receiving branch: Add from the load, then Edit with Posted ticked.</summary>
    Private Function ReceiveCanvas(ByVal pi_strLoadNo As String, ByVal pi_strFrom As String, ByVal pi_strItem As String, ByVal pi_dblQty As Double) As String
        ' The load header, readable here because the current branch is a receiver.
        Dim drLoad As DataRow = trn.GET_CANVASLOAD3(pi_strLoadNo).Tables(0).Rows(0)
        Dim strNo As String = DocNo("T_Canvassing", "CanvassingNo", "-CV-")
        ' Send date is the load's date; the receiver is the current branch.
        Dim dsHead As DataSet = Fill("T_Canvassing", "CanvassingNo,CanvassingDate,BranchIDSend,BranchNameSend,DeliveryBy,VehicleNo,Amount,Remark,BranchIDReceive,BranchNameReceive,ReceiveBy,StsPosted,CanvassingSendDate,EntryUser,EntryDate,UpdateUser,UpdateDate,CanvassingLoadNo",
                                     {strNo, m_dtToday, pi_strFrom, drLoad("BranchNameKirim"), "DRIVER", "B 1234", pi_dblQty * 1000, "", G_strBranchID, G_strBranchNm, "RECEIVER", 0, drLoad("CanvassingLoadDate"), UserID, Now, UserID, Now, pi_strLoadNo})
        Dim drLine As DataRow = trn.GET_CANVASLOAD2(pi_strLoadNo, "").Tables(0).Rows(0)
        ' The receipt line is copied from the load line, so quantity and COGS match it.
        Dim dsLine As DataSet = Fill("T_CanvassingDetail", "CanvassingNo,ItemID,ItemName,Qty,UOM,COGS,SubTotal", {strNo, Trim(drLine("ItemID")), drLine("ItemName"), drLine("Qty"), drLine("UOM"), drLine("COGS"), drLine("SubTotal")})
        Assert.True(trn.INSERT_CANVAS(dsHead, dsLine))
        MarkPosted(dsHead)
        ' No movement sets are passed, yet the receive test expects 10 at the receiver after this
        ' call.
        Assert.True(trn.UPDATE_CANVAS(dsHead, dsLine))
        Return strNo
    End Function
#End Region

#Region "Test data"
    Private Function NewBranch(ByVal pi_strSuffix As String) As String
        ' Tag plus suffix: one suffix twice in a test gives the same id and the insert assertion
        ' fails.
        Dim strID As String = m_strTag & pi_strSuffix
        Assert.True(da_ExecSQL("INSERT INTO M_Branch (BranchId, BranchName, BranchType, Active) VALUES (" & pc_StrToSQL(strID) & ", " & pc_StrToSQL("BRANCH " & strID) & ", 'STORE', 1)"))
        Return strID
    End Function

    ''' <summary>An item of status STOCK in PCS, priced at the branch, with an opening stock there.</summary>
    Private Function NewItem(ByVal pi_strSuffix As String, ByVal pi_dblQty As Double, ByVal pi_dblCOGS As Double, Optional ByVal pi_strBranch As String = Nothing,
                             Optional ByVal pi_blnNewItem As Boolean = True, Optional ByVal pi_dblPrice As Double = 1500) As String
        ' Tag plus suffix, so a suffix names one item per test; a second call with pi_blnNewItem
        ' False adds a price at another branch.
        Dim strID As String = m_strTag & pi_strSuffix
        ' The current branch unless a branch is given.
        Dim strBranch As String = If(pi_strBranch, G_strBranchID)
        ' The branch row with COGS and price is always written.
        Dim strSQL As String = "INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice) VALUES (" & pc_StrToSQL(strID) & ", " & pc_StrToSQL(strBranch) & ", " & pi_dblCOGS & ", " & pi_dblPrice & ")"
        ' The item row goes first, so the detail row follows it in the same batch.
        If pi_blnNewItem Then strSQL = "INSERT INTO I_Item (ItemId, ItemName, CategoryId, BaseUOM, StatusItem, Active) VALUES (" & pc_StrToSQL(strID) & ", " & pc_StrToSQL("ITEM " & pi_strSuffix) & ", " & pc_StrToSQL(m_strTag) & ", 'PCS', 'STOCK', 1)" & SQL_DELI & strSQL
        ' Zero quantity writes no movement, so Stock would find no row for that item.
        If pi_dblQty > 0 Then
            ' One opening movement: before 0, in qty, after qty, lock 0, available qty; for 100 at
            ' 1000 AssertStock reads 100, 0, 100.
            strSQL &= SQL_DELI & "INSERT INTO R_StockMovement (TransactionNo, TransactionDate, TransactionDateTime, TransactionType, BranchID, ItemID, ItemName, QtyBefore, Qty, QtyAfter, " &
                      "COGSBefore, COGS, COGSAfter, Posted, QtyLock, QtyAvailable) VALUES (" & pc_StrToSQL(m_strTag & "-OPEN") & ", " & pc_StrToSQL(m_dtToday) & ", GETDATE(), 'OPENING', " &
                      pc_StrToSQL(strBranch) & ", " & pc_StrToSQL(strID) & ", 'ITEM', 0, " & pi_dblQty & ", " & pi_dblQty & ", 0, " & pi_dblCOGS & ", " & pi_dblCOGS & ", 1, 0, " & pi_dblQty & ")"
        End If
        Assert.True(da_ExecSQL(strSQL))
        Return strID
    End Function

    Private Sub WithConfig(ByVal pi_strItem As String, ByVal pi_strValue As String, ByVal pi_act As Action)
        ' The earlier value, put back afterwards; an empty one leaves no row.
        Dim strOld As String = New clsMaster().GET_CONFIG_STR(pi_strItem)
        ' Delete then insert, so exactly one row holds the new value.
        Assert.True(da_ExecSQL("DELETE FROM Config WHERE Item=" & pc_StrToSQL(pi_strItem) & SQL_DELI & "INSERT INTO Config (Item, Value) VALUES (" & pc_StrToSQL(pi_strItem) & ", " & pc_StrToSQL(pi_strValue) & ")"))
        Try
            pi_act()
        Finally
            ' Runs even when the action throws.
            da_ExecSQL("DELETE FROM Config WHERE Item=" & pc_StrToSQL(pi_strItem) &
                       If(strOld = "", "", SQL_DELI & "INSERT INTO Config (Item, Value) VALUES (" & pc_StrToSQL(pi_strItem) & ", " & pc_StrToSQL(strOld) & ")"))
        End Try
    End Sub

    Private Function DocNo(ByVal pi_strTable As String, ByVal pi_strField As String, ByVal pi_strCode As String) As String
        ' Branch, code and the server's yyMM, so it matches the forms' numbers.
        Dim strPrefix As String = G_strBranchID & pi_strCode & Format(pc_GetServerDateTime(), "yyMM")
        ' Five digits after the prefix, next after the highest; the first is 00001.
        Return strPrefix & pc_GetTableAutoNo(pi_strTable, pi_strField, 5, strPrefix)
    End Function

    ''' <summary>The table's template (pc_GetDSTemplate, as the forms take it) with one row per value list.</summary>
    Private Function Fill(ByVal pi_strTable As String, ByVal pi_strCols As String, ParamArray pi_objRows()() As Object) As DataSet
        Dim ds As DataSet = pc_GetDSTemplate(pi_strTable)
        ' Each value list is matched to these names by position; columns left out keep the
        ' template's defaults.
        Dim strCols() As String = pi_strCols.Split(","c)
        For Each objRow() As Object In pi_objRows
            Dim dr As DataRow = ds.Tables(0).NewRow
            For i As Integer = 0 To strCols.Length - 1
                ' A list shorter than the column names fails here; extra values are ignored.
                dr(strCols(i)) = objRow(i)
            Next
            ds.Tables(0).Rows.Add(dr)
        Next
        Return ds
    End Function

    ''' <summary>Lines as the Production and Reconcile forms hand them to FILL_STOCKPOST.</summary>
    Private Function Lines(ParamArray pi_objRows()() As Object) As DataSet
        ' A plain table with columns in a fixed order: ItemID, ItemName, Qty, UOM, COGS.
        Dim dt As New DataTable
        dt.Columns.Add("ItemID", GetType(String)) : dt.Columns.Add("ItemName", GetType(String)) : dt.Columns.Add("Qty", GetType(Double))
        dt.Columns.Add("UOM", GetType(String)) : dt.Columns.Add("COGS", GetType(Double))
        For Each objRow() As Object In pi_objRows
            ' Values are added by position, so each list must follow that order.
            dt.Rows.Add(objRow)
        Next
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

    Private Sub MarkPosted(ByVal pi_dsHead As DataSet)
        With pi_dsHead.Tables(0).Rows(0)
            ' Row 0 only: the header sets have one row.
            .Item("StsPosted") = 1
            .Item("PostedUser") = UserID
            .Item("PostedDate") = Now
        End With
    End Sub

    ''' <summary>The R_Transaction and R_StockMovement sets that the forms fill when Posted is ticked.</summary>
    Private Function StockPost(ByVal pi_strNo As String, ByVal pi_strType As String, ByVal pi_dsLines As DataSet, ByVal pi_intSign As Integer,
                               Optional ByVal pi_blnLock As Boolean = False, Optional ByVal pi_dsInto() As DataSet = Nothing,
                               Optional ByVal pi_strBranch As String = Nothing) As DataSet()
        ' With pi_dsInto the movements are appended to those sets and they are returned, so two
        ' postings can share one save.
        Dim dsPost() As DataSet = If(pi_dsInto, {pc_GetDSTemplate("R_Transaction"), pc_GetDSTemplate("R_StockMovement")})
        ' A different branch is given only where stock leaves a branch other than the current one.
        Dim strBranch As String = If(pi_strBranch, G_strBranchID)
        ' The branch name is built like NewBranch's; sign -1 takes out, +1 puts in, and pi_blnLock
        ' holds the quantity instead.
        Assert.True(trn.FILL_STOCKPOST(pi_strNo, m_dtToday, pi_strType, strBranch, "BRANCH " & strBranch, "", pi_dsLines.Tables(0), pi_intSign, dsPost(0), dsPost(1), pi_blnLock))
        Return dsPost
    End Function

    Private Function Column(ByVal pi_ds As DataSet, ByVal pi_strCol As String) As List(Of String)
        Dim lst As New List(Of String)
        For Each dr As DataRow In pi_ds.Tables(0).Rows
            ' Trimmed, so values compare without padding.
            lst.Add(Trim(dr(pi_strCol)))
        Next
        Return lst
    End Function

    Private Function Stock(ByVal pi_strBranch As String, ByVal pi_strItem As String) As DataRow
        ' The tests read the branch's current figures from the first row this returns.
        Dim ds As DataSet = New clsSystem().GET_LASTSTOCKMOVEMENT(pi_strBranch, pi_strItem, False)
        ' A missing movement fails here with a clear assertion rather than an index error.
        Assert.NotEmpty(ds.Tables(0).Rows)
        Return ds.Tables(0).Rows(0)
    End Function

    Private Sub AssertStock(ByVal pi_strBranch As String, ByVal pi_strItem As String, ByVal pi_dblAfter As Double, ByVal pi_dblLock As Double, ByVal pi_dblAvailable As Double)
        Dim dr As DataRow = Stock(pi_strBranch, pi_strItem)
        ' Arrays are compared so one failure shows all three figures: after, lock, available.
        Assert.Equal({pi_dblAfter, pi_dblLock, pi_dblAvailable}, {CDbl(dr("QtyAfter")), CDbl(dr("QtyLock")), CDbl(dr("QtyAvailable"))})
    End Sub
#End Region
End Class
