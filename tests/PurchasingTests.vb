''' <summary>
''' Purchasing jobs: purchase order, goods receive with and without PO, purchase invoice, purchase
''' return, debit note and Nota Retur. Each test logs in to a branch of its own with a supplier and
''' items of its own, and makes its documents with the same clsTransaction calls and DataSet
''' shapes as the detail forms' Save: saved first (Add), then posted in Edit with the
''' R_Transaction / R_StockMovement sets filled. Those sets come from FILL_STOCKPOST: the same rows
''' as the forms' private ProcessPosted fills, and for the data here the same costs (a receipt at its
''' line cost per base unit, a return at the cost its receipt brought in).
''' </summary>
Public Class PurchasingTests
    ''' <summary>
    ''' Shared by all instances and increased atomically, so two test instances built in the same
    ''' millisecond still get different tags.
    ''' </summary>
    Private Shared s_intSeq As Integer
    ''' <summary>
    ''' Set in the constructor. Every branch, supplier, item and hand-keyed document number a test
    ''' makes starts with it, so one test never reads another test's rows.
    ''' </summary>
    Private ReadOnly m_strTag As String
    Private ReadOnly m_strSupp As String
    ''' <summary>
    ''' The server's date, taken once. It is the base for document dates, order expiry and the
    ''' consignment window.
    ''' </summary>
    Private ReadOnly m_dtToday As Date
    ''' <summary>
    ''' One clsTransaction per test instance. Every document save, read and delete in the tests goes
    ''' through it.
    ''' </summary>
    Private ReadOnly trn As New clsTransaction

    Private Const PRICE_BOX As Double = 12000   ' one BOX is 12 PCS, so the cost is 1000 a piece

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. It sets the
    ''' shared globals G_strBranchID and G_strBranchNm, which DocNo, NewPO, NewReceipt and the list
    ''' helpers read, so every later call works on this test's own branch.
    ''' </summary>
    Public Sub New()
        Database.Connect()
        G_isHeadOffice = True
        ' The tag is "P", then the time to the millisecond, then the counter. A second instance at
        ' the same instant differs only in the counter.
        m_strTag = "P" & Format(Now, "HHmmssfff") & Threading.Interlocked.Increment(s_intSeq)
        ' The server clock is used rather than the client clock, so these dates agree with the
        ' server's. DocNo also reads the server time for its yyMM part.
        m_dtToday = pc_GetServerDateTime().Date
        G_strBranchID = m_strTag & "B"
        G_strBranchNm = "BRANCH " & G_strBranchID
        m_strSupp = m_strTag & "S"
        ' Branch and supplier are inserted in one batch joined by SQL_DELI. The supplier's address
        ' and NPWP come back on the order and Nota Retur reports, and its PPN of 10 matches the
        ' 10% tax the documents here carry.
        Assert.True(da_ExecSQL("INSERT INTO M_Branch (BranchId, BranchName, BranchType, Active) VALUES (" & pc_StrToSQL(G_strBranchID) & ", " & pc_StrToSQL(G_strBranchNm) & ", 'STORE', 1)" & SQL_DELI &
                               "INSERT INTO M_Supplier (SupplierId, SupplierName, Address, PPN, Discount, Active, NPWPNo) VALUES (" & pc_StrToSQL(m_strSupp) & ", 'SUPPLIER " & m_strTag & "', 'JL. A', 10, 0, 1, '01.234.567.8-901.000')"))
    End Sub

