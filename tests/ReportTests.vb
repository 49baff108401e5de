Imports System.Globalization

''' <summary>
''' Reports jobs: stock on hand, stock card, the POS sales reports, fast/slow moving, waste, sales
''' margin, out of stock and the supplier service level. Each test makes branches, items, receipts
''' and stock movements of its own (keys carry a tag of the test) and calls the clsReport query the
''' report form calls, with the arguments that form passes; the job tests then fill the form's report
''' document with the rows, as its Print does.
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' Shared by all instances and bumped atomically in each constructor, so two instances built in
    ''' the same millisecond still get different tags.
    ''' </summary>
    Private Shared s_intSeq As Integer
    ''' <summary>
    ''' Prefix of every key the helpers create (branches, items, categories, documents, suppliers).
    ''' It is built once per instance, so each test's rows stay apart from other tests' rows and
    ''' from the seeded data. That is why assertions can compare exact row lists.
    ''' </summary>
    Private ReadOnly m_strTag As String
    ''' <summary>
    ''' The global head-office flag as found before the test. The constructor forces store mode and
    ''' Dispose writes this value back, so a test that switches to head office does not leave that
    ''' setting behind.
    ''' </summary>
    Private ReadOnly m_blnHeadOffice As Boolean
    ''' <summary>
    ''' Year of the server clock, not the local one, so every test date falls in the year the server
    ''' reports.
    ''' </summary>
    Private ReadOnly m_intYear As Integer
    ''' <summary>A day of the server's current year: the stock reports read this year's tables for it.</summary>
    Private ReadOnly m_dtDay As Date
    ''' <summary>
    ''' One report query object per test instance, called with the same methods the report forms
    ''' use.
    ''' </summary>
    Private ReadOnly rpt As New clsReport
    ''' <summary>
    ''' Running document counter shared by Sale and Move so transaction numbers never repeat within
    ''' a test. SaleReturn reads it right after calling Sale to find the receipt Sale just wrote.
    ''' </summary>
    Private m_intDoc As Integer

    ''' <summary>
    ''' xUnit builds a fresh instance per test, so this runs before each test. It connects, switches
    ''' to store mode, makes the tag, then creates category types 1 and 2 and categories 1 and 2 for
    ''' NewItem to point at.
    ''' </summary>
    Public Sub New()
        Database.Connect()
        m_blnHeadOffice = G_isHeadOffice
        ' Store mode is the state every test starts from; tests that need head office set the flag
        ' themselves.
        G_isHeadOffice = False
        ' Time to the millisecond plus the counter. For example, at 15:30:12.045 with counter 3
        ' the tag is "R1530120453".
        m_strTag = "R" & Format(Now, "HHmmssfff") & Threading.Interlocked.Increment(s_intSeq)
        m_intYear = Year(pc_GetServerDateTime())
        ' June 10 leaves room on both sides: tests reach 40 days back (May 1) and 30 days ahead
        ' (July 10) without leaving the year.
        m_dtDay = New Date(m_intYear, 6, 10)
        ' Category n belongs to type n, so a type filter on T2 and a category filter on C2 select
        ' the same items.
        For Each strCat As String In {"1", "2"}
            Insert("I_ItemCategoryType", "CategoryType, CategoryTypeName", m_strTag & "T" & strCat, "TYPE " & strCat)
            Insert("I_ItemCategory", "CategoryID, CategoryName, CategoryType", m_strTag & "C" & strCat, "CAT " & strCat, m_strTag & "T" & strCat)
        Next
    End Sub

    ''' <summary>
    ''' Runs after each test and restores only the flag; the inserted rows stay in the database,
    ''' kept apart by the tag.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        G_isHeadOffice = m_blnHeadOffice
    End Sub

#Region "Stock"
    ''' <summary>
    ''' Item A gets a GR of 100, then a posted POS of 30 leaves 70; the unposted waste and the later
    ''' GR must not count. The sale of 30 inside the window gives 30 / 30 = 1 a day, so cover days
    ''' are 70 / 1 = 70. The sale of 15 forty days back is outside. Item B has stock but no sales,
    ''' so both figures are 0, and the SERVICE item is left out.
    ''' </summary>
    <Fact>
    Public Sub StockOnHandFormGivesTheLastPostedStockAndItsCoverDays()
        Dim strB As String = NewBranch("S")
        Dim strA As String = NewItem("A"), strI As String = NewItem("B"), strSvc As String = NewItem("V", , "SERVICE")
        Move(strB, strA, m_dtDay.AddDays(-20), "GR", 100, 100)
        Move(strB, strA, m_dtDay.AddDays(-5), "POS", -30, 70) : Sale(strB, m_dtDay.AddDays(-5), strA, 30, 1500)
        Sale(strB, m_dtDay.AddDays(-40), strA, 15, 1500)                       ' before the 30 days of the average
        Move(strB, strA, m_dtDay.AddDays(-1), "WASTE", -10, 60, 0)             ' not posted
        Move(strB, strA, m_dtDay.AddDays(1), "GR", 50, 120)                    ' after the date
        Move(strB, strI, m_dtDay.AddDays(-20), "GR", 10, 10)
        Move(strB, strSvc, m_dtDay.AddDays(-20), "GR", 5, 5)                   ' not a stock item

        ' frmRpt_StockOnHand passes its date picker (the server time) and orders by cover days.
        Dim dt As DataTable = rpt.GET_STOCKONHAND(m_dtDay.AddHours(15.5), strB, "", "SCD DESC, AvgSales", 1000).Tables(0)
        ' Sorting by cover days descending puts A (70) ahead of B (0).
        Assert.Equal({strA, strI}, Col(dt, "ItemId"))
        AssertRow(dt.Rows(0), "QtyAvailable", 70, "AvgSales", 1, "SCD", 70)
        AssertRow(dt.Rows(1), "QtyAvailable", 10, "AvgSales", 0, "SCD", 0)

        ' Ten days back only the GR of 100 is on or before the date, and the test expects an
        ' average of 0 at that date.
        dt = rpt.GET_STOCKONHAND(m_dtDay.AddDays(-10), strB, strA, "SCD DESC, AvgSales", 100).Tables(0)
        Assert.Equal(1, dt.Rows.Count)
        AssertRow(dt.Rows(0), "QtyAvailable", 100, "AvgSales", 0)
    End Sub

    ''' <summary>
    ''' B1 holds A (100 in, 30 sold, COGS 1000) and Z (5 in, 5 wasted), while B2 holds 20 of A at
    ''' COGS 1300. Shifts without a closing period are recorded for B1 on both movement days.
    ''' </summary>
    <Fact>
    Public Sub StockOnHandReportPerBranchOrConsolidated()
        Dim strB1 As String = NewBranch("S1"), strB2 As String = NewBranch("S2")
        Dim strA As String = NewItem("A"), strZ As String = NewItem("Z", "2")
        Move(strB1, strA, m_dtDay.AddDays(-3), "GR", 100, 100, , , 1000)
        Move(strB1, strA, m_dtDay.AddDays(-2), "POS", -30, 70, , , 1000)
        Move(strB2, strA, m_dtDay.AddDays(-3).AddHours(1), "GR", 20, 20, , , 1300)
        Move(strB1, strZ, m_dtDay.AddDays(-3).AddHours(2), "GR", 5, 5)
        Move(strB1, strZ, m_dtDay.AddDays(-2).AddHours(2), "WASTE", -5, 0)
        Shift(strB1, m_dtDay.AddDays(-3), "1", Nothing) : Shift(strB1, m_dtDay.AddDays(-2), "1", Nothing)
        Dim dsBranch As DataSet = Branches(strB1, strB2)

        ' Print5_StockOnHand: date, branches, report type, category types, categories, items, not zero, all branches, all categories.
        Dim ds As DataSet = rpt.GET_RPT_STOCKONHAND(m_dtDay, dsBranch, 0, "", "", "", False, False, False)
        ' Col joins the named columns, so each expected value is a branch id followed by an item
        ' id.
        Assert.Equal({strB1 & strA, strB1 & strZ, strB2 & strA}, Col(ds.Tables(0), "BranchID", "ItemID"))
        AssertRow(ds.Tables(0).Rows(0), "QtyAvailable", 70, "COGSAfter", 1000)
        ' The report document keeps all three rows it is given.
        Assert.Equal(3, Document(New rptMas_StkOnHand, ds).Rows.Count)

        ' With the not-zero flag set, Z's row at 0 drops out, leaving two.
        Assert.Equal(2, rpt.GET_RPT_STOCKONHAND(m_dtDay, dsBranch, 0, "", "", "", True, False, False).Tables(0).Rows.Count)
        ' Category C2 holds only Z, which only B1 moved.
        Assert.Equal({strZ}, Col(rpt.GET_RPT_STOCKONHAND(m_dtDay, dsBranch, 0, "", InList(m_strTag & "C2"), "", False, False, False).Tables(0), "ItemID"))
        Assert.Equal({strB1 & strA, strB2 & strA}, Col(rpt.GET_RPT_STOCKONHAND(m_dtDay, dsBranch, 0, "", "", InList(strA), False, False, False).Tables(0), "BranchID", "ItemID"))
        ' At day -3 the POS of day -2 has not happened, so B1's A stands at the GR's 100.
        AssertRow(rpt.GET_RPT_STOCKONHAND(m_dtDay.AddDays(-3), dsBranch, 0).Tables(0).Rows(0), "QtyAvailable", 100)

        ' Report type 1 sums the branches into one CONSOLIDATION row per item.
        Dim dt As DataTable = rpt.GET_RPT_STOCKONHAND(m_dtDay, dsBranch, 1, "", "", "", False, False, False).Tables(0)
        Assert.Equal({"CONSOLIDATION" & strA, "CONSOLIDATION" & strZ}, Col(dt, "BranchID", "ItemID"))
        ' 70 units at 1000 in B1 and 20 at 1300 in B2 give (70000 + 26000) / 90 ≈ 1066.67, a
        ' quantity-weighted COGS.
        AssertRow(dt.Rows(0), "QtyAvailable", 90, "COGSAfter", (70 * 1000 + 20 * 1300) / 90)
        ' Z's zero quantity is expected to come with COGS 0.
        AssertRow(dt.Rows(1), "QtyAvailable", 0, "COGSAfter", 0)
    End Sub

    ''' <summary>
    ''' The latest movement is an unposted waste with no shift that day. Both the per-branch and the
    ''' consolidated report must fall back to the GR's 100.
    ''' </summary>
    <Fact>
    Public Sub StockOnHandReportSkipsAnUnpostedLatestMovement()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A")
        Move(strB, strA, m_dtDay.AddDays(-3), "GR", 100, 100)
        Move(strB, strA, m_dtDay.AddDays(-1), "WASTE", -10, 90, 0)             ' not posted, no shift

        AssertRow(rpt.GET_RPT_STOCKONHAND(m_dtDay, Branches(strB), 0).Tables(0).Rows(0), "QtyAvailable", 100)
        AssertRow(rpt.GET_RPT_STOCKONHAND(m_dtDay, Branches(strB), 1).Tables(0).Rows(0), "QtyAvailable", 100)
    End Sub

    ''' <summary>
    ''' The range m_dtDay to day +2 takes the POS, the transfer send and its unlock. The GR before
    ''' the range and the GR after it stay out.
    ''' </summary>
    <Fact>
    Public Sub StockCardShowsTheMovementsOfTheRange()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A")
        Move(strB, strA, m_dtDay.AddDays(-1), "GR", 100, 100)
        Move(strB, strA, m_dtDay, "POS", -30, 70)
        ' Move gives this send QtyBefore 70, QtyAfter 70 (50 available plus 20 locked) and QtyLock
        ' 20.
        Move(strB, strA, m_dtDay.AddDays(1), "TRANSFERSEND", -20, 50, , 20, , 20)
        Move(strB, strA, m_dtDay.AddDays(2), "UNLOCKTRFSEND", 20, 50)
        Move(strB, strA, m_dtDay.AddDays(3), "GR", 10, 60)

        ' frmRpt_StockCard: its two date pickers, branch and item.
        Dim dt As DataTable = rpt.GET_STOCKCARD(m_dtDay, m_dtDay.AddDays(2), strB, strA).Tables(0)
        ' The unlock movement is expected on the card as TRANSFERRCVD.
        Assert.Equal({"POS", "TRANSFERSEND", "TRANSFERRCVD"}, Col(dt, "TransactionType"))
        AssertRow(dt.Rows(0), "QtyBegin", 100, "QtyMovement", -30, "QtyAvailable", 70)
        ' Each row's QtyBegin equals the previous row's QtyAvailable: 100, then 70, then 50.
        AssertRow(dt.Rows(1), "QtyBegin", 70, "QtyMovement", -20, "QtyAvailable", 50, "QtyInTransit", 20)
        ' The unlock moves nothing available (QtyMovement 0) and shows the 20 as received.
        AssertRow(dt.Rows(2), "QtyBegin", 50, "QtyMovement", 0, "QtyReceived", 20)
        ' Without the first date the card shows the movements of the second date's day.
        Assert.Equal({"POS"}, Col(rpt.GET_STOCKCARD(, m_dtDay, strB, strA).Tables(0), "TransactionType"))
    End Sub

    ''' <summary>
    ''' P is June 10 of last year. Before P the stock is 100 - 40 = 60. Inside P to P + 10 come a
    ''' POS of 10 (down to 50), an unposted waste (left out) and a GR of 5 (up to 55); the GR at P +
    ''' 40 is outside.
    ''' </summary>
    <Fact>
    Public Sub StockCardOfAPastYearOpensWithTheBalanceAtHeadOfficeOnly()
        Dim P As New Date(m_intYear - 1, 6, 10)
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A")
        Move(strB, strA, P.AddDays(-10), "GR", 100, 100)
        Move(strB, strA, P.AddDays(-5), "POS", -40, 60)
        Move(strB, strA, P.AddDays(1), "POS", -10, 50)
        Move(strB, strA, P.AddDays(2), "WASTE", -5, 45, 0)
        Move(strB, strA, P.AddDays(3), "GR", 5, 55)
        Move(strB, strA, P.AddDays(40), "GR", 5, 60)

        ' At head office the card first shows an opening balance row of 60, the stock left before
        ' the range.
        G_isHeadOffice = True
        Dim dt As DataTable = rpt.GET_STOCKCARD(P, P.AddDays(10), strB, strA).Tables(0)
        Assert.Equal({"OPENING BALANCE", "POS", "GR"}, Col(dt, "TransactionType"))
        AssertRow(dt.Rows(0), "QtyAvailable", 60)
        AssertRow(dt.Rows(1), "QtyBegin", 60, "QtyMovement", -10, "QtyAvailable", 50)
        AssertRow(dt.Rows(2), "QtyAvailable", 55)

        ' In store mode there is no opening balance row; the test expects two rows with available
        ' quantities 55 and 50, in that order.
        G_isHeadOffice = False
        dt = rpt.GET_STOCKCARD(P, P.AddDays(10), strB, strA).Tables(0)
        Assert.Equal({55.0, 50.0}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("QtyAvailable"))).ToArray())
    End Sub

    ''' <summary>
    ''' A and X end at 0 by their last posted movement, while B keeps 10. X's later GR is unposted,
    ''' so it does not lift X off zero.
    ''' </summary>
    <Fact>
    Public Sub OutOfStockListsItemsWhoseLastPostedMovementLeavesNothing()
        Dim strB As String = NewBranch("S")
        Dim strA As String = NewItem("A"), strI As String = NewItem("B"), strX As String = NewItem("X", "2")
        Move(strB, strA, m_dtDay.AddDays(-2), "GR", 10, 10) : Move(strB, strA, m_dtDay.AddDays(-1), "POS", -10, 0)
        Move(strB, strI, m_dtDay.AddDays(-2), "GR", 10, 10)
        Move(strB, strX, m_dtDay.AddDays(-2), "GR", 5, 5) : Move(strB, strX, m_dtDay.AddDays(-1), "WASTE", -5, 0)
        Move(strB, strX, m_dtDay, "GR", 5, 5, 0)                               ' not posted

        ' Print13_OOS: branches, category types, categories, all categories.
        Dim ds As DataSet = rpt.GET_RPT_OOS(Branches(strB), "", "", False)
        ' Sorted here because the test does not depend on the report's row order.
        Assert.Equal({strA, strX}, Col(ds.Tables(0), "ItemID").OrderBy(Function(s) s).ToArray())
        Assert.Equal(2, Document(New Rpt_OOSStore, ds).Rows.Count)
        ' Category C2 and type T2 each select X alone, since category n is of type n.
        Assert.Equal({strX}, Col(rpt.GET_RPT_OOS(Branches(strB), "", InList(m_strTag & "C2"), False).Tables(0), "ItemID"))
        Assert.Equal({strX}, Col(rpt.GET_RPT_OOS(Branches(strB), InList(m_strTag & "T2"), "", False).Tables(0), "ItemID"))
        ' With the all-categories flag set, the C2 filter is expected to be ignored, giving both A
        ' and X.
        Assert.Equal(2, rpt.GET_RPT_OOS(Branches(strB), "", InList(m_strTag & "C2"), True).Tables(0).Rows.Count)
    End Sub

    ''' <summary>
    ''' Waste writes a header and one detail per item, so W1 gives two lines. W2 is unposted and W3
    ''' is dated outside the one-day range.
    ''' </summary>
    <Fact>
    Public Sub WasteReportListsThePostedWasteLinesOfTheRange()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A"), strI As String = NewItem("B")
        Waste(strB, "W1", m_dtDay, 1, strA, strI)
        Waste(strB, "W2", m_dtDay, 0, strA)                                     ' not posted
        Waste(strB, "W3", m_dtDay.AddDays(10), 1, strA)                         ' after the range

        Dim ds As DataSet = rpt.GET_RPT_WASTE(Branches(strB), m_dtDay, m_dtDay.AddDays(1))
        ' Keys are the waste number followed by the item id, both carrying the tag; they are
        ' sorted since row order is not asserted.
        Assert.Equal({m_strTag & "W1" & strA, m_strTag & "W1" & strI}, Col(ds.Tables(0), "WasteNo", "ItemID").OrderBy(Function(s) s).ToArray())
        Assert.Equal(2, Document(New rptTrn_Waste, ds).Rows.Count)
    End Sub

    ''' <summary>
    ''' Sales in the range are B with 3 units worth 9000, A with 2 worth 3000, and X with 1 worth
    ''' 1000. The expected order B, A, X follows either quantity or value.
    ''' </summary>
    <Fact>
    Public Sub FastSlowMovingRanksTheSoldItemsAndZeroMaxRowsGivesThemAll()
        Dim strB As String = NewBranch("S")
        Dim strA As String = NewItem("A"), strI As String = NewItem("B"), strX As String = NewItem("X")
        Sale(strB, m_dtDay, strA, 2, 1500) : Sale(strB, m_dtDay, strI, 3, 3000) : Sale(strB, m_dtDay.AddDays(1), strX, 1, 1000)
        Move(strB, strA, m_dtDay.AddDays(-1), "GR", 50, 50) : Move(strB, strA, m_dtDay, "POS", -2, 48)
        Move(strB, strA, m_dtDay.AddDays(5), "GR", 100, 148)                   ' after the range
        Dim dsBranch As DataSet = Branches(strB)

        ' Print7_ItemFastSlowMoving: branches, dates, "", report type, view, max rows, category types, categories.
        Dim ds As DataSet = rpt.GET_RPT_ITEMFASTSLOWMOVING(dsBranch, m_dtDay, m_dtDay.AddDays(1), "", 0, 1, 0, "", "")
        ' View 1 with max rows 0 returns all three sold items.
        Assert.Equal({strI, strA, strX}, Col(ds.Tables(0), "ItemId"))
        ' A's stock of 48 comes from the last posted movement within the range; counting the GR at
        ' day +5 would make it 148.
        AssertRow(ds.Tables(0).Rows(1), "QtySales", 2, "ValueSales", 3000, "Stock", 48)
        Assert.Equal(3, Document(New rptMas_ItemFastSlowMoving, ds).Rows.Count)
        ' View 1 with max rows 2 keeps the top two, B and A.
        Assert.Equal({strI, strA}, Col(rpt.GET_RPT_ITEMFASTSLOWMOVING(dsBranch, m_dtDay, m_dtDay.AddDays(1), "", 0, 1, 2, "", "").Tables(0), "ItemId"))
        ' View 2 with max rows 1 keeps only X, the least sold.
        Assert.Equal({strX}, Col(rpt.GET_RPT_ITEMFASTSLOWMOVING(dsBranch, m_dtDay, m_dtDay.AddDays(1), "", 0, 2, 1, "", "").Tables(0), "ItemId"))

        ' Head office takes the stock from R_StockOnHand; consolidated rows by quantity sold.
        G_isHeadOffice = True
        ' Head-office stock for A, dated on the last day of the range.
        Insert("R_StockOnHand", "StockDate, BranchID, ItemID, QtyAvailable", m_dtDay.AddDays(1), strB, strA, 7)
        Dim dt As DataTable = rpt.GET_RPT_ITEMFASTSLOWMOVING(dsBranch, m_dtDay, m_dtDay.AddDays(1), "", 1, 3, 0, "", "").Tables(0)
        Assert.Equal({strI, strA, strX}, Col(dt, "ItemId"))
        AssertRow(dt.Rows(1), "Stock", 7)
        Assert.Equal("CONSOLIDATION", CStr(dt.Rows(0)("BranchID")))
    End Sub

    ''' <summary>
    ''' A sells 2, then 1, across the range, giving one row with 3 sold. Of the three R_StockOnHand
    ''' rows (5, 9 and 4), only the one on the end date counts. Stock is therefore 9, not 5 + 9, and
    ''' there is not one row per sale day.
    ''' </summary>
    <Fact>
    Public Sub FastSlowMovingAtHeadOfficeTakesTheStockOfTheEndDateOnceForAnItemSoldOnSeveralDays()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A")
        Sale(strB, m_dtDay, strA, 2, 1500) : Sale(strB, m_dtDay.AddDays(1), strA, 1, 1500)
        Insert("R_StockOnHand", "StockDate, BranchID, ItemID, QtyAvailable", m_dtDay, strB, strA, 5)
        Insert("R_StockOnHand", "StockDate, BranchID, ItemID, QtyAvailable", m_dtDay.AddDays(1), strB, strA, 9)     ' the end date
        Insert("R_StockOnHand", "StockDate, BranchID, ItemID, QtyAvailable", m_dtDay.AddDays(2), strB, strA, 4)

        G_isHeadOffice = True
        Dim dt As DataTable = rpt.GET_RPT_ITEMFASTSLOWMOVING(Branches(strB), m_dtDay, m_dtDay.AddDays(1), "", 0, 1, 0, "", "").Tables(0)
        AssertRow(dt.Rows(0), "QtySales", 3, "Stock", 9)
        ' The consolidated report type is expected to give the same 9.
        AssertRow(rpt.GET_RPT_ITEMFASTSLOWMOVING(Branches(strB), m_dtDay, m_dtDay.AddDays(1), "", 1, 1, 0, "", "").Tables(0).Rows(0), "Stock", 9)
    End Sub

    ''' <summary>
    ''' B001 is a branch already in the database, not one the test makes, so the test only asserts
    ''' that its sub-region name is not blank.
    ''' </summary>
    <Fact>
    Public Sub StockCoverDayGivesTheSeededBranchInItsSubRegion()
        Dim strA As String = NewItem("A")
        Move("B001", strA, m_dtDay, "GR", 60, 60)
        Sale("B001", m_dtDay.AddDays(-1), strA, 6, 1500)

        ' Print5B_SCD per item: the two dates, the branches, the mode, category types, categories, items.
        Dim dt As DataTable = rpt.GET_RPT_SCD1(m_dtDay.AddDays(-2), m_dtDay, Branches("B001"), 1, "", "", InList(strA)).Tables(0)
        Assert.Equal({"B001" & strA}, Col(dt, "BranchID", "ItemID"))
        Assert.NotEqual("", Trim(dt.Rows(0)("SubRegionName") & ""))
        ' Six sold over the three days from day -2 to m_dtDay gives 6 / 3 = 2 a day.
        AssertRow(dt.Rows(0), "QtyAvailable", 60, "QtySales", 6, "DaySales", 2)
    End Sub
#End Region

#Region "Sales"
    ''' <summary>
    ''' On the first day, 2 × 1500 = 3000 plus a receipt of 1500 less a 500 discount (1000) makes
    ''' 4000 over 2 receipts, a basket of 2000. The second day has 4 × 1500 = 6000 on one receipt.
    ''' </summary>
    <Fact>
    Public Sub DailySummaryOneGivesEachBranchDaysTotals()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A")
        Sale(strB, m_dtDay, strA, 2, 1500) : Sale(strB, m_dtDay, strA, 1, 1500, , , 500) : Sale(strB, m_dtDay.AddDays(1), strA, 4, 1500)
        Sale(strB, m_dtDay.AddDays(3), strA, 1, 1500)                          ' after the range

        ' Print1_SalesPOSDailySummary1 at a store: branches, dates, report type, no closing range.
        Dim ds As DataSet = rpt.GET_RPT_SLSPOSDAILYSUM1(Branches(strB), m_dtDay, m_dtDay.AddDays(1), 0, "", "")
        Dim dt As DataTable = ds.Tables(0)
        Assert.Equal(2, dt.Rows.Count)
        AssertRow(dt.Rows(0), "Amount", 4000, "TransactionCount", 2, "BasketSize", 2000, "NetSales", 4000)
        AssertRow(dt.Rows(1), "Amount", 6000, "TransactionCount", 1)
        ' In store mode with report type 0 the result has no ClosingPeriod column at all.
        Assert.False(dt.Columns.Contains("ClosingPeriod"))
        Assert.Equal(2, Document(New rptSls_POSDailySum1, ds).Rows.Count)
    End Sub

    ''' <summary>
    ''' Two branches sell 3000 and 1500 on one day, each with a shift closing on June 30.
    ''' </summary>
    <Fact>
    Public Sub DailySummaryOneConsolidatesAndFiltersClosingPeriodsAtHeadOfficeOnly()
        Dim strB1 As String = NewBranch("S1"), strB2 As String = NewBranch("S2"), strA As String = NewItem("A")
        Dim dtClose As New Date(m_intYear, 6, 30)
        Sale(strB1, m_dtDay, strA, 2, 1500) : Sale(strB2, m_dtDay, strA, 1, 1500)
        Shift(strB1, m_dtDay, "1", dtClose) : Shift(strB2, m_dtDay, "1", dtClose)
        Dim dsBranch As DataSet = Branches(strB1, strB2)
        ' strOther is May 30, a closing date neither shift has.
        Dim strClose As String = Format(dtClose, "yyyy-MM-dd"), strOther As String = Format(dtClose.AddMonths(-1), "yyyy-MM-dd")

        G_isHeadOffice = True
        Dim dt As DataTable = rpt.GET_RPT_SLSPOSDAILYSUM1(dsBranch, m_dtDay, m_dtDay, 1, "", "").Tables(0)
        Assert.Equal(1, dt.Rows.Count)
        ' 3000 + 1500 = 4500 over two receipts, in a single CONSOLIDATION row.
        AssertRow(dt.Rows(0), "Amount", 4500, "TransactionCount", 2)
        Assert.Equal("CONSOLIDATION", CStr(dt.Rows(0)("BranchID")))
        ' A closing range equal to the shifts' closing keeps the row; a different range leaves
        ' none.
        Assert.Equal(1, rpt.GET_RPT_SLSPOSDAILYSUM1(dsBranch, m_dtDay, m_dtDay, 1, strClose, strClose).Tables(0).Rows.Count)
        Assert.Equal(0, rpt.GET_RPT_SLSPOSDAILYSUM1(dsBranch, m_dtDay, m_dtDay, 1, strOther, strOther).Tables(0).Rows.Count)
        ' Report type 0 gives a row per branch, each carrying its shift's closing period.
        dt = rpt.GET_RPT_SLSPOSDAILYSUM1(dsBranch, m_dtDay, m_dtDay, 0, "", "").Tables(0)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(dtClose, CDate(dt.Rows(0)("ClosingPeriod")))

        G_isHeadOffice = False
        ' In store mode the closing range is expected to be ignored, so the other range still
        ' gives a row.
        Assert.Equal(1, rpt.GET_RPT_SLSPOSDAILYSUM1(dsBranch, m_dtDay, m_dtDay, 1, strOther, strOther).Tables(0).Rows.Count)
    End Sub

    ''' <summary>
    ''' B1's taxed sale is 10000 less 1000 discount = 9000 (BKP), with tax (10000 - 1000) × 10% =
    ''' 900. Its untaxed sale is 2 × 2500 = 5000 (BTKP), so TotalStruct is 9000 + 900 + 5000 =
    ''' 14900. B2 sells 3000 untaxed.
    ''' </summary>
    <Fact>
    Public Sub DailySummaryTwoSplitsTaxedAndUntaxedSalesNetOfDiscount()
        Dim strB1 As String = NewBranch("S1"), strB2 As String = NewBranch("S2"), strA As String = NewItem("A")
        Sale(strB1, m_dtDay, strA, 1, 10000, , 10, 1000) : Sale(strB1, m_dtDay, strA, 2, 2500) : Sale(strB2, m_dtDay, strA, 1, 3000)
        Dim dsBranch As DataSet = Branches(strB1, strB2)

        ' Print2_SalesPOSDailySummary2: branches, dates, report type, closing range.
        Dim ds As DataSet = rpt.GET_RPT_SLSPOSDAILYSUM2(dsBranch, m_dtDay, m_dtDay, 0, "", "")
        Assert.Equal({strB1, strB2}, Col(ds.Tables(0), "BranchId"))
        AssertRow(ds.Tables(0).Rows(0), "BKP", 9000, "BTKP", 5000, "TaxAmount", 900, "TotalStruct", 14900)
        Assert.Equal(2, Document(New rptSls_POSDailySum2, ds).Rows.Count)

        Dim dt As DataTable = rpt.GET_RPT_SLSPOSDAILYSUM2(dsBranch, m_dtDay, m_dtDay, 1, "", "").Tables(0)
        Assert.Equal(1, dt.Rows.Count)
        ' Consolidated BTKP is 5000 + 3000 = 8000, and TotalStruct is 14900 + 3000 = 17900.
        AssertRow(dt.Rows(0), "BKP", 9000, "BTKP", 8000, "TotalStruct", 17900)
    End Sub

    ''' <summary>
    ''' June 10 plus 25 days is July 5, so B1 has a June and a July row and B2 only a June row.
    ''' </summary>
    <Fact>
    Public Sub MonthlySummaryGivesBranchMonthsAndConsolidatesAtHeadOffice()
        Dim strB1 As String = NewBranch("S1"), strB2 As String = NewBranch("S2"), strA As String = NewItem("A")
        Sale(strB1, m_dtDay, strA, 2, 1500) : Sale(strB1, m_dtDay.AddDays(25), strA, 1, 1500) : Sale(strB2, m_dtDay, strA, 1, 1000)
        Dim dsBranch As DataSet = Branches(strB1, strB2)
        ' Print3_SalesPOSMonthlySummary: from the 1st of the first month to the last day of the second.
        Dim d1 As New Date(m_intYear, 6, 1), d2 As New Date(m_intYear, 7, 31)

        Dim ds As DataSet = rpt.GET_RPT_SLSPOSMONTHLYSUM(dsBranch, d1, d2, 0, "", "")
        Assert.Equal({strB1 & "6", strB1 & "7", strB2 & "6"}, Col(ds.Tables(0), "BranchId", "POSMONTH"))
        ' B1's June is one receipt of 2 × 1500 = 3000.
        AssertRow(ds.Tables(0).Rows(0), "AMOUNT", 3000, "TRAFFIC", 1)
        Assert.Equal(3, Document(New rptSls_POSMonthlySum, ds).Rows.Count)

        G_isHeadOffice = True
        Dim dt As DataTable = rpt.GET_RPT_SLSPOSMONTHLYSUM(dsBranch, d1, d2, 1, "", "").Tables(0)
        ' At head office, type 1 collapses the branches into one row per month.
        Assert.Equal({"CONSOLIDATION6", "CONSOLIDATION7"}, Col(dt, "BranchId", "POSMONTH"))
        ' June is 3000 + 1000 = 4000 from two receipts.
        AssertRow(dt.Rows(0), "NETSALES", 4000, "TRAFFIC", 2)
    End Sub

    ''' <summary>
    ''' Sale's last argument is stored as the receipt's UserID, giving each line its own cashier.
    ''' </summary>
    <Fact>
    Public Sub SalesByUserDetailListsTheLinesOfTheChosenCashier()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A"), strI As String = NewItem("B")
        Sale(strB, m_dtDay, strA, 2, 1500, , , , m_strTag & "U1") : Sale(strB, m_dtDay, strI, 1, 500, , , , m_strTag & "U2")

        ' Print4_SalesPOSByUserDetail: the user combo's SelectedValue, Nothing when no user is chosen.
        Dim ds As DataSet = rpt.GET_RPT_SLSPOSBYUSERDET(Branches(strB), m_dtDay, m_dtDay, Nothing)
        ' Nothing as the user gives the lines of both cashiers.
        Assert.Equal(2, ds.Tables(0).Rows.Count)
        Assert.Equal(2, Document(New rptSls_POSUserDet, ds).Rows.Count)
        Assert.Equal({strA}, Col(rpt.GET_RPT_SLSPOSBYUSERDET(Branches(strB), m_dtDay, m_dtDay, m_strTag & "U1").Tables(0), "ItemID"))
    End Sub

    ''' <summary>
    ''' The sale on day +1 is outside the one-day range.
    ''' </summary>
    <Fact>
    Public Sub SalesDetailListsReceiptLinesOfTheChosenCategories()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A"), strX As String = NewItem("X", "2")
        Sale(strB, m_dtDay, strA, 2, 1500) : Sale(strB, m_dtDay, strX, 1, 500) : Sale(strB, m_dtDay.AddDays(1), strA, 1, 1500)

        ' PrintSalesPOSDetail: branches, dates, user ("" for none), category types, categories.
        Dim ds As DataSet = rpt.GET_RPT_SLSPOSDETAIL(Branches(strB), m_dtDay, m_dtDay, "", "", "")
        Assert.Equal({strA, strX}, Col(ds.Tables(0), "ItemID").OrderBy(Function(s) s).ToArray())
        Assert.Equal(2, Document(New rptSls_POSDet, ds).Rows.Count)
        ' In this call the fifth argument is category types and the sixth is categories.
        Assert.Equal({strX}, Col(rpt.GET_RPT_SLSPOSDETAIL(Branches(strB), m_dtDay, m_dtDay, "", "", InList(m_strTag & "C2")).Tables(0), "ItemID"))
        Assert.Equal({strA}, Col(rpt.GET_RPT_SLSPOSDETAIL(Branches(strB), m_dtDay, m_dtDay, "", InList(m_strTag & "T1"), "").Tables(0), "ItemID"))
    End Sub

    ''' <summary>
    ''' R is sold and returned on the same day, netting Qty 0. The test expects it dropped from both
    ''' the per-branch and the consolidated results.
    ''' </summary>
    <Fact>
    Public Sub SalesPerItemSumsEachItemAndDropsItemsThatNetToNothing()
        Dim strB1 As String = NewBranch("S1"), strB2 As String = NewBranch("S2")
        Dim strA As String = NewItem("A"), strI As String = NewItem("B"), strR As String = NewItem("R")
        Sale(strB1, m_dtDay, strA, 2, 1500) : Sale(strB1, m_dtDay, strA, 3, 1500) : Sale(strB1, m_dtDay, strI, 1, 500)
        Sale(strB1, m_dtDay, strR, 1, 800) : Sale(strB1, m_dtDay, strR, -1, 800)     ' sold and returned
        Sale(strB2, m_dtDay, strA, 1, 1500)
        Dim dsBranch As DataSet = Branches(strB1, strB2)

        ' Print6_SalesPOSPerItem: branches, dates, report type, category types, categories, items.
        Dim ds As DataSet = rpt.GET_RPT_SLSPOSPERITEM(dsBranch, m_dtDay, m_dtDay, 0, "", "", "")
        Assert.Equal({strB1 & strA, strB1 & strI, strB2 & strA}, Col(ds.Tables(0), "BranchId", "ItemID"))
        ' Two receipts of A in B1 give 2 + 3 = 5 units and 7500, counted as 2 transactions.
        AssertRow(ds.Tables(0).Rows(0), "Qty", 5, "Subtotal", 7500, "TransCount", 2)
        Assert.Equal(3, Document(New rptSls_POSPerItem, ds).Rows.Count)
        ' The item filter on A keeps the A rows of both B1 and B2.
        Assert.Equal(2, rpt.GET_RPT_SLSPOSPERITEM(dsBranch, m_dtDay, m_dtDay, 0, "", "", InList(strA)).Tables(0).Rows.Count)

        Dim dt As DataTable = rpt.GET_RPT_SLSPOSPERITEM(dsBranch, m_dtDay, m_dtDay, 1, "", "", "").Tables(0)
        Assert.Equal({"CONSOLIDATION" & strA, "CONSOLIDATION" & strI}, Col(dt, "BranchId", "ItemID"))
        ' Consolidated A is 5 + 1 = 6 units and 7500 + 1500 = 9000.
        AssertRow(dt.Rows(0), "Qty", 6, "Subtotal", 9000)
    End Sub

    ''' <summary>
    ''' Sale's sixth argument is the COGS per unit stored on the line.
    ''' </summary>
    <Fact>
    Public Sub SalesPerItemCategorySumsEachCategory()
        Dim strB1 As String = NewBranch("S1"), strB2 As String = NewBranch("S2")
        Dim strA As String = NewItem("A"), strI As String = NewItem("B"), strX As String = NewItem("X", "2")
        Sale(strB1, m_dtDay, strA, 2, 1500, 1000) : Sale(strB1, m_dtDay, strI, 1, 500, 300) : Sale(strB1, m_dtDay, strX, 1, 2000, 1500)
        Sale(strB2, m_dtDay, strA, 1, 1500, 1000)
        Dim dsBranch As DataSet = Branches(strB1, strB2)
        Dim strC1 As String = m_strTag & "C1", strC2 As String = m_strTag & "C2"

        ' Print8_SalesPOSPerItemCat: branches, dates, report type.
        Dim ds As DataSet = rpt.GET_RPT_SLSPOSPERITEMCAT(dsBranch, m_dtDay, m_dtDay, 0)
        Assert.Equal({strB1 & strC1, strB1 & strC2, strB2 & strC1}, Col(ds.Tables(0), "BranchId", "CategoryId"))
        ' B1's category C1 has A with 2 units and B with 1 unit. COGS is 2 × 1000 + 1 × 300 =
        ' 2300, and the subtotal is 3000 + 500 = 3500.
        AssertRow(ds.Tables(0).Rows(0), "Qty", 3, "COGS", 2300, "Subtotal", 3500)
        Assert.Equal(3, Document(New rptSls_POSPerItemCat, ds).Rows.Count)

        Dim dt As DataTable = rpt.GET_RPT_SLSPOSPERITEMCAT(dsBranch, m_dtDay, m_dtDay, 1).Tables(0)
        Assert.Equal({"CONSOLIDATION" & strC1, "CONSOLIDATION" & strC2}, Col(dt, "BranchId", "CategoryId"))
        ' Consolidated C1 is 3 + 1 = 4 units and 3500 + 1500 = 5000.
        AssertRow(dt.Rows(0), "Qty", 4, "Subtotal", 5000)
    End Sub

    <Fact>
    Public Sub SalesMarginPerCategoryOrPerItem()
        Dim strB As String = NewBranch("S")
        Dim strA As String = NewItem("A"), strI As String = NewItem("B"), strX As String = NewItem("X", "2")
        Sale(strB, m_dtDay, strA, 2, 1500, 1000) : Sale(strB, m_dtDay, strI, 1, 2000, 2000) : Sale(strB, m_dtDay, strX, 1, 1000, 500)

        ' Print10_SalesMargin: branches, dates, report type, view (0 category, 1 item), category types, categories.
        Dim ds As DataSet = rpt.GET_RPT_SALESMARGIN(Branches(strB), m_dtDay, m_dtDay, 0, 0, "", "")
        Assert.Equal({m_strTag & "C1", m_strTag & "C2"}, Col(ds.Tables(0), "ID"))
        ' C1 has price 3000 + 2000 = 5000 and COGS 2000 + 2000 = 4000, so the margin is 1000. The
        ' 25 is 1000 / 4000, margin over COGS; over price it would be 20.
        AssertRow(ds.Tables(0).Rows(0), "Qty", 3, "Price", 5000, "COGS", 4000, "MARGIN", 1000, "PERCMARGIN", 25)
        ' C2 has a margin of 1000 - 500 = 500, and 500 / 500 gives 100 percent.
        AssertRow(ds.Tables(0).Rows(1), "MARGIN", 500, "PERCMARGIN", 100)
        Assert.Equal(2, Document(New rptSls_SalesMargin, ds).Rows.Count)

        Dim dt As DataTable = rpt.GET_RPT_SALESMARGIN(Branches(strB), m_dtDay, m_dtDay, 0, 1, "", InList(m_strTag & "C1")).Tables(0)
        Assert.Equal({strA, strI}, Col(dt, "ID"))
        ' Per item in C1, A's margin is 3000 - 2000 = 1000, and 1000 / 2000 gives 50 percent. B
        ' sells at its COGS, so both figures are 0.
        AssertRow(dt.Rows(0), "MARGIN", 1000, "PERCMARGIN", 50)
        AssertRow(dt.Rows(1), "MARGIN", 0, "PERCMARGIN", 0)
    End Sub

    ''' <summary>
    ''' P1 orders 50 of each item and receives 20 + 30. P2 falls outside the two-day range.
    ''' </summary>
    <Fact>
    Public Sub SupplierServiceLevelComparesReceivedWithOrdered()
        Dim strS As String = m_strTag & "SUP", strA As String = NewItem("A"), strI As String = NewItem("B")
        Insert("M_Supplier", "SupplierId, SupplierName, Active", strS, "SUPPLIER " & strS, 1)
        Order(strS, "P1", m_dtDay, {strA, strI}, {50, 50}, {20, 30})
        Order(strS, "P2", m_dtDay.AddDays(30), {strA}, {10}, {0})               ' after the range

        ' PrintSLSupplier: the selected suppliers (SupplierId, SupplierName) and dates.
        Dim dsSupplier As New DataSet
        dsSupplier.Tables.Add("Selected").Columns.Add("SupplierId")
        dsSupplier.Tables(0).Columns.Add("SupplierName")
        dsSupplier.Tables(0).Rows.Add(strS, "SUPPLIER")
        Dim ds As DataSet = rpt.GET_RPT_SLSupplier(dsSupplier, m_dtDay, m_dtDay.AddDays(1))
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        ' 50 received out of 100 ordered gives 50 percent.
        AssertRow(ds.Tables(0).Rows(0), "QtyOrder", 100, "QtyGR", 50, "SLQtyPersen", 50)
        Assert.Equal(1, Document(New rptSLSupplier, ds).Rows.Count)
    End Sub

    ''' <summary>
    ''' The PO is dated 15:30 on m_dtDay and its GR the next day. With From and To both m_dtDay the
    ''' PO must still be found, and the test expects its received 8 next to the ordered 10.
    ''' </summary>
    <Fact>
    Public Sub SupplierServiceLevelFindsThePOOfTheDayWithFromEqualToTo()
        Dim strS As String = m_strTag & "SUP", strA As String = NewItem("A")
        Insert("M_Supplier", "SupplierId, SupplierName, Active", strS, "SUPPLIER " & strS, 1)
        Order(strS, "P1", m_dtDay.AddHours(15.5), {strA}, {10}, {8})              ' ordered on m_dtDay at 15:30
        Dim dsSupplier As New DataSet
        dsSupplier.Tables.Add("Selected").Columns.Add("SupplierId") : dsSupplier.Tables(0).Columns.Add("SupplierName")
        dsSupplier.Tables(0).Rows.Add(strS, "SUPPLIER")

        ' PrintSLSupplier (Summary) and the Detail export (group 1, vRptSLSupplierDetail), From = To = m_dtDay.
        AssertRow(rpt.GET_RPT_SLSupplier(dsSupplier, m_dtDay, m_dtDay).Tables(0).Rows(0), "QtyOrder", 10, "QtyGR", 8)
        Assert.Equal({m_strTag & "P1"}, Col(rpt.GET_RPT_DATA1("SLSupplierDetail", dsSupplier, m_dtDay, m_dtDay).Tables(0), "PONo"))
    End Sub

    ''' <summary>
    ''' There are 2 + 1 sold, 1 returned with everything negated, then 1 sold and 1 returned the F11
    ''' way. That nets Qty 2, gross 2 × 16500 = 33000, tax at 10% = 3300 and COGS 2 × 1000 = 2000,
    ''' so both return styles must be taken off.
    ''' </summary>
    <Fact>
    Public Sub AReturnIsTakenOffCOGSDiscVATSalesMarginAndSummaryTwo()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A")
        Sale(strB, m_dtDay, strA, 2, 16500, 1000, 10) : Sale(strB, m_dtDay, strA, 1, 16500, 1000, 10) : SaleReturn(strB, m_dtDay, strA, 1, 16500, 1000, 10)
        ' A sale of one and its F11 return (negative Qty, positive Price and COGS) leave the figures as they were.
        Sale(strB, m_dtDay, strA, 1, 16500, 1000, 10) : SaleReturn(strB, m_dtDay, strA, 1, 16500, 1000, 10, True)

        ' COGS, Discount, VAT exports vRptCOGSDiscVAT by branch and dates (group 4).
        AssertRow(rpt.GET_RPT_DATA4("COGSDiscVAT", Branches(strB), m_dtDay, m_dtDay).Tables(0).Rows(0), "Qty", 2, "GrossSales", 33000, "NetSales", 33000, "TaxAmount", 3300, "COGS", 2000)
        ' Print10_SalesMargin per item and Print2_SalesPOSDailySummary2: the taxed return is in BKP, taken off.
        AssertRow(rpt.GET_RPT_SALESMARGIN(Branches(strB), m_dtDay, m_dtDay, 0, 1, "", "").Tables(0).Rows(0), "Qty", 2, "Price", 33000, "COGS", 2000)
        ' With no untaxed sales BTKP is 0, and TotalStruct is 33000 + 3300 = 36300.
        AssertRow(rpt.GET_RPT_SLSPOSDAILYSUM2(Branches(strB), m_dtDay, m_dtDay, 0, "", "").Tables(0).Rows(0), "BKP", 33000, "BTKP", 0, "TotalStruct", 36300)
    End Sub
    ''' <summary>
    ''' The setup is one supplier's PO received the next day at 15:30, plus a posted invoice and a
    ''' posted purchase return on that GR, all at B001. Two POS receipts by members M1 and M2 at
    ''' B001 complete the data.
    ''' </summary>
    <Fact>
    Public Sub ReportListEntriesGiveTheirRowsThroughTheirGroupsFilters()
        Dim strS As String = m_strTag & "SUP", strA As String = NewItem("A"), dtGR As Date = m_dtDay.AddDays(1).AddHours(15.5)
        Insert("M_Supplier", "SupplierId, SupplierName, Active", strS, "SUPPLIER " & strS, 1)
        Order(strS, "P1", m_dtDay.AddHours(15.5), {strA}, {10}, {8})                ' received on m_dtDay + 1 at 15:30
        Insert("T_PInv", "PInvNo, PInvDate, SupplierID, SupplierName, StsPosted", m_strTag & "PI", dtGR, strS, "SUPPLIER", 1)
        Insert("T_PInvGR", "PInvNo, GRNo, GRDate, BranchID", m_strTag & "PI", m_strTag & "P1GR", dtGR, "B001")
        Insert("T_PurchaseReturn", "PRetNo, PRetDate, GRNo, SupplierID, SupplierName, BranchID, StsPosted", m_strTag & "PR", dtGR, m_strTag & "P1GR", strS, "SUPPLIER", "B001", 1)
        Insert("T_PurchaseReturnDetail", "PRetNo, ItemID, ItemName, UOM, Qty, Price", m_strTag & "PR", strA, "ITEM", "PCS", 1, 1000)
        For Each strM As String In {"M1", "M2"}
            ' These receipts go straight into S_POS with a member and a member group rather than
            ' through Sale.
            Insert("S_POS", "POSNo, Sts, BranchId, POSDate, POSDateTime, MemberID, MemberName, GroupMemberID, TotalStruct", m_strTag & strM, "1", "B001", m_dtDay, m_dtDay.AddHours(10), m_strTag & strM, "MEMBER " & m_strTag & strM, "G", 1000)
        Next

        ' The form's selections: suppliers (SupplierId, SupplierName), members (MemberName, MemberID), no member groups.
        Dim dsSupplier As New DataSet, dsMember As New DataSet, dsGroup As New DataSet
        dsSupplier.Tables.Add("Selected").Columns.Add("SupplierId") : dsSupplier.Tables(0).Columns.Add("SupplierName")
        dsSupplier.Tables(0).Rows.Add(strS, "SUPPLIER")
        dsMember.Tables.Add("Selected").Columns.Add("MemberName") : dsMember.Tables(0).Columns.Add("MemberID")
        dsMember.Tables(0).Rows.Add("MEMBER " & m_strTag & "M1", m_strTag & "M1")
        dsGroup.Tables.Add("Selected").Columns.Add("GroupMemberName") : dsGroup.Tables(0).Columns.Add("GroupMemberID")

        ' MainForm adds an entry per R_Report row; Print12_ExcelReport1 queries its view by the group's filters.
        Dim dtRpt As DataTable = rpt.GET_REPORT("").Tables(0)
        ' The seeded report list must hold at least one entry.
        Assert.NotEmpty(dtRpt.Rows)
        For Each dr As DataRow In dtRpt.Rows
            Dim strID As String = dr("ReportId"), strView As String = Trim(dr("ReportView") & "")
            Select Case CInt(dr("ReportGrp"))
                Case 1
                    ' Group 1 is queried with both dates on day +1, the day of the GR, invoice and
                    ' return. Each of its views must give exactly one row, for this supplier.
                    Dim dt As DataTable = rpt.GET_RPT_DATA1(strID, dsSupplier, m_dtDay.AddDays(1), m_dtDay.AddDays(1), strView).Tables(0)
                    Assert.True(dt.Rows.Count = 1 AndAlso dt.Rows(0)("SupplierID") = strS, strID)
                Case 6
                    ' Group 6 builds SQL that da_GetDS runs; only member M1 is selected, so only
                    ' its receipt may come back.
                    Dim dt As DataTable = da_GetDS(rpt.GET_RPT_DATA6_STR(strID, dsMember, dsGroup, Branches("B001"), m_dtDay, m_dtDay, , , , strView)).Tables(0)
                    Assert.Equal({m_strTag & "M1"}, Col(dt, "MemberID"))
                Case 2, 3, 7, 8
                    ' Each has its own test below.
                Case Else
                    ' Any group without a case here fails the test, so a new group added to
                    ' R_Report needs a case.
                    Assert.True(False, strID & ": group " & dr("ReportGrp") & " has no filter form here")
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Three price-list lines; filtering on supplier S1 and category C1 must leave only S1's item
    ''' A.
    ''' </summary>
    <Fact>
    Public Sub ReportListGroupTwoGivesThePriceListsOfTheChosenSupplierAndCategory()
        Dim strS1 As String = NewSupplier("S1"), strS2 As String = NewSupplier("S2"), strA As String = NewItem("A"), strX As String = NewItem("X", "2")
        For Each strLine As String() In {({strS1, strA}), ({strS1, strX}), ({strS2, strA})}
            Insert("M_PriceList", "SupplierID, ItemId, UOMOrder, Price", strLine(0), strLine(1), "PCS", 1000)
        Next

        ' Print12_ExcelReport1, group 2: suppliers, no dates, category types, categories, items.
        Dim dr As DataRow = Entry(2)
        ' Entry supplies the first seeded group-2 report, whose id and view drive the query.
        Dim strSQL As String = rpt.GET_RPT_DATA2_STR(dr("ReportId"), Suppliers(strS1), "", "", "", InList(m_strTag & "C1"), "", Trim(dr("ReportView") & ""))
        Assert.Equal({strS1 & strA}, Col(da_GetDS(strSQL).Tables(0), "SupplierId", "ItemId"))
    End Sub

    ''' <summary>
    ''' P1 is received on day +1, within the range, while P2's GR on day +6 is not. P3 belongs to
    ''' the supplier that is not selected.
    ''' </summary>
    <Fact>
    Public Sub ReportListGroupThreeGivesTheGoodsReceivedOfTheChosenSupplierInTheDays()
        Dim strS1 As String = NewSupplier("S1"), strS2 As String = NewSupplier("S2"), strA As String = NewItem("A")
        Order(strS1, "P1", m_dtDay, {strA}, {10}, {8})                             ' received on m_dtDay + 1
        Order(strS1, "P2", m_dtDay.AddDays(5), {strA}, {10}, {4})                  ' received after the range
        Order(strS2, "P3", m_dtDay, {strA}, {10}, {6})

        ' Print12_ExcelReport1, group 3: the suppliers go into @SupplierFilterTable for pRpt + ReportId.
        Dim dr As DataRow = Entry(3)
        Dim dt As DataTable = rpt.GET_RPT_DATA3(dr("ReportId"), Suppliers(strS1), m_dtDay, m_dtDay.AddDays(1), Trim(dr("ReportView") & "")).Tables(0)
        Assert.Equal({strS1 & strA}, Col(dt, "SupplierID", "ItemID"))
        ' Qty is the received 8, not the ordered 10.
        AssertRow(dt.Rows(0), "Qty", 8)
    End Sub

    ''' <summary>
    ''' Only B1's sale of A on m_dtDay meets the branch, day and category C1 filters together.
    ''' </summary>
    <Fact>
    Public Sub ReportListGroupSevenGivesTheSalesOfTheChosenBranchDayAndCategory()
        Dim strB1 As String = NewBranch("S1"), strB2 As String = NewBranch("S2"), strA As String = NewItem("A"), strX As String = NewItem("X", "2")
        Sale(strB1, m_dtDay, strA, 2, 1500) : Sale(strB1, m_dtDay, strX, 1, 500) : Sale(strB1, m_dtDay.AddDays(1), strA, 1, 1500) : Sale(strB2, m_dtDay, strA, 3, 1500)

        ' Print12_ExcelReport1, group 7: branches, dates, category types, categories.
        Dim dr As DataRow = Entry(7)
        Dim dt As DataTable = rpt.GET_RPT_DATA7(dr("ReportId"), Branches(strB1), m_dtDay, m_dtDay, "", InList(m_strTag & "C1"), "", Trim(dr("ReportView") & "")).Tables(0)
        Assert.Equal({strB1 & strA}, Col(dt, "BranchId", "ItemID"))
        AssertRow(dt.Rows(0), "Qty", 2)
    End Sub

    ''' <summary>
    ''' There are three movements in the program's branch and one in the test's branch; only item A
    ''' moves on m_dtDay in the program's branch.
    ''' </summary>
    <Fact>
    Public Sub ReportListGroupEightGivesTheStockInAndOutOfTheProgramsBranchThatDay()
        Dim strB As String = NewBranch("S"), strA As String = NewItem("A"), strI As String = NewItem("B")
        Move(BranchID, strA, m_dtDay, "GR", 10, 10) : Move(BranchID, strA, m_dtDay, "POS", -3, 7) : Move(BranchID, strI, m_dtDay.AddDays(1), "GR", 5, 5)
        Move(strB, strI, m_dtDay, "GR", 4, 4)

        ' Print12_ExcelReport1, group 8: the first date; the branch is the program's (G_strBranchID).
        Dim dr As DataRow = Entry(8)
        Dim dt As DataTable = da_GetDS(rpt.GET_RPT_DATA8_STR(dr("ReportId"), m_dtDay, Trim(dr("ReportView") & ""))).Tables(0)
        ' The program's branch also holds rows that are not this test's, so the rows are narrowed
        ' to items carrying the tag.
        Dim rows As DataRow() = dt.Select("ItemID LIKE '" & m_strTag & "%'")
        Assert.Equal({strA}, rows.Select(Function(r) r("ItemID").ToString()).ToArray())
        ' A came in by a GR of 10 and went out by a POS of 3.
        AssertRow(rows(0), "QtyIn", 10, "QtyOut", 3)
    End Sub

    ''' <summary>
    ''' The order is timed 15:30 on m_dtDay, the last day of the range, and must still be found.
    ''' Contains is used rather than equality because B001 is not a branch this test creates.
    ''' </summary>
    <Fact>
    Public Sub SalesOrdersExportHoldsTheOrdersOfItsLastDay()
        Dim strA As String = NewItem("A")
        Insert("T_SO", "SONo, SODate, BranchID, BranchName, CustomerID, StsPosted", m_strTag & "SO", m_dtDay.AddHours(15.5), "B001", "BRANCH", "C", 1)
        Insert("T_SODetail", "SONo, ItemID, ItemName, UOM, Qty, Price, SubTotal", m_strTag & "SO", strA, "ITEM", "PCS", 2, 1000, 2000)

        ' Sales Orders exports vRptSalesOrders by branch and the day range (group 4).
        Assert.Contains(m_strTag & "SO", Col(rpt.GET_RPT_DATA4("SalesOrders", Branches("B001"), m_dtDay.AddDays(-1), m_dtDay).Tables(0), "SONo"))
    End Sub
#End Region

#Region "Data"
    ''' <summary>
    ''' Builds one INSERT from a column list and values in the same order and runs it; every helper
    ''' below writes its rows through it.
    ''' </summary>
    Private Sub Insert(ByVal pi_strTable As String, ByVal pi_strColumns As String, ParamArray pi_objValues() As Object)
        ' Nothing becomes NULL, and strings and dates go through pc_StrToSQL. Numbers are written
        ' with the invariant culture, so a value like 15.5 keeps its decimal point under any
        ' locale.
        Dim strValues As String = String.Join(", ", pi_objValues.Select(Function(v) If(v Is Nothing, "NULL", If(TypeOf v Is String OrElse TypeOf v Is Date, pc_StrToSQL(v), Convert.ToString(v, CultureInfo.InvariantCulture)))))
        Dim strSQL As String = "INSERT INTO " & pi_strTable & " (" & pi_strColumns & ") VALUES (" & strValues & ")"
        ' A failed insert stops the test, with the SQL text as the message.
        Assert.True(da_ExecSQL(strSQL), strSQL)
    End Sub

    ''' <summary>
    ''' Each branch is an active STORE whose id is the tag plus the suffix.
    ''' </summary>
    Private Function NewBranch(ByVal pi_strSuffix As String) As String
        Insert("M_Branch", "BranchId, BranchName, BranchType, Active", m_strTag & pi_strSuffix, "BRANCH " & pi_strSuffix, "STORE", 1)
        Return m_strTag & pi_strSuffix
    End Function

    ''' <summary>An item in the test's category 1 or 2 (of type 1 or 2).</summary>
    Private Function NewItem(ByVal pi_strSuffix As String, Optional ByVal pi_strCat As String = "1", Optional ByVal pi_strStatus As String = "STOCK") As String
        ' The item points to category C1 or C2 from the constructor. Its status is STOCK unless
        ' given; test 1 passes SERVICE for an item the stock report must leave out.
        Insert("I_Item", "ItemId, ItemName, CategoryId, ItemType, BaseUOM, StatusItem, Active", m_strTag & pi_strSuffix, "ITEM " & pi_strSuffix, m_strTag & "C" & pi_strCat, "GOODS", "PCS", pi_strStatus, 1)
        Return m_strTag & pi_strSuffix
    End Function

    ''' <summary>One POS receipt of one line: Subtotal is quantity times price, the discount and tax come on top.</summary>
    Private Sub Sale(ByVal pi_strBranch As String, ByVal pi_dtDate As Date, ByVal pi_strItem As String, ByVal pi_dblQty As Double, ByVal pi_dblPrice As Double,
                     Optional ByVal pi_dblCOGS As Double = 1000, Optional ByVal pi_dblTaxRate As Double = 0, Optional ByVal pi_dblDisc As Double = 0,
                     Optional ByVal pi_strUser As String = "ADMIN")
        ' Receipt numbers are the tag plus "-P" and the counter, which Move also advances.
        m_intDoc += 1
        Dim strNo As String = m_strTag & "-P" & m_intDoc
        ' Tax is taken on the subtotal after discount. For example, 1 × 10000 with a 1000 discount
        ' at 10% gives tax 900 and TotalStruct 9900.
        Dim dblSub As Double = pi_dblQty * pi_dblPrice, dblTax As Double = (dblSub - pi_dblDisc) * pi_dblTaxRate / 100
        ' The header is stamped 10:00 on the day, with cashier 01, shift 1 and one transaction.
        Insert("S_POS", "POSNo, Sts, BranchId, POSDate, POSDateTime, CashierID, ShiftID, UserID, TotalDiscountAmount, TotalTaxAmount, TotalTransaction, TotalStruct, ExtraCharge, ServiceChargeAmount, PB1Amount, TransactionCount",
               strNo, "1", pi_strBranch, pi_dtDate, pi_dtDate.AddHours(10), "01", "1", pi_strUser, pi_dblDisc, dblTax, dblSub, dblSub - pi_dblDisc + dblTax, 0, 0, 0, 1)
        Insert("S_POSDetail", "POSNo, POSDate, ItemID, ItemName, UOM, Qty, COGS, Price, TaxRate, TaxAmount, Discount, Subtotal",
               strNo, pi_dtDate, pi_strItem, "ITEM", "PCS", pi_dblQty, pi_dblCOGS, pi_dblPrice, pi_dblTaxRate, dblTax, pi_dblDisc, dblSub)
    End Sub

    ''' <summary>The return of a one-line receipt as today's sales writes it: Qty, COGS, Price, TaxRate and the amounts negated;
    ''' as the POS's F11 Sales Return writes it (pi_blnPOS) COGS, Price and TaxRate stay positive.</summary>
    Private Sub SaleReturn(ByVal pi_strBranch As String, ByVal pi_dtDate As Date, ByVal pi_strItem As String, ByVal pi_dblQty As Double, ByVal pi_dblPrice As Double,
                           ByVal pi_dblCOGS As Double, ByVal pi_dblTaxRate As Double, Optional ByVal pi_blnPOS As Boolean = False)
        ' Sale leaves m_intDoc at this receipt's number, which the WHERE clause below relies on.
        Sale(pi_strBranch, pi_dtDate, pi_strItem, pi_dblQty, pi_dblPrice, pi_dblCOGS, pi_dblTaxRate)
        Dim strWhere As String = " WHERE POSNo = " & pc_StrToSQL(m_strTag & "-P" & m_intDoc)
        ' Status R marks the receipt, and its header totals flip sign.
        Assert.True(da_ExecSQL("UPDATE S_POS SET Sts = 'R', TotalTaxAmount = -TotalTaxAmount, TotalTransaction = -TotalTransaction, TotalStruct = -TotalStruct" & strWhere))
        ' In F11 mode only the quantity and amounts flip, leaving COGS, Price and TaxRate
        ' positive.
        Assert.True(da_ExecSQL("UPDATE S_POSDetail SET Qty = -Qty, TaxAmount = -TaxAmount, Subtotal = -Subtotal" & If(pi_blnPOS, "", ", COGS = -COGS, Price = -Price, TaxRate = -TaxRate") & strWhere))
    End Sub

    ''' <summary>A stock movement at 10:00 (plus the given time) leaving pi_dblAvail available.</summary>
    Private Sub Move(ByVal pi_strBranch As String, ByVal pi_strItem As String, ByVal pi_dtWhen As Date, ByVal pi_strType As String, ByVal pi_dblQty As Double,
                     ByVal pi_dblAvail As Double, Optional ByVal pi_intPosted As Integer = 1, Optional ByVal pi_dblLock As Double = 0,
                     Optional ByVal pi_dblCOGS As Double = 1000, Optional ByVal pi_dblQtyDoc As Double = 0)
        ' The same counter as Sale, so movement numbers stay unique within the test.
        m_intDoc += 1
        ' QtyBefore is available minus quantity, and QtyAfter is available plus lock. For example,
        ' a send of -20 leaving 50 with 20 locked gives 70 before and 70 after. TransactionDate
        ' keeps only the day.
        Insert("R_StockMovement", "TransactionNo, TransactionDate, TransactionDateTime, TransactionType, BranchID, BranchName, ItemID, ItemName, QtyBefore, Qty, QtyAfter, QtyDoc, COGSAfter, Posted, QtyLock, QtyAvailable",
               m_strTag & "-M" & m_intDoc, pi_dtWhen.Date, pi_dtWhen.AddHours(10), pi_strType, pi_strBranch, "BRANCH", pi_strItem, "ITEM",
               pi_dblAvail - pi_dblQty, pi_dblQty, pi_dblAvail + pi_dblLock, pi_dblQtyDoc, pi_dblCOGS, pi_intPosted, pi_dblLock, pi_dblAvail)
    End Sub

    Private Sub Shift(ByVal pi_strBranch As String, ByVal pi_dtDate As Date, ByVal pi_strShift As String, ByVal pi_objClosing As Object)
        ' The shift runs 06:00 to 22:00 on the day; a Nothing closing period is stored as NULL.
        Insert("T_Shift", "BranchID, ShiftDate, ShiftID, ShiftTimeIn, ShiftTimeOut, ClosingPeriod", pi_strBranch, pi_dtDate, pi_strShift, pi_dtDate.AddHours(6), pi_dtDate.AddHours(22), pi_objClosing)
    End Sub

    Private Sub Waste(ByVal pi_strBranch As String, ByVal pi_strNo As String, ByVal pi_dtDate As Date, ByVal pi_intPosted As Integer, ParamArray pi_strItems() As String)
        ' The header total is 1000 per item, matching detail lines of 2 units at 500.
        Insert("T_Waste", "WasteNo, WasteDate, BranchID, BranchName, Total, StsPosted", m_strTag & pi_strNo, pi_dtDate, pi_strBranch, "BRANCH", 1000 * pi_strItems.Length, pi_intPosted)
        For Each strItem As String In pi_strItems
            Insert("T_WasteDetail", "WasteNo, ItemID, ItemName, UOM, COGS, Qty, SubTotal", m_strTag & pi_strNo, strItem, "ITEM", "PCS", 500, 2, 1000)
        Next
    End Sub

    ''' <summary>A posted PO for the supplier and, when anything is received, its goods receive.</summary>
    Private Sub Order(ByVal pi_strSupplier As String, ByVal pi_strNo As String, ByVal pi_dtDate As Date, ByVal pi_strItems() As String, ByVal pi_dblQty() As Double, ByVal pi_dblGR() As Double)
        ' The GR number is the PO number plus "GR".
        Dim strPO As String = m_strTag & pi_strNo, strGR As String = m_strTag & pi_strNo & "GR"
        ' The PO and GR are both at B001, with the GR dated a day after the PO.
        Insert("T_PO", "PONo, PODate, SupplierID, SupplierName, BranchID, StsPosted, StsActive", strPO, pi_dtDate, pi_strSupplier, "SUPPLIER", "B001", 1, 1)
        Insert("T_GR", "GRNo, GRDate, SupplierID, SupplierName, BranchID, PONo, StsPosted", strGR, pi_dtDate.AddDays(1), pi_strSupplier, "SUPPLIER", "B001", strPO, 1)
        ' The arrays are read by index, so both quantity arrays must be at least as long as the
        ' item array. Every item gets a GR line, with quantity 0 where nothing was received.
        For i As Integer = 0 To pi_strItems.Length - 1
            Insert("T_PODetail", "PONo, ItemID, ItemName, UOM, Qty, Price", strPO, pi_strItems(i), "ITEM", "PCS", pi_dblQty(i), 1000)
            Insert("T_GRDetail", "GRNo, ItemID, ItemName, UOM, Qty", strGR, pi_strItems(i), "ITEM", "PCS", pi_dblGR(i))
        Next
    End Sub

    ''' <summary>
    ''' Each supplier is active and keyed by the tag plus the suffix, like NewBranch.
    ''' </summary>
    Private Function NewSupplier(ByVal pi_strSuffix As String) As String
        Insert("M_Supplier", "SupplierId, SupplierName, Active", m_strTag & pi_strSuffix, "SUPPLIER " & pi_strSuffix, 1)
        Return m_strTag & pi_strSuffix
    End Function

    ''' <summary>The seeded R_Report row of a group, as MainForm adds it to the Report menu.</summary>
    Private Function Entry(ByVal pi_intGroup As Integer) As DataRow
        ' Takes the first row of the group from the full report list; a group missing from the
        ' seeded list fails the test here.
        Dim drs As DataRow() = rpt.GET_REPORT("").Tables(0).Select("ReportGrp = " & pi_intGroup)
        Assert.NotEmpty(drs)
        Return drs(0)
    End Function

    ''' <summary>The selected suppliers as the report form hands them on (SupplierId, SupplierName).</summary>
    Private Function Suppliers(ParamArray pi_strIDs() As String) As DataSet
        Return Selection("SupplierId", "SupplierName", pi_strIDs)
    End Function

    ''' <summary>The selected branches as the report form hands them on (BranchID, BranchName).</summary>
    Private Function Branches(ParamArray pi_strIDs() As String) As DataSet
        Return Selection("BranchID", "BranchName", pi_strIDs)
    End Function

    ''' <summary>A one-table selection: the ids and, as their names, the second column's name and the id.</summary>
    Private Shared Function Selection(ByVal pi_strIdCol As String, ByVal pi_strNameCol As String, ByVal pi_strIDs() As String) As DataSet
        ' For example, Branches("X") gives one row with BranchID X and BranchName "BranchName X".
        Dim ds As New DataSet
        Dim dt As DataTable = ds.Tables.Add("Selected")
        dt.Columns.Add(pi_strIdCol, GetType(String))
        dt.Columns.Add(pi_strNameCol, GetType(String))
        For Each strID As String In pi_strIDs
            dt.Rows.Add(strID, pi_strNameCol & " " & strID)
        Next
        Return ds
    End Function

    ''' <summary>An id list as the report form builds it from checked entries: 'a','b'.</summary>
    Private Shared Function InList(ParamArray pi_strIDs() As String) As String
        ' A single id gives one quoted value with no comma.
        Return String.Join(",", pi_strIDs.Select(Function(s) pc_StrToSQL(s)))
    End Function

    ''' <summary>Fills a report document as the report form's Print does and gives back the rows it keeps.</summary>
    Private Shared Function Document(ByVal pi_objDoc As Object, ByVal pi_ds As DataSet) As DataTable
        ' The calls are late-bound on Object, so any report document class can be passed in; they
        ' set the same two parameters the forms set.
        pi_objDoc.SetDataSource(pi_ds.Tables(0))
        pi_objDoc.SetParameterValue("Company", G_strCompanyName)
        pi_objDoc.SetParameterValue("UserPrint", G_strUserID)
        ' Returns the table the document holds after the fill, which tests count against the
        ' query's rows.
        Return pi_objDoc.DataSource
    End Function

    ''' <summary>The values of the columns joined, one per row.</summary>
    Private Shared Function Col(ByVal pi_dt As DataTable, ParamArray pi_strCols() As String) As String()
        ' Nulls become "" through & "", and values are trimmed and joined with no separator. For
        ' example, "B1" and "A" give "B1A".
        Return pi_dt.Rows.Cast(Of DataRow).Select(Function(r) String.Concat(pi_strCols.Select(Function(c) Trim(r(c) & "")))).ToArray()
    End Function

    ''' <summary>Asserts column/number pairs of a row.</summary>
    Private Shared Sub AssertRow(ByVal pi_dr As DataRow, ParamArray pi_objPairs() As Object)
        ' The pairs are a column name, then the expected number. A tolerance of 0.01 absorbs
        ' rounding such as 96000 / 90, and an odd-length list throws at i + 1.
        For i As Integer = 0 To pi_objPairs.Length - 1 Step 2
            ' On failure the message names the column, the expected value and the value found.
            Assert.True(Math.Abs(CDbl(pi_objPairs(i + 1)) - CDbl(pi_dr(CStr(pi_objPairs(i))))) < 0.01, pi_objPairs(i) & ": expected " & pi_objPairs(i + 1) & ", got " & pi_dr(CStr(pi_objPairs(i))).ToString())
        Next
    End Sub
#End Region

End Class