#Region "Jobs"
    <Fact>
    Public Sub PurchaseOrderSavedEditedThenApprovedIsOpenForReceipt()
        ' Two fresh items, so the draft edit below can grow the order from one line to two.
        Dim strItemA As String = NewItem("A"), strItemB As String = NewItem("B")
        Dim dsPO() As DataSet = NewPO({strItemA}, 10, False)
        ' No number was passed, so NewPO drew a fresh one from DocNo. The edits below reuse it so
        ' the update finds the same row.
        Dim strPONo As String = dsPO(0).Tables(0).Rows(0)("PONo")
        Assert.True(trn.INSERT_PO(dsPO(0), dsPO(1)))
        ' An order that is saved but not approved must not be offered for receipt yet.
        Assert.DoesNotContain(strPONo, OpenPOs())

        ' Edit of the draft: the lines are replaced, the order is not approved yet.
        dsPO = NewPO({strItemA, strItemB}, 5, False, strPONo)
        Assert.True(trn.UPDATE_PO(dsPO(0), dsPO(1)))
        ' Omitting GET_PO1's first two arguments looks the order up by number alone.
        Dim drHead As DataRow = trn.GET_PO1(, , strPONo).Tables(0).Rows(0)
        ' PostedUser is read with & "" and trimmed, so a null reads as empty. After a draft edit
        ' the header must still show no approval.
        Assert.Equal({"0", ""}, {CStr(drHead("StsPosted")), Trim(drHead("PostedUser") & "")})
        ' The single 10-BOX line became two 5-BOX lines, so UPDATE_PO replaced the lines rather
        ' than adding to them.
        Assert.Equal({5.0, 5.0}, Column(trn.GET_PO2(strPONo), "Qty").Select(Function(s) CDbl(s)).ToArray)

        ' Approval: Posted ticked in Edit by a user with the approve right.
        dsPO = NewPO({strItemA, strItemB}, 5, True, strPONo)
        Assert.True(trn.UPDATE_PO(dsPO(0), dsPO(1)))
        drHead = trn.GET_PO1(, , strPONo).Tables(0).Rows(0)
        ' Approval stamps the current UserID on the header.
        Assert.Equal({"1", UserID}, {CStr(drHead("StsPosted")), Trim(drHead("PostedUser") & "")})
        Assert.Contains(strPONo, OpenPOs())
        ' With an empty barcode argument, the open line is found by item ID.
        Dim dtOpen As DataTable = trn.GET_PO2_GR(strPONo, strItemA, "").Tables(0)
        ' QTYSISA is what is left to receive, in the order unit. BaseQty is the same amount in
        ' pieces: 5 BOX × 12 = 60.
        Assert.Equal({5.0, 60.0}, {CDbl(dtOpen.Rows(0)("QTYSISA")), CDbl(dtOpen.Rows(0)("BaseQty"))})
    End Sub

    <Fact>
    Public Sub PurchaseOrderPrintsItsHeaderSupplierAndEachLine()
        Dim strA As String = NewItem("A"), strB As String = NewItem("B")
        ' An order approved at first save, with two items at 5 BOX each.
        Dim dsPO() As DataSet = NewPO({strA, strB}, 5, True)
        Dim strPONo As String = dsPO(0).Tables(0).Rows(0)("PONo")
        Assert.True(trn.INSERT_PO(dsPO(0), dsPO(1)))
        ' frmTrn_PO.btnPrint_Click hands these rows to rpt_PO: one per line, each with the order and its supplier.
        Dim ds As DataSet = New clsReport().GET_REP_PO(strPONo)
        ' The IDs are sorted because the report's row order is not relied on.
        Assert.Equal({strA, strB}, Column(ds, "ItemID").OrderBy(Function(s) s).ToArray)
        Dim drA As DataRow = ds.Tables(0).Select("ItemID='" & strA & "'")(0)
        ' Address comes from the supplier row made in the constructor, and Barcode1 from NewItem,
        ' which stores the item ID with "BC" appended.
        Assert.Equal({strPONo, "JL. A", strA & "BC"}, {Trim(drA("PONo")), Trim(drA("Address")), Trim(drA("Barcode1"))})
        ' SubTotal belongs to line A alone: 5 × 12,000 = 60,000. FinalTotal is the whole order: 2
        ' × 60,000 = 120,000, plus 10% tax, gives 132,000.
        Assert.Equal({60000.0, 132000.0}, {CDbl(drA("SubTotal")), CDbl(drA("FinalTotal"))})
    End Sub

    <Fact>
    Public Sub GoodsReceivePostedAgainstThePORaisesStockAndCost()
        Dim strItem As String = NewItem("A")
        ' An approved order of 10 BOX.
        Dim strPONo As String = SavePO(strItem, 10)
        ' A receipt of 4 BOX, saved but not posted.
        Dim strGRNo As String = Receive(strPONo, strItem, 4, False)
        ' A draft receipt moves no stock, so the branch has no stock movement for the item yet.
        Assert.Empty(New clsSystem().GET_LASTSTOCKMOVEMENT(G_strBranchID, strItem, False).Tables(0).Rows)
        Assert.False(pc_CheckPosted("T_GR", "GRNo", strGRNo, False))

        ' Posting saves the stored receipt again in Edit, with the posting sets filled.
        PostReceipt(strGRNo)
        Dim drMove As DataRow = Stock(strItem)
        ' 4 BOX × 12 = 48 PCS arrive into empty stock, so Qty and QtyAfter are both 48. The cost
        ' per piece is 12,000 / 12 = 1,000.
        Assert.Equal({48.0, 48.0, 1000.0}, {CDbl(drMove("Qty")), CDbl(drMove("QtyAfter")), CDbl(drMove("COGSAfter"))})
        Assert.Equal(strGRNo, Trim(drMove("TransactionNo")))
        ' The branch cost on I_ItemDetail starts at 0 in NewItem and now carries the receipt's
        ' cost.
        Assert.Equal(1000.0, CDbl(Scalar("SELECT COGS FROM I_ItemDetail WHERE ItemId=" & pc_StrToSQL(strItem) & " AND BranchID=" & pc_StrToSQL(G_strBranchID))))
        Assert.Equal("GOODS RECEIVE", Trim(Scalar("SELECT TransactionType FROM R_Transaction WHERE TransactionNo=" & pc_StrToSQL(strGRNo))))
        ' 10 ordered − 4 received = 6 BOX still open. The order has one line, so row 0 is that
        ' line.
        Assert.Equal(6.0, CDbl(trn.GET_PO2_GR(strPONo, "", "").Tables(0).Rows(0)("QTYSISA")))
        Assert.True(pc_CheckPosted("T_GR", "GRNo", strGRNo, False))

        ' A second receipt at another price averages the cost: 48 at 1000 and 24 at 1500.
        Dim strGR2 As String = Receive(strPONo, strItem, 2, False, pi_dblPrice:=18000)
        PostReceipt(strGR2)
        ' QtyAfter is 48 + 24 = 72. The average cost is (48 × 1,000 + 24 × 1,500) / 72 = 84,000 /
        ' 72 = 1,166.67 after rounding to two places.
        Assert.Equal({72.0, 1166.67}, {CDbl(Stock(strItem)("QtyAfter")), Math.Round(CDbl(Stock(strItem)("COGSAfter")), 2)})
    End Sub

    <Fact>
    Public Sub GoodsReceiveWithoutPOOnConsignmentKeepsItsBranchLinesAndRaisesStock()
        Dim strItem As String = NewItem("A")
        ' An empty PO number makes NewReceipt build a consignment receipt with one branch line. It
        ' is posted at once.
        Dim strGRNo As String = Receive("", strItem, 3, True)
        ' GET_GR1's type argument "1" gives the without-PO list and "0" the against-PO list. The
        ' receipt appears only in the first.
        Assert.Contains(strGRNo, ReceiptList("1"))
        Assert.DoesNotContain(strGRNo, ReceiptList("0"))
        ' The branch line from T_GRDetailCons was stored together with the receipt.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM T_GRDetailCons WHERE GRNo=" & pc_StrToSQL(strGRNo))))
        ' 3 BOX = 36 PCS, at 12,000 / 12 = 1,000 a piece.
        Assert.Equal({36.0, 1000.0}, {CDbl(Stock(strItem)("QtyAfter")), CDbl(Stock(strItem)("COGSAfter"))})
        Assert.Equal(1, CInt(Scalar("SELECT Consigment FROM T_GR WHERE GRNo=" & pc_StrToSQL(strGRNo))))
    End Sub

    <Fact>
    Public Sub PurchaseInvoiceFromReceiptsMarksThemInvoicedUntilItIsDeleted()
        Dim strItem As String = NewItem("A")
        ' 10 BOX received against an approved order, then posted.
        Dim strGR1 As String = Receive(SavePO(strItem, 10), strItem, 10, True)
        ' 2 BOX received on consignment, then posted.
        Dim strGR2 As String = Receive("", strItem, 2, True)
        ' 1 BOX of the first receipt returned, then posted.
        Dim strPRet As String = ReturnGoods(strGR1, strItem, 1, True)

        ' The receipts that the invoice can take (frmSearch_GRMulti) and the invoice itself.
        Assert.Equal({strGR1, strGR2}, Invoiceable())
        ' Both receipts and the return go on one draft invoice.
        Dim strPInv As String = Invoice({strGR1, strGR2}, {strPRet}, False)
        ' Once invoiced in full, neither receipt is offered again.
        Assert.Empty(Invoiceable())
        ' The invoice flags both receipts and the return with StsPInv 1.
        Assert.Equal({1, 1, 1}, {CInt(StsPInv("T_GR", "GRNo", strGR1)), CInt(StsPInv("T_GR", "GRNo", strGR2)), CInt(StsPInv("T_PurchaseReturn", "PRetNo", strPRet))})
        Dim drInv As DataRow = trn.GET_PINV1("", "", strPInv).Tables(0).Rows(0)
        ' The receipts total (10 + 2) BOX × 12,000 = 144,000. The return is 1 × 12,000.
        Assert.Equal({12 * PRICE_BOX, PRICE_BOX}, {CDbl(drInv("TotalTransactionGR")), CDbl(drInv("TotalTransactionPRet"))})
        ' There is one link row per receipt.
        Assert.Equal(2, trn.GET_PINV_GR(strPInv).Tables(0).Rows.Count)

        ' The invoice is a draft, so its deletion is allowed.
        Assert.True(trn.DELETE_PINV(strPInv))
        ' Deleting the invoice clears the flag on every receipt and return it held.
        Assert.Equal({0, 0, 0}, {CInt(StsPInv("T_GR", "GRNo", strGR1)), CInt(StsPInv("T_GR", "GRNo", strGR2)), CInt(StsPInv("T_PurchaseReturn", "PRetNo", strPRet))})
        ' Both receipts are offered again, still in numbering order.
        Assert.Equal({strGR1, strGR2}, Invoiceable())
        ' The invoice's receipt lines are gone with it.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM T_PInvGRDetail WHERE PInvNo=" & pc_StrToSQL(strPInv))))
    End Sub

    <Fact>
    Public Sub PurchaseReturnEditedThenPostedLowersStockAndIsNotDeleted()
        Dim strItem As String = NewItem("A")
        ' 5 BOX received and posted, which puts 60 PCS in stock.
        Dim strGRNo As String = Receive(SavePO(strItem, 10), strItem, 5, True)
        ' A draft return of 1 BOX.
        Dim strPRet As String = ReturnGoods(strGRNo, strItem, 1, False)
        ' Even a draft return flags its receipt with StsPReturn 1.
        Assert.Equal(1, CInt(Scalar("SELECT StsPReturn FROM T_GR WHERE GRNo=" & pc_StrToSQL(strGRNo))))

        ' Edit of the draft (no posting sets filled), then Edit with Posted ticked.
        Dim ds() As DataSet = NewReturn(strPRet, strGRNo, strItem, 2, False)
        ' Empty posting templates make this an Edit without posting. The draft's line changes to 2
        ' BOX, but no stock moves, so stock stays at the receipt's 60.
        Assert.True(trn.UPDATE_PRET(ds(0), ds(1), pc_GetDSTemplate("R_Transaction"), pc_GetDSTemplate("R_StockMovement")))
        Assert.Equal(60.0, CDbl(Stock(strItem)("QtyAfter")))
        PostReturn(strPRet, strGRNo, strItem, 2)
        ' 2 BOX going out is −24 PCS, leaving 60 − 24 = 36. The cost stays 1,000 because the
        ' return leaves at the same 12,000 a BOX the receipt brought in.
        Assert.Equal({-24.0, 36.0, 1000.0}, {CDbl(Stock(strItem)("Qty")), CDbl(Stock(strItem)("QtyAfter")), CDbl(Stock(strItem)("COGSAfter"))})
        ' Both edits replaced the one line; neither added a line.
        Assert.Equal(1, trn.GET_PRET2(strPRet).Tables(0).Rows.Count)

        ' A posted return is refused deletion. The return stays, and its receipt stays flagged.
        Assert.False(trn.DELETE_PRET(strPRet))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM T_PurchaseReturn WHERE PRetNo=" & pc_StrToSQL(strPRet))))
        Assert.Equal(1, CInt(Scalar("SELECT StsPReturn FROM T_GR WHERE GRNo=" & pc_StrToSQL(strGRNo))))
    End Sub

    <Fact>
    Public Sub DebitNotePostedLowersTheInvoiceToPay()
        Dim strItem As String = NewItem("A")
        ' A posted invoice of one posted 10-BOX receipt with no returns, so 120,000 is to pay.
        Dim strPInv As String = Invoice({Receive(SavePO(strItem, 10), strItem, 10, True)}, {}, True)
        Dim dblInvoice As Double = CDbl(trn.GET_PINV1("", "", strPInv).Tables(0).Rows(0)("FinalAmountPInv"))
        ' With these filter arguments, the supplier's invoice list leaves this invoice out while
        ' no posted debit note stands against it.
        Assert.DoesNotContain(strPInv, Column(trn.GET_PINV1("", "", "", m_strSupp, "", "", "1", 1), "PInvNo"))

        ' The next number in this branch's "-DN-" series for the month.
        Dim strDN As String = DocNo("T_DN", "DNNo", "-DN-")
        Assert.True(trn.INSERT_DN(NewDN(strDN, strPInv, 5000, False)))
        ' A draft debit note leaves the amount to pay unchanged.
        Assert.Equal(dblInvoice, CDbl(trn.GET_PINV1("", "", strPInv).Tables(0).Rows(0)("FinalAmount")))
        ' The same note, saved again with Posted ticked.
        Assert.True(trn.UPDATE_DN(NewDN(strDN, strPInv, 5000, True)))

        Dim drInv As DataRow = trn.GET_PINV1("", "", strPInv).Tables(0).Rows(0)
        ' Posting records the note's 5,000 on the invoice and lowers the amount to pay by it:
        ' 120,000 becomes 115,000.
        Assert.Equal({5000.0, dblInvoice - 5000}, {CDbl(drInv("FinalAmountDN")), CDbl(drInv("FinalAmount"))})
        ' After posting, the same filtered list now includes the invoice.
        Assert.Contains(strPInv, Column(trn.GET_PINV1("", "", "", m_strSupp, "", "", "1", 1), "PInvNo"))
        Assert.Equal(1, CInt(trn.GET_DN1("", "", strDN).Tables(0).Rows(0)("StsPosted")))
        ' A posted debit note cannot be deleted.
        Assert.False(trn.DELETE_DN(strDN))
    End Sub

    <Fact>
    Public Sub NotaReturGathersTheSuppliersReturnsAndIsPostedAndPrinted()
        Dim strItem As String = NewItem("A")
        Dim strGRNo As String = Receive(SavePO(strItem, 10), strItem, 10, True)
        Dim strRet1 As String = ReturnGoods(strGRNo, strItem, 2, True)
        ' Two posted returns of 2 and 3 BOX from the same 10-BOX receipt.
        Dim strRet2 As String = ReturnGoods(strGRNo, strItem, 3, True)
        ' The "New" status lists the supplier's returns that are on no Nota Retur yet. They are
        ' sorted because the order is not fixed.
        Assert.Equal({strRet1, strRet2}, NRReturns("New", "").OrderBy(Function(s) s).ToArray)

        ' frmNotaRetur.SaveData for a new note with the first return ticked.
        Dim intCounter As Integer = CInt(Scalar("SELECT DocNo FROM M_DocumentNumber WHERE DocType='NR'"))
        Dim strDocNo As String = Trim(trn.GET_NRDOCNO().Tables(0).Rows(0)("NRDocNo"))
        ' The proposed number is the counter plus one in five digits, so a counter of 7 gives
        ' "00008".
        Assert.Equal(Format(intCounter + 1, "00000"), strDocNo)
        ' Amount is the first return's 2 BOX × 12,000 = 24,000, and PPN at 10% is 2,400.
        Dim dsHead As DataSet = Fill("T_NotaRetur", "FakturNo,NotaReturNo,NotaReturDate,SupplierId,Amount,PPN,CreateDate,CreateBy",
                                     {"010.000-26.00000001", strDocNo, m_dtToday, m_strSupp, 24000, 2400, Now, UserID})
        ' The document number is passed separately. The counter check below shows this insert
        ' moves M_DocumentNumber on by one.
        Assert.True(trn.INSERT_NOTARETUR(dsHead, strDocNo))
        ' The note's NRID is read back by its document number. The detail save, re-save and
        ' posting all key on it.
        Dim strNRID As String = trn.GET_NRID(strDocNo).Tables(0).Rows(0)("NRID").ToString
        Assert.True(trn.INSERT_NOTARETURDETAIL(PRetList(strRet1), strNRID))
        Assert.Equal(intCounter + 1, CInt(Scalar("SELECT DocNo FROM M_DocumentNumber WHERE DocType='NR'")))
        ' The first return is now taken, so only the second is still free.
        Assert.Equal({strRet2}, NRReturns("New", ""))

        ' Saved again with the first unticked and the second ticked: the first is free again.
        Assert.Equal(2, NRReturns("Save", strNRID).Count)
        ' The same header is rewritten under the existing NRID.
        Assert.True(trn.UPDATE_NOTARETUR(dsHead, strNRID))
        ' The detail is saved again with only the second return ticked.
        Assert.True(trn.INSERT_NOTARETURDETAIL(PRetList(strRet2), strNRID))
        ' That detail save released the first return, so it is free again.
        Assert.Equal({strRet1}, NRReturns("New", ""))
        ' GET_NRDETAIL takes a comma-joined list of return numbers and adds up the item's
        ' quantities: 2 + 3 = 5 BOX.
        Assert.Equal(5.0, CDbl(trn.GET_NRDETAIL(strRet1 & "," & strRet2).Tables(0).Rows(0)("NRQty")))
        ' The status reads "Save" until POST_NR runs.
        Assert.Equal("Save", Trim(trn.GET_DATANR(strDocNo).Tables(0).Rows(0)("Status")))

        Assert.True(trn.POST_NR(strNRID))
        Assert.Equal("Posted", Trim(trn.GET_DATANR(strDocNo).Tables(0).Rows(0)("Status")))
        ' With "Posted" and the NRID, the list holds the note's returns, now only the second.
        Assert.Equal({strRet2}, NRReturns("Posted", strNRID))
        Dim drRpt As DataRow = New clsReport().GET_RPT_NOTARETUR(strNRID).Tables(0).Rows(0)
        Assert.Equal({"3", "0", "1", "0"}, {CDbl(drRpt("Qty")).ToString, Trim(drRpt("NPWP1")), Trim(drRpt("NPWP2")), Trim(drRpt("NPWP15"))})
    End Sub

    <Fact>
    Public Sub NotaReturOfTwoReturnsOfAnItemPrintsItsUnitPrice()
        Dim strItem As String = NewItem("A")
        Dim strGRNo As String = Receive(SavePO(strItem, 10), strItem, 10, True)
        ' Two returns of the same item from one receipt: 2 BOX and 3 BOX.
        Dim strRet1 As String = ReturnGoods(strGRNo, strItem, 2, True), strRet2 As String = ReturnGoods(strGRNo, strItem, 3, True)
        Dim strDocNo As String = Trim(trn.GET_NRDOCNO().Tables(0).Rows(0)("NRDocNo"))
        ' Amount is 5 × 12,000 = 60,000, with PPN of 6,000.
        Assert.True(trn.INSERT_NOTARETUR(Fill("T_NotaRetur", "FakturNo,NotaReturNo,NotaReturDate,SupplierId,Amount,PPN,CreateDate,CreateBy",
                                              {"010.000-26.00000001", strDocNo, m_dtToday, m_strSupp, 60000, 6000, Now, UserID}), strDocNo))
        Dim strNRID As String = trn.GET_NRID(strDocNo).Tables(0).Rows(0)("NRID").ToString
        ' Both returns go on one note.
        Assert.True(trn.INSERT_NOTARETURDETAIL(PRetList(strRet1, strRet2), strNRID))
        Dim drRpt As DataRow = New clsReport().GET_RPT_NOTARETUR(strNRID).Tables(0).Rows(0)
        ' The report joins the item's two returns into one row: 2 + 3 = 5 BOX at 12,000, for a
        ' total of 60,000.
        Assert.Equal({5.0, PRICE_BOX, 5 * PRICE_BOX}, {CDbl(drRpt("Qty")), CDbl(drRpt("Price")), CDbl(drRpt("Total"))})
    End Sub
#End Region

#Region "Rules"
    <Fact>
    Public Sub PostedDocumentsAreNotDeletedAndOnlyPostedOnesPrint()
        ' Each case holds the header table, the key column, the line table and the delete method
        ' under test. For T_DN the line table is the header table itself.
        Dim lstCases As New List(Of Tuple(Of String, String, String, Func(Of String, Boolean))) From {
            Tuple.Create(Of String, String, String, Func(Of String, Boolean))("T_PO", "PONo", "T_PODetail", AddressOf trn.DELETE_PO),
            Tuple.Create(Of String, String, String, Func(Of String, Boolean))("T_GR", "GRNo", "T_GRDetail", AddressOf trn.DELETE_GR),
            Tuple.Create(Of String, String, String, Func(Of String, Boolean))("T_PurchaseReturn", "PRetNo", "T_PurchaseReturnDetail", AddressOf trn.DELETE_PRET),
            Tuple.Create(Of String, String, String, Func(Of String, Boolean))("T_PInv", "PInvNo", "T_PInvGRDetail", AddressOf trn.DELETE_PINV),
            Tuple.Create(Of String, String, String, Func(Of String, Boolean))("T_DN", "DNNo", "T_DN", AddressOf trn.DELETE_DN)}
        For Each c In lstCases
            ' The posted row comes first, then the draft, each under its own number.
            For Each intPosted As Integer In {1, 0}
                ' The number is the tag plus "-1" or "-0", so each row belongs to this test alone.
                Dim strNo As String = m_strTag & "-" & intPosted
                ' The rows are bare, holding only the key and StsPosted, so the rule is tested
                ' apart from any other column.
                Dim strSQL As String = "INSERT INTO " & c.Item1 & " (" & c.Item2 & ", StsPosted) VALUES (" & pc_StrToSQL(strNo) & ", " & intPosted & ")"
                ' Where the header and line tables differ, a line row with the same key is added
                ' so the delete has lines to remove.
                If c.Item3 <> c.Item1 Then strSQL &= SQL_DELI & "INSERT INTO " & c.Item3 & " (" & c.Item2 & ") VALUES (" & pc_StrToSQL(strNo) & ")"
                Assert.True(da_ExecSQL(strSQL))
                ' pc_CheckPosted must report the row as posted exactly when StsPosted is 1.
                Assert.Equal(intPosted = 1, pc_CheckPosted(c.Item1, c.Item2, strNo, False))
                ' The delete method returns True only for the draft.
                Assert.Equal(intPosted = 0, c.Item4(strNo))
                ' After the attempt, a posted header and its line are still there (count 1), and a
                ' draft's header and line are gone (count 0).
                Assert.Equal(intPosted, CInt(Scalar("SELECT COUNT(*) FROM " & c.Item1 & " WHERE " & c.Item2 & "=" & pc_StrToSQL(strNo))))
                Assert.Equal(intPosted, CInt(Scalar("SELECT COUNT(*) FROM " & c.Item3 & " WHERE " & c.Item2 & "=" & pc_StrToSQL(strNo))))
            Next
        Next
    End Sub

    <Fact>
    Public Sub ReceiptsCountAgainstThePOUntilEverythingIsReceived()
        Dim strItem As String = NewItem("A")
        Dim strPONo As String = SavePO(strItem, 10)
        ' A draft receipt of 4 BOX against the 10-BOX order.
        Dim strGR1 As String = Receive(strPONo, strItem, 4, False)
        ' Unposted receipts count too, so two drafts cannot take more than the order.
        Assert.Equal(6.0, CDbl(trn.GET_PO2_GR(strPONo, strItem, "").Tables(0).Rows(0)("QTYSISA")))
        ' Editing a receipt, its own quantity is not counted against the order.
        Assert.Equal(10.0, CDbl(trn.GET_GR2(strGR1, strPONo, "", "", False).Tables(0).Rows(0)("QTYSISA")))
        ' The item can also be found by its barcode (frmTrn_GoodRcvDetail.GetItemPOInfo).
        Assert.Equal(strItem, Trim(trn.GET_PO2_GR(strPONo, strItem & "X", strItem & "BC").Tables(0).Rows(0)("ItemID")))

        ' A second draft receipt takes the remaining 6 BOX.
        Dim strGR2 As String = Receive(strPONo, strItem, 6, False)
        ' 4 + 6 = 10, so no line of the order is open any more.
        Assert.Empty(trn.GET_PO2_GR(strPONo, "", "").Tables(0).Rows)
        ' For the second receipt, its own 6 BOX are left out: 10 − 4 = 6 remain available to it.
        Assert.Equal(6.0, CDbl(trn.GET_GR2(strGR2, strPONo, "", "", False).Tables(0).Rows(0)("QTYSISA")))
        ' Both receipts, with and without PO alike, number on in one series per branch and month.
        Assert.Equal({"00001", "00002"}, {Right(strGR1, 5), Right(strGR2, 5)})
        ' A receipt without PO takes the next number in the same series.
        Assert.Equal("00003", Right(Receive("", strItem, 1, False), 5))
    End Sub

    <Fact>
    Public Sub OpenOrderListLeavesOutDraftExpiredClosedAndReceivedSingleDeliveryOrders()
        Dim strItem As String = NewItem("A")
        ' Approved, with partial delivery allowed: StsPartial defaults to 1.
        Dim strPartial As String = SavePO(strItem, 10)
        ' StsPartial 0 makes this a single-delivery order.
        Dim strSingle As String = SavePO(strItem, 10, pi_intPartial:=0)
        ' It expired one day before today.
        Dim strExpired As String = SavePO(strItem, 10, pi_intExpDays:=-1)
        ' This one is closed by hand below.
        Dim strClosed As String = SavePO(strItem, 10)
        Dim dsDraft() As DataSet = NewPO({strItem}, 10, False)
        ' A draft that is never approved.
        Assert.True(trn.INSERT_PO(dsDraft(0), dsDraft(1)))
        ' The draft and the expired order are left out from the start.
        Assert.Equal({strClosed, strPartial, strSingle}.OrderBy(Function(s) s).ToArray, OpenPOs().OrderBy(Function(s) s).ToArray)

        ' 4 of 10 BOX received; a partial-delivery order stays open.
        Receive(strPartial, strItem, 4, True)
        ' After one receipt, the single-delivery order leaves the list although 6 BOX are still
        ' unreceived.
        Receive(strSingle, strItem, 4, True)
        ' Closing stamps the given user name and the server time on the order.
        Assert.True(trn.UPDATE_PO_CLOSE("AUTO", pc_GetServerDateTime(), strClosed))
        Assert.Equal({strPartial}, OpenPOs())
        Assert.Equal("AUTO", Trim(trn.GET_PO1(, , strClosed).Tables(0).Rows(0)("ClosedUser")))
    End Sub

    <Fact>
    Public Sub InvoicingPartOfAReceiptLeavesTheRestToInvoice()
        Dim strItem As String = NewItem("A")
        Dim strGRNo As String = Receive(SavePO(strItem, 10), strItem, 10, True)
        ' Invoice 6 of the receipt's 10 BOX.
        Invoice({strGRNo}, {}, False, 6)
        Assert.Equal(1, CInt(StsPInv("T_GR", "GRNo", strGRNo)))
        ' The receipt is flagged invoiced yet still offered, since part of it is left.
        Assert.Equal({strGRNo}, Invoiceable())
        ' Called with True as its last argument, GET_GR2 reads what is still left to invoice.
        Dim drLeft As DataRow = trn.GET_GR2(strGRNo, "", "", "", True).Tables(0).Rows(0)
        ' 10 − 6 = 4 BOX left, worth 4 × 12,000 = 48,000.
        Assert.Equal({4.0, 48000.0}, {CDbl(drLeft("Qty")), CDbl(drLeft("SubTotal"))})
    End Sub

    <Fact>
    Public Sub AReceiptInvoicedInTwoPartsIsNoLongerInvoiceable()
        Dim strItem As String = NewItem("A")
        Dim strGRNo As String = Receive(SavePO(strItem, 10), strItem, 10, True)
        Invoice({strGRNo}, {}, False, 6)
        ' 6 + 4 = 10, so the whole receipt has now been invoiced.
        Invoice({strGRNo}, {}, False, 4)
        Assert.Empty(Invoiceable())
    End Sub

    <Fact>
    Public Sub DeletingADraftReturnReleasesItsReceipt()
        Dim strItem As String = NewItem("A")
        Dim strGRNo As String = Receive(SavePO(strItem, 10), strItem, 5, True)
        ' A draft return of 1 BOX, which flags its receipt.
        Dim strPRet As String = ReturnGoods(strGRNo, strItem, 1, False)
        ' A draft return can be deleted, and deleting it clears the receipt's flag.
        Assert.True(trn.DELETE_PRET(strPRet))
        Assert.Equal(0, CInt(Scalar("SELECT StsPReturn FROM T_GR WHERE GRNo=" & pc_StrToSQL(strGRNo))))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM T_PurchaseReturnDetail WHERE PRetNo=" & pc_StrToSQL(strPRet))))
        ' Stock is still the receipt's 60 PCS. The draft never moved stock, so deleting it changes
        ' none.
        Assert.Equal(60.0, CDbl(Stock(strItem)("QtyAfter")))
    End Sub
#End Region

#Region "Documents as the detail forms save them"
    ''' <summary>frmTrn_PODetail.SaveData: one line per item at 12,000 a BOX, tax 10%.</summary>
    Private Function NewPO(ByVal pi_strItems() As String, ByVal pi_dblQty As Double, ByVal pi_blnPosted As Boolean, Optional ByVal pi_strPONo As String = Nothing,
                           Optional ByVal pi_intPartial As Integer = 1, Optional ByVal pi_intExpDays As Integer = 30) As DataSet()
        ' With no number given, a fresh one is drawn. An edit passes the saved number so UPDATE_PO
        ' finds the row.
        Dim strNo As String = If(pi_strPONo, DocNo("T_PO", "PONo", "-PO-"))
        ' For example, 2 items × 5 BOX × 12,000 = 120,000, tax 12,000 and final total 132,000.
        Dim dblTotal As Double = pi_strItems.Length * pi_dblQty * PRICE_BOX
        ' Column names and values are paired by position. Discounts are 0 and TaxRate is 10, so
        ' the tax is a tenth of the total and the final total is 1.1 times it.
        Dim dsHead As DataSet = Fill("T_PO", "PONo,PODate,ExpDate,DeliveryDate,SupplierID,SupplierName,BranchID,BranchName,DelAddress,StsFreeGoods,StsPartial,TotalTransaction,DiscRate,DiscAmount,DiscAmount1,TaxRate,TaxAmount,FinalTotal,Remark,StsPosted,StsActive,EntryUser,EntryDate,UpdateUser,UpdateDate,PostedUser,PostedDate,ClosedUser,ClosedDate",
                                     {strNo, m_dtToday, m_dtToday.AddDays(pi_intExpDays), m_dtToday, m_strSupp, "SUPPLIER", G_strBranchID, G_strBranchNm, "", 0, pi_intPartial, dblTotal, 0, 0, 0, 10, dblTotal / 10, dblTotal * 1.1, "",
                                      If(pi_blnPosted, 1, 0), 1, UserID, Now, UserID, Now, UserID, Now, UserID, Now})
        ' An empty line template; line rows are copied into it.
        Dim dsLines As DataSet = pc_GetDSTemplate("T_PODetail")
        For Each strItem As String In pi_strItems
            ' Each line is built as a one-row Fill of the same template and its ItemArray is
            ' copied, so the columns line up by position.
            dsLines.Tables(0).Rows.Add(Fill("T_PODetail", "PONo,ItemID,ItemName,UOM,Qty,Price,DiscRate1,DiscRate2,DiscAmount,SubTotal",
                                            {strNo, strItem, "ITEM " & strItem, "BOX", pi_dblQty, PRICE_BOX, 0, 0, 0, pi_dblQty * PRICE_BOX}).Tables(0).Rows(0).ItemArray)
        Next
        ' The header set comes first and the lines second, the order INSERT_PO and UPDATE_PO take
        ' them in.
        Return {dsHead, dsLines}
    End Function

    ''' <summary>An approved order of one item.</summary>
    Private Function SavePO(ByVal pi_strItem As String, ByVal pi_dblQty As Double, Optional ByVal pi_intPartial As Integer = 1, Optional ByVal pi_intExpDays As Integer = 30) As String
        ' Posted is ticked at the first save, so the order is approved at once.
        Dim ds() As DataSet = NewPO({pi_strItem}, pi_dblQty, True, Nothing, pi_intPartial, pi_intExpDays)
        Assert.True(trn.INSERT_PO(ds(0), ds(1)))
        Return ds(0).Tables(0).Rows(0)("PONo")
    End Function

    ''' <summary>
    ''' frmTrn_GoodRcvDetail (pi_strPONo given) or frmTrn_GoodRcvNoPODetail (empty: a consignment
    ''' receipt with its branch line) in Add; with pi_blnPost then in Edit with Posted ticked.
    ''' </summary>
    Private Function Receive(ByVal pi_strPONo As String, ByVal pi_strItem As String, ByVal pi_dblQty As Double, ByVal pi_blnPost As Boolean,
                             Optional ByVal pi_dblPrice As Double = PRICE_BOX) As String
        ' Receipts with and without PO draw from the same "-GR-" series.
        Dim strNo As String = DocNo("T_GR", "GRNo", "-GR-")
        Dim ds() As DataSet = NewReceipt(strNo, pi_strPONo, pi_strItem, pi_dblQty, pi_dblPrice)
        ' The third set is Nothing for a receipt against a PO.
        Assert.True(trn.INSERT_GR(ds(0), ds(1), ds(2)))
        ' Posting is a second save, done by PostReceipt.
        If pi_blnPost Then PostReceipt(strNo)
        Return strNo
    End Function

    Private Function NewReceipt(ByVal pi_strNo As String, ByVal pi_strPONo As String, ByVal pi_strItem As String, ByVal pi_dblQty As Double, ByVal pi_dblPrice As Double) As DataSet()
        ' For example, 4 BOX × 12,000 = 48,000, with tax of 4,800 and a final total of 52,800.
        Dim dblTotal As Double = pi_dblQty * pi_dblPrice
        ' An empty PO number selects a consignment receipt without PO.
        Dim intCons As Integer = If(pi_strPONo = "", 1, 0)
        ' StsPReturn, StsPInv and StsPosted all start at 0. Posting is set afterwards by
        ' MarkPosted.
        Dim dsHead As DataSet = Fill("T_GR", "GRNo,GRDate,SupplierID,SupplierName,BranchID,BranchName,PONo,RefNo,DeliveryBy,VehicleNo,ReceiveBy,Remark,Consigment,TotalTransaction,DiscRate,DiscAmount,DiscAmount1,TaxRate,TaxAmount,FinalTotal,StsActive,StsPReturn,StsPInv,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate,PostedUser,PostedDate",
                                     {pi_strNo, m_dtToday, m_strSupp, "SUPPLIER", G_strBranchID, G_strBranchNm, pi_strPONo, "SJ-1", "DRIVER", "B 1234", "RECEIVER", "", intCons, dblTotal, 0, 0, 0, 10, dblTotal / 10, dblTotal * 1.1, 1, 0, 0, 0, UserID, Now, UserID, Now, UserID, Now})
        ' Only a receipt against a PO gets PODate. A consignment receipt instead gets a window
        ' from today to one month ahead.
        If pi_strPONo <> "" Then
            dsHead.Tables(0).Rows(0)("PODate") = m_dtToday
        Else
            dsHead.Tables(0).Rows(0)("ConsBeginDate") = m_dtToday
            dsHead.Tables(0).Rows(0)("ConsEndDate") = m_dtToday.AddMonths(1)
        End If
        Dim dsLine As DataSet = Fill("T_GRDetail", "GRNo,ItemID,ItemName,UOM,Qty,Price,DiscRate1,DiscRate2,DiscAmount,SubTotal,ExpireDate",
                                     {pi_strNo, pi_strItem, "ITEM " & pi_strItem, "BOX", pi_dblQty, pi_dblPrice, 0, 0, 0, dblTotal, m_dtToday.AddYears(1)})
        ' The empty template is used when no branch line is needed.
        Dim dsCons As DataSet = pc_GetDSTemplate("T_GRDetailCons")
        If intCons = 1 Then dsCons = Fill("T_GRDetailCons", "GRNo,ItemID,ItemName,UOM,Qty,Price,SubTotal,BranchID,BranchName",
                                          {pi_strNo, pi_strItem, "ITEM " & pi_strItem, "BOX", pi_dblQty, pi_dblPrice, dblTotal, G_strBranchID, G_strBranchNm})
        ' The third set exists only for a receipt without PO.
        Return {dsHead, dsLine, If(pi_strPONo = "", dsCons, Nothing)}
    End Function

    ''' <summary>The receipt as stored, saved again in Edit with Posted ticked.</summary>
    Private Sub PostReceipt(ByVal pi_strGRNo As String)
        ' GET_GR1 with only the number finds the stored header.
        Dim drHead As DataRow = trn.GET_GR1("", "", pi_strGRNo).Tables(0).Rows(0)
        ' Only the first line is read. That covers every receipt built here, since each has one
        ' line.
        Dim drLine As DataRow = trn.GET_GR2(pi_strGRNo).Tables(0).Rows(0)
        ' PONo is read with & "" and trimmed, so a receipt without PO is rebuilt as consignment,
        ' branch line included.
        Dim ds() As DataSet = NewReceipt(pi_strGRNo, Trim(drHead("PONo") & ""), Trim(drLine("ItemID")), CDbl(drLine("Qty")), CDbl(drLine("Price")))
        MarkPosted(ds(0))
        ' The cost comes from SubTotal, and sign +1 brings stock in.
        Dim dsPost() As DataSet = StockPost(pi_strGRNo, "GOODS RECEIVE", ds(1).Tables(0), "SubTotal", 1)
        ' UPDATE_GR takes the header, lines and branch lines, plus both posting sets.
        Assert.True(trn.UPDATE_GR(ds(0), ds(1), ds(2), dsPost(0), dsPost(1)))
    End Sub

    ''' <summary>frmTrn_PurchReturnDetail in Add (and with pi_blnPost then in Edit with Posted ticked).</summary>
    Private Function ReturnGoods(ByVal pi_strGRNo As String, ByVal pi_strItem As String, ByVal pi_dblQty As Double, ByVal pi_blnPost As Boolean) As String
        ' Returns number in the branch's "-PR-" series.
        Dim strNo As String = DocNo("T_PurchaseReturn", "PRetNo", "-PR-")
        ' A return is always saved as a draft first.
        Dim ds() As DataSet = NewReturn(strNo, pi_strGRNo, pi_strItem, pi_dblQty, False)
        Assert.True(trn.INSERT_PRET(ds(0), ds(1)))
        If pi_blnPost Then PostReturn(strNo, pi_strGRNo, pi_strItem, pi_dblQty)
        Return strNo
    End Function

    Private Sub PostReturn(ByVal pi_strNo As String, ByVal pi_strGRNo As String, ByVal pi_strItem As String, ByVal pi_dblQty As Double)
        Dim ds() As DataSet = NewReturn(pi_strNo, pi_strGRNo, pi_strItem, pi_dblQty, True)
        ' The cost comes from DetailAmount, and sign −1 takes stock out at 12,000 a BOX.
        Dim dsPost() As DataSet = StockPost(pi_strNo, "PURCHASE RETURN", ds(1).Tables(0), "DetailAmount", -1)
        ' Filled posting sets make this edit post the return.
        Assert.True(trn.UPDATE_PRET(ds(0), ds(1), dsPost(0), dsPost(1)))
    End Sub

    Private Function NewReturn(ByVal pi_strNo As String, ByVal pi_strGRNo As String, ByVal pi_strItem As String, ByVal pi_dblQty As Double, ByVal pi_blnPosted As Boolean) As DataSet()
        ' The return is always priced at PRICE_BOX, whatever price the receipt used.
        Dim dblTotal As Double = pi_dblQty * PRICE_BOX
        Dim dsHead As DataSet = Fill("T_PurchaseReturn", "PRetNo,PRetDate,SupplierID,SupplierName,BranchID,BranchName,GRNo,GRDate,Remark,TotalTransaction,DiscRate,DiscAmount,DiscAmount1,TaxRate,TaxAmount,FinalAmount,StsActive,StsPInv,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate,PostedUser,PostedDate",
                                     {pi_strNo, m_dtToday, m_strSupp, "SUPPLIER", G_strBranchID, G_strBranchNm, pi_strGRNo, m_dtToday, "", dblTotal, 0, 0, 0, 0, 0, dblTotal, 1, 0, 0, UserID, Now, UserID, Now, UserID, Now})
        ' Only the posting save stamps the header as posted.
        If pi_blnPosted Then MarkPosted(dsHead)
        Dim dsLine As DataSet = Fill("T_PurchaseReturnDetail", "PRetNo,ItemID,ItemName,UOM,Qty,Price,DiscRate,DiscAmount,DetailAmount",
                                     {pi_strNo, pi_strItem, "ITEM " & pi_strItem, "BOX", pi_dblQty, PRICE_BOX, 0, 0, dblTotal})
        Return {dsHead, dsLine}
    End Function

    ''' <summary>
    ''' frmTrn_PurchInvDetail in Add: the receipts (GetGRInfoMultiPle) and returns (GetPRetInfo) as
    ''' the form reads them, each receipt line invoiced in full or pi_dblQty of it.
    ''' </summary>
    Private Function Invoice(ByVal pi_strGRNos() As String, ByVal pi_strPRetNos() As String, ByVal pi_blnPosted As Boolean, Optional ByVal pi_dblQty As Double = -1) As String
        ' Invoice number in the branch's "-PI-" series.
        Dim strNo As String = DocNo("T_PInv", "PInvNo", "-PI-")
        ' Four empty templates: receipt links and their lines, and return links and their lines.
        Dim dsGR As DataSet = pc_GetDSTemplate("T_PInvGR"), dsGRLine As DataSet = pc_GetDSTemplate("T_PInvGRDetail")
        Dim dsRet As DataSet = pc_GetDSTemplate("T_PInvReturn"), dsRetLine As DataSet = pc_GetDSTemplate("T_PInvReturnDetail")
        Dim dblGR As Double, dblRet As Double
        For Each strGR As String In pi_strGRNos
            ' GET_GR1 with this set of arguments reads the receipt as the invoice picks it up. Row
            ' 0 is the receipt.
            Dim r As DataRow = trn.GET_GR1("", "", strGR, "", m_strSupp, "", "", 1, "", "", 1, "", True, False).Tables(0).Rows(0)
            dsGR.Tables(0).Rows.Add(Fill("T_PInvGR", "PInvNo,GRNo,GRDate,BranchID,BranchName,RefNo,DeliveryBy,VehicleNo,ReceiveBy,Remark,StsTaxInclude,TotalTransaction,DiscRate,DiscAmount,DiscAmount1,TaxRate,TaxAmount,FinalTotal",
                {strNo, strGR, r("GRDate"), r("BranchID"), r("BranchName"), r("RefNo"), r("DeliveryBy"), r("VehicleNo"), r("ReceiveBy"), r("Remark"), 0, r("TotalTransaction"), r("DiscRate"), r("DiscAmount"), r("DiscAmount1"), r("TaxRate"), r("TaxAmount"), r("FinalTotal")}).Tables(0).Rows(0).ItemArray)
            ' Called with True as its last argument, GET_GR2 gives what is still to invoice. After
            ' 6 of 10 BOX are invoiced, a second call sees 4.
            For Each l As DataRow In trn.GET_GR2(strGR, "", "", "", True).Tables(0).Rows
                ' −1 invoices the whole remaining line. Any other value invoices that much of each
                ' line.
                Dim dblQty As Double = If(pi_dblQty < 0, CDbl(l("Qty")), pi_dblQty)
                dsGRLine.Tables(0).Rows.Add(Fill("T_PInvGRDetail", "PInvNo,GRNo,ItemID,ItemName,UOM,Qty,Price,DiscRate1,DiscRate2,DiscAmount,Total",
                    {strNo, strGR, Trim(l("ItemID")), l("ItemName"), l("UOM"), dblQty, l("Price"), l("DiscRate1"), l("DiscRate2"), l("DiscAmount"), dblQty * l("Price")}).Tables(0).Rows(0).ItemArray)
                ' For example, 10 × 12,000 + 2 × 12,000 = 144,000 over two receipts.
                dblGR += dblQty * l("Price")
            Next
        Next
        For Each strRet As String In pi_strPRetNos
            ' The return header, read with its own set of filter arguments.
            Dim r As DataRow = trn.GET_PRET1("", "", strRet, "", m_strSupp, "", "", 1, 0, 1, False).Tables(0).Rows(0)
            dsRet.Tables(0).Rows.Add(Fill("T_PInvReturn", "PInvNo,PRetNo,PRetDate,BranchID,BranchName,GRNo,GRDate,Remark,Amount,DiscRate,DiscAmount,DiscAmount1,TaxRate,TaxAmount,FinalTotal",
                {strNo, strRet, r("PRetDate"), r("BranchID"), r("BranchName"), r("GRNo"), r("GRDate"), r("Remark"), r("TotalTransaction"), r("DiscRate"), r("DiscAmount"), r("DiscAmount1"), r("TaxRate"), r("TaxAmount"), r("FinalAmount")}).Tables(0).Rows(0).ItemArray)
            For Each l As DataRow In trn.GET_PRET2(strRet).Tables(0).Rows
                ' The line total is the return line's stored DetailAmount.
                dsRetLine.Tables(0).Rows.Add(Fill("T_PInvReturnDetail", "PInvNo,PRetNo,ItemID,ItemName,UOM,Qty,Price,DiscRate,DiscAmount,Total",
                    {strNo, strRet, Trim(l("ItemID")), l("ItemName"), l("UOM"), l("Qty"), l("Price"), l("DiscRate"), l("DiscAmount"), l("DetailAmount")}).Tables(0).Rows(0).ItemArray)
            Next
            ' The return total comes from the header's TotalTransaction, not from the lines.
            dblRet += CDbl(r("TotalTransaction"))
        Next
        ' The amount to pay is receipts − returns, for example 144,000 − 12,000 = 132,000, stored
        ' in both FinalAmountPInv and FinalAmount. FinalAmountDN starts at 0, with no tax,
        ' discount or charges.
        Dim dsHead As DataSet = Fill("T_PInv", "PInvNo,PInvDate,SupplierID,SupplierName,BranchID,BranchName,NoInvSupplier1,NoInvTax,TermOfPayment,TotalTransactionGR,TotalTransactionPRet,MailerRefNo,MailerBillNo,BankID,DiscRate,DiscAmount,TaxRate,TaxAmount,PPHRate,PPHAmount,MailerCharge,BankCharge,FinalAmountPInv,FinalAmountDN,FinalAmount,Remark,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate,PostedUser,PostedDate",
                                     {strNo, m_dtToday, m_strSupp, "SUPPLIER", G_strBranchID, G_strBranchNm, "INV-1", "TAX-1", "30", dblGR, dblRet, "", "", "", 0, 0, 0, 0, 0, 0, 0, 0, dblGR - dblRet, 0, dblGR - dblRet, "", If(pi_blnPosted, 1, 0), UserID, Now, UserID, Now, UserID, Now})
        ' One INSERT_PINV call saves the header and all four sets.
        Assert.True(trn.INSERT_PINV(dsHead, dsGR, dsGRLine, dsRet, dsRetLine))
        Return strNo
    End Function

    ''' <summary>frmTrn_DebitNoteDetail.SaveData.</summary>
    Private Function NewDN(ByVal pi_strNo As String, ByVal pi_strPInvNo As String, ByVal pi_dblAmount As Double, ByVal pi_blnPosted As Boolean) As DataSet
        ' Insert and update take the same one-table set. Only StsPosted differs between a draft
        ' and a posted save.
        Return Fill("T_DN", "DNNo,DNDate,SupplierID,SupplierName,PInvNo,PInvDate,Amount,Remark,StsPosted,EntryUser,EntryDate,UpdateUser,UpdateDate,PostedUser,PostedDate",
                    {pi_strNo, m_dtToday, m_strSupp, "SUPPLIER", pi_strPInvNo, m_dtToday, pi_dblAmount, "", If(pi_blnPosted, 1, 0), UserID, Now, UserID, Now, UserID, Now})
    End Function

    ''' <summary>The ticked returns as frmNotaRetur.SaveData hands them on.</summary>
    Private Function PRetList(ParamArray pi_strNos() As String) As DataSet
        ' A plain one-column table, not a template: only PRetNo is handed on.
        Dim ds As New DataSet
        ds.Tables.Add()
        ds.Tables(0).Columns.Add("PRetNo", GetType(String))
        For Each s As String In pi_strNos
            ds.Tables(0).Rows.Add(s)
        Next
        Return ds
    End Function

    ''' <summary>frmSearch_PO as frmTrn_GoodRcvDetail opens it.</summary>
    Private Function OpenPOs() As List(Of String)
        ' Lists this supplier's orders for this branch that can still be received, by PONo.
        Return Column(trn.GET_PO1("", "", "", m_strSupp, G_strBranchID, "1", "", "1", True), "PONo")
    End Function

    ''' <summary>The receipt lists (frmTrn_GoodRcv: "0", frmTrn_GoodRcvNoPO: "1").</summary>
    Private Function ReceiptList(ByVal pi_strType As String) As List(Of String)
        ' GET_GR1's type argument picks the list: "0" for receipts against a PO, "1" for receipts
        ' without.
        Return Column(trn.GET_GR1("", "", "", "", m_strSupp, "", "", "", "", "", "", pi_strType, False, False), "GRNo")
    End Function

    ''' <summary>frmSearch_GRMulti as frmTrn_PurchInvDetail opens it.</summary>
    Private Function Invoiceable() As String()
        ' Sorted by GR number, so it compares equal to arrays written in numbering order.
        Return Column(trn.GET_GR1("", "", "", "", m_strSupp, G_strBranchID, "", "1", "", "", "1", "", True), "GRNo").OrderBy(Function(s) s).ToArray
    End Function

    Private Function NRReturns(ByVal pi_strStatus As String, ByVal pi_strNRID As String) As List(Of String)
        ' The status is "New", "Save" or "Posted"; the latter two are read for the given NRID.
        Return Column(trn.GET_PRETNO(m_strSupp, pi_strStatus, pi_strNRID), "PRetNo")
    End Function

    Private Function StsPInv(ByVal pi_strTable As String, ByVal pi_strField As String, ByVal pi_strNo As String) As Object
        ' Returns the raw value, which callers convert with CInt.
        Return Scalar("SELECT StsPInv FROM " & pi_strTable & " WHERE " & pi_strField & "=" & pc_StrToSQL(pi_strNo))
    End Function
#End Region

#Region "Test data"
    ''' <summary>An item of status STOCK in PCS, ordered in BOX of 12, priced at the branch.</summary>
    Private Function NewItem(ByVal pi_strSuffix As String) As String
        ' The ID is the tag plus the suffix, so each item is this test's own.
        Dim strID As String = m_strTag & pi_strSuffix
        ' Base unit PCS and order unit BOX, with factors 12 and 1, and barcode ID plus "BC".
        ' Branch cost starts at 0 with a selling price of 1,500, so the first posted receipt sets
        ' the cost.
        Assert.True(da_ExecSQL("INSERT INTO I_Item (ItemId, ItemName, BaseUOM, UOMOrder, StatusItem, Active, StsPO, BOM, MainSupplierId, Barcode1) VALUES (" &
                               pc_StrToSQL(strID) & ", " & pc_StrToSQL("ITEM " & strID) & ", 'PCS', 'BOX', 'STOCK', 1, 1, 0, " & pc_StrToSQL(m_strSupp) & ", " & pc_StrToSQL(strID & "BC") & ")" & SQL_DELI &
                               "INSERT INTO I_ItemUnit (ItemId, UOM, Factor) VALUES (" & pc_StrToSQL(strID) & ", 'BOX', 12)" & SQL_DELI &
                               "INSERT INTO I_ItemUnit (ItemId, UOM, Factor) VALUES (" & pc_StrToSQL(strID) & ", 'PCS', 1)" & SQL_DELI &
                               "INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice) VALUES (" & pc_StrToSQL(strID) & ", " & pc_StrToSQL(G_strBranchID) & ", 0, 1500)"))
        Return strID
    End Function

    Private Function DocNo(ByVal pi_strTable As String, ByVal pi_strField As String, ByVal pi_strCode As String) As String
        ' The prefix is branch ID, then code, then the server's yyMM.
        Dim strPrefix As String = G_strBranchID & pi_strCode & Format(pc_GetServerDateTime(), "yyMM")
        ' pc_GetTableAutoNo appends the next five-digit number for that prefix, so a new branch
        ' starts at 00001.
        Return strPrefix & pc_GetTableAutoNo(pi_strTable, pi_strField, 5, strPrefix)
    End Function

    ''' <summary>The table's template (pc_GetDSTemplate, as the forms take it) with one row per value list.</summary>
    Private Function Fill(ByVal pi_strTable As String, ByVal pi_strCols As String, ParamArray pi_objRows()() As Object) As DataSet
        ' The same template the save calls expect. Columns that are not named keep whatever a new
        ' row holds.
        Dim ds As DataSet = pc_GetDSTemplate(pi_strTable)
        ' Names are split on commas without trimming, so the list must have no spaces.
        Dim strCols() As String = pi_strCols.Split(","c)
        For Each objRow() As Object In pi_objRows
            Dim dr As DataRow = ds.Tables(0).NewRow
            For i As Integer = 0 To strCols.Length - 1
                ' Values are taken by position, so each value list needs at least as many entries
                ' as there are names.
                dr(strCols(i)) = objRow(i)
            Next
            ds.Tables(0).Rows.Add(dr)
        Next
        Return ds
    End Function

    ''' <summary>
    ''' Stamps the first header row in place. The caller's set is changed and nothing is returned.
    ''' </summary>
    Private Sub MarkPosted(ByVal pi_dsHead As DataSet)
        With pi_dsHead.Tables(0).Rows(0)
            .Item("StsPosted") = 1
            .Item("PostedUser") = UserID
            .Item("PostedDate") = Now
        End With
    End Sub

    ''' <summary>The R_Transaction and R_StockMovement sets for the document lines, at their line cost.</summary>
    Private Function StockPost(ByVal pi_strNo As String, ByVal pi_strType As String, ByVal pi_dtLines As DataTable, ByVal pi_strAmountCol As String, ByVal pi_intSign As Integer) As DataSet()
        ' The cost table handed to FILL_STOCKPOST, with one row per document line.
        Dim dt As New DataTable
        dt.Columns.Add("ItemID", GetType(String)) : dt.Columns.Add("ItemName", GetType(String)) : dt.Columns.Add("Qty", GetType(Double))
        dt.Columns.Add("UOM", GetType(String)) : dt.Columns.Add("COGS", GetType(Double))
        For Each dr As DataRow In pi_dtLines.Rows
            ' COGS per document unit, rounded to a whole number. For example, 48,000 / 4 = 12,000
            ' a BOX, or 36,000 / 2 = 18,000 for the dearer receipt.
            dt.Rows.Add(dr("ItemID"), dr("ItemName"), dr("Qty"), dr("UOM"), Math.Round(CDbl(dr(pi_strAmountCol)) / CDbl(dr("Qty"))))
        Next
        ' Empty templates that FILL_STOCKPOST fills in place.
        Dim dsPost() As DataSet = {pc_GetDSTemplate("R_Transaction"), pc_GetDSTemplate("R_StockMovement")}
        ' Sign +1 for receipts and −1 for returns. Each row takes today's date and this test's
        ' branch.
        Assert.True(trn.FILL_STOCKPOST(pi_strNo, m_dtToday, pi_strType, G_strBranchID, G_strBranchNm, "", dt, pi_intSign, dsPost(0), dsPost(1)))
        Return dsPost
    End Function

    Private Function Column(ByVal pi_ds As DataSet, ByVal pi_strCol As String) As List(Of String)
        Dim lst As New List(Of String)
        For Each dr As DataRow In pi_ds.Tables(0).Rows
            ' & "" turns a null into "", then the value is trimmed.
            lst.Add(Trim(dr(pi_strCol) & ""))
        Next
        Return lst
    End Function

    Private Function Stock(ByVal pi_strItem As String) As DataRow
        ' The item's latest stock movement at this test's branch.
        Dim ds As DataSet = New clsSystem().GET_LASTSTOCKMOVEMENT(G_strBranchID, pi_strItem, False)
        ' Fails the test at once when the item has no movement yet.
        Assert.NotEmpty(ds.Tables(0).Rows)
        Return ds.Tables(0).Rows(0)
    End Function
#End Region
End Class
