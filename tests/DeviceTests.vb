Imports System.IO

''' <summary>
''' Devices and services of the POS payment screens: card payments on the EDC terminals (through
''' modEDC as frmTrn_POSPaymentOtherMethod calls it), vouchers on ServiceVMS and bills on ServiceBPP
''' (through the clients as the POS forms call them). .ci/run starts their stand-ins
''' (stubs/EDC, stubs/ServiceVMS, stubs/ServiceBPP); the terminals approve up to 5,000,000.
''' </summary>
Public Class DeviceTests
    Private Const VoucherState As String = "/tmp/quadeto-vms.txt"
    Private Const BillState As String = "/tmp/quadeto-bpp.txt"
    Private Shared s_intBill As Integer

    Public Sub New()
        Database.Connect()
        Global.QuadeTo.My.MySettings.Default.PortBCA = "/tmp/quadeto-edc-bca"
        Global.QuadeTo.My.MySettings.Default.PortMandiri = "/tmp/quadeto-edc-mandiri"
        Global.QuadeTo.My.MySettings.Default.PortPTM = "/tmp/quadeto-edc-ptm"
    End Sub

    ''' <summary>
    ''' The form's steps: a connect probe (connect, disconnect), the payment, then its timer polls the
    ''' response until one is read; Cancel disconnects. Returns the card, verify number and error.
    ''' </summary>
    Private Function PayByCard(ByVal pi_strEDC As String, ByVal pi_dblAmount As Double) As String()
        Assert.True(edc_Connect(pi_strEDC))
        edc_Disconnect(pi_strEDC)
        Try
            Assert.True(edc_Payment(pi_strEDC, pi_dblAmount, ""))
            Dim strCard As String = "", strVerify As String = "", strErr As String = ""
            Dim dtEnd As Date = Now.AddSeconds(20)
            Do Until edc_PaymentResponse(pi_strEDC, strCard, strVerify, strErr)
                Assert.True(Now < dtEnd, "no answer from " & pi_strEDC)
                Threading.Thread.Sleep(200)
            Loop
            Return {strCard, strVerify, strErr}
        Finally
            edc_Disconnect(pi_strEDC)
        End Try
    End Function

    <Fact>
    Public Sub CardPaymentIsApprovedByTheBCATerminal()
        Dim res As String() = PayByCard("EDC_BCA", 125000)
        Assert.Equal(16, res(0).Length)
        Assert.StartsWith("4571", res(0))
        Assert.Equal(6, Trim(res(1)).Length)
        Assert.Equal("", res(2))
    End Sub

    <Fact>
    Public Sub CardPaymentOverTheLimitIsDeclinedByTheBCATerminal()
        Dim res As String() = PayByCard("EDC_BCA", 6000000)
        Assert.Equal("", Trim(res(1)))
        Assert.Equal("", res(0))
        Assert.StartsWith("[51]", res(2))
        Assert.Contains("declined", res(2))
    End Sub

    <Fact>
    Public Sub CardPaymentOnTheMandiriTerminalIsApprovedUpToTheLimitAndDeclinedOver()
        Dim res As String() = PayByCard("EDC_MANDIRI", 250000)
        Assert.StartsWith("5264", res(0))
        Assert.Equal(6, Trim(res(1)).Length)
        res = PayByCard("EDC_MANDIRI", 5000001)
        Assert.Equal("", Trim(res(1)))
        ' The terminal's response code for the decline.
        Assert.StartsWith("[51]", res(2))
    End Sub

    <Fact>
    Public Sub CardPaymentOnThePTMTerminalIsApprovedUpToTheLimitAndDeclinedOver()
        Dim res As String() = PayByCard("EDC_PTM", 75000)
        Assert.StartsWith("6032", res(0))
        Assert.StartsWith("PTM", Trim(res(1)))
        res = PayByCard("EDC_PTM", 7500000)
        Assert.Equal("", Trim(res(1)))
        Assert.Contains("over card limit", res(2))
    End Sub

    ''' <summary>A voucher on the stand-in (its state file: VoucherNo;Nominal;ExpDate).</summary>
    Private Function AddVoucher(ByVal pi_dblNominal As Double) As String
        Dim strNo As String = "TV" & Format(Now, "MMddHHmmssfff")
        File.AppendAllText(VoucherState, strNo & ";" & pi_dblNominal & ";" & Format(Now.AddDays(30), "yyyy-MM-dd") & vbLf)
        Return strNo
    End Function

    ''' <summary>The voucher as frmTrn_POSPaymentOtherMethod.GetVoucherData looks it up.</summary>
    Private Function CheckVoucher(ByVal pi_strNo As String) As ServiceVMS.VoucherData
        Dim result As ServiceVMS.VoucherDataList = New ServiceVMS.ServiceSoapClient().getVoucherData(vms_Username, vms_Password, pi_strNo, "", "", "")
        Assert.Equal("1", result.Status)
        Return result.items.Single(Function(v) v.VoucherNo = pi_strNo And v.MultiProduct = "1")
    End Function

    ''' <summary>The voucher as frmTrn_POSPayment saves a sale paid with it.</summary>
    Private Function UseVoucher(ByVal pi_strNo As String, ByVal pi_strTrnNo As String) As ServiceVMS.VoucherTransactionResult
        Return New ServiceVMS.ServiceSoapClient().voucherTransaction(vms_Username, vms_Password, pi_strNo, pi_strTrnNo, Now.ToString("yyyy-MM-dd"), CInt("1"), Trim(G_strBranchID), "NON FUEL")
    End Function

    <Fact>
    Public Sub VoucherIsCheckedForItsNominalThenUsedOnASale()
        Dim strNo As String = AddVoucher(50000)
        Dim voucher As ServiceVMS.VoucherData = CheckVoucher(strNo)
        Assert.False(voucher.TransactionDate <> "")
        Assert.False(CDate(voucher.VoucherExpDate) < pc_GetServerDateTime())
        Assert.Equal(50000, Double.Parse(voucher.VoucherNominal))

        Assert.Equal(1, UseVoucher(strNo, "TRN" & strNo).Status)
        Assert.Equal("TRN" & strNo, CheckVoucher(strNo).TransactionNo)
    End Sub

    <Fact>
    Public Sub UsedVoucherIsRefused()
        Dim strNo As String = AddVoucher(20000)
        Assert.Equal(1, UseVoucher(strNo, "TRN" & strNo).Status)
        ' The payment form refuses a voucher that carries a transaction date.
        Assert.True(CheckVoucher(strNo).TransactionDate <> "")
        Dim res As ServiceVMS.VoucherTransactionResult = UseVoucher(strNo, "TRN2" & strNo)
        Assert.Equal(0, res.Status)
        Assert.Contains("already used", res.Description)
    End Sub

    <Fact>
    Public Sub BillIsInquiredThenPaidThenRefusedAsAlreadyPaid()
        ' A bill on the stand-in (its state file: ID;RefNo;CustID;Name;Amount;ProductID;Status;POSNo).
        Dim strStamp As String = Format(Now, "MMddHHmmssfff")
        Dim strRefNo As String = "BL" & strStamp
        File.AppendAllText(BillState, "9" & strStamp & ";" & strRefNo & ";CUST" & strStamp & ";Test Customer;15000;;UNPAID;" & vbLf)
        Dim svc As New ServiceBPP.ServiceBPPSoapClient

        ' frmTrn_BPPSwitch: inquiry by the bill's barcode and customer.
        Dim req As New ServiceBPP.TBPPRequest
        req.BranchID = G_strBranchID
        req.UserID = G_strUserID
        req.RefType = "WATERBOM"
        req.RefNo = strRefNo
        req.CustID = "CUST" & strStamp
        req.ProductID = ""
        Dim rsp As ServiceBPP.TBPPResponse = svc.Inquiry(req)
        Assert.Equal("1", rsp.Result)
        Assert.Equal("0", rsp.Status)
        Assert.Equal(15000, CDbl(rsp.Amount))
        Dim strID As String = rsp.ID
        Assert.Equal(CDbl("9" & strStamp), CDbl(strID))

        ' frmTrn_POSPayment saving the sale: inquiry by ID, then payment of the price.
        Dim rq As New ServiceBPP.TBPPRequest
        rq.BranchID = G_strBranchID
        rq.UserID = G_strUserID
        rq.RefNo = ""
        rq.RefType = ""
        rq.ID = strID
        rq.Amount = 0
        Assert.Equal("1", svc.Inquiry(rq).Result)
        rq.Amount = 15000
        Dim rs As ServiceBPP.TBPPResponse = svc.Payment(rq)
        Assert.Equal("1", rs.Result)
        Assert.Equal("1", rs.Status)
        Assert.Contains(strRefNo, rs.Receipt)

        ' Paid once: a second inquiry and payment are refused.
        rsp = svc.Inquiry(req)
        Assert.Equal("0", rsp.Result)
        Assert.Equal("1", rsp.Status)
        rs = svc.Payment(rq)
        Assert.Equal("0", rs.Result)
        Assert.Contains("already paid", rs.Message)
    End Sub

    <Fact>
    Public Sub BillWithoutAnItemIsPaidForItsAmountAndRecordedAsAPaymentPointSale()
        Dim strRef As String = AddBill(80000, "")
        Dim rsp As ServiceBPP.TBPPResponse = Inquire(strRef)
        Assert.Equal({"1", ""}, {rsp.Result, rsp.ProductID})
        Dim trn As New clsTransaction
        Assert.True(trn.INSERTUPDATE_BPPPAYMENT(rsp.ID, "PLN", strRef, "", rsp.Amount, rsp.Status, G_strBranchID, UserID, "", "", ""))

        ' frmTrn_BPPSwitch hands its bill line to frmTrn_POSPayment; Savedata_BPP records it with the cash and change.
        Dim strPrefix As String = G_strBranchID & "-BP-" & Format(pc_GetServerDateTime(), "yyMM")
        Dim strNo As String = strPrefix & pc_GetTableAutoNo("S_BPP", "BPPNo", 5, strPrefix)
        Dim dtDay As Date = pc_GetServerDateTime().Date
        Assert.True(trn.INSERT_BPP1(Fill("S_BPP", "BPPNo,Sts,BranchId,BPPDate,BPPDateTime,CashierID,ShiftID,UserID,TotalTransaction,TotalStruct,ExtraCharge,Payment,Change,TransactionCount",
                                         {strNo, "C", G_strBranchID, dtDay, Now, "01", "1", UserID, 80000, 80000, 0, 100000, 20000, 1}),
                                    Fill("S_BPPDetail", "BPPNo,BPPDate,BPPProduct,BPPDescription,Qty,Price,TaxRate,TaxAmount,Subtotal,Discount", {strNo, dtDay, "PLN", strRef, 1, CDbl(rsp.Amount), 0, 0, CDbl(rsp.Amount), 0}),
                                    Fill("S_BPPPaymentMethod", "BPPNo,BPPDate,PaymentMethod,Amount,TotalAmount", {strNo, dtDay, "CASH", 100000, 100000}, {strNo, dtDay, "CHANGE", -20000, -20000}), Nothing))
        ' Then frmTrn_BPPSwitch commits the bill for its amount and records the answer.
        Dim rs As ServiceBPP.TBPPResponse = New ServiceBPP.ServiceBPPSoapClient().Commit(New ServiceBPP.TBPPRequest With {.BranchID = G_strBranchID, .UserID = UserID, .RefType = "PLN", .RefNo = strRef, .ID = rsp.ID, .Amount = CDbl(rsp.Amount)})
        Assert.Equal("1", rs.Result)
        Assert.True(trn.INSERTUPDATE_BPPPAYMENT(rsp.ID, "PLN", strRef, "", CDbl(rsp.Amount), rs.Status, G_strBranchID, UserID, "", "", ""))

        ' The receipt reads the line and payments back; the bill is paid at the service.
        Assert.Equal(80000.0, CDbl(trn.GET_BPP2(strNo, "").Tables(0).Rows(0)("Subtotal")))
        Assert.Equal(80000.0, CDbl(trn.GET_BPP_PAYMENT(strNo).Tables(0).Compute("SUM(TotalAmount)", "")))
        Assert.Equal("1", Trim(Scalar("SELECT Status FROM T_BPPPayment WHERE GUID=" & pc_StrToSQL(rsp.ID))))
        Assert.Contains("already paid", Inquire(strRef).Message)
    End Sub

    <Fact>
    Public Sub BillWithAnItemIsSoldAtTheBillsAmountNotTheItemsPrice()
        Dim strItem As String = "BI" & Format(Now, "MMddHHmmssfff")
        Assert.True(da_ExecSQL("INSERT INTO I_Item (ItemId, ItemName, BaseUOM, StatusItem, BOM, Active) VALUES (" & pc_StrToSQL(strItem) & ", 'BILL ITEM', 'PCS', 'NON STOCK', 0, 1)" & SQL_DELI &
                               "INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice) VALUES (" & pc_StrToSQL(strItem) & ", " & pc_StrToSQL(G_strBranchID) & ", 0, 2500)"))
        Dim strRef As String = AddBill(80000, strItem)
        ' frmTrn_BPPSwitch finds the bill's item for the sale; frmTrn_POS.GetItemData prices its line at the bill's amount.
        Dim rsp As ServiceBPP.TBPPResponse = Inquire(strRef)
        Dim drItem As DataRow = New clsMaster().GET_ITEM_SALES(rsp.ProductID, "", "", "", "").Tables(0).Rows(0)
        Assert.Equal(2500.0, CDbl(drItem("SellingPrice")))
        Dim rq As New ServiceBPP.TBPPRequest With {.BranchID = G_strBranchID, .UserID = UserID, .RefNo = "", .RefType = "", .ID = rsp.ID}
        Dim svc As New ServiceBPP.ServiceBPPSoapClient
        ' frmTrn_POSPayment.Savedata pays the line's price: the item's own price is refused, the bill's amount pays it.
        rq.Amount = CDbl(drItem("SellingPrice"))
        Assert.Contains("Invalid amount", svc.Payment(rq).Message)
        rq.Amount = CDbl(rsp.Amount)
        Dim rs As ServiceBPP.TBPPResponse = svc.Payment(rq)
        Assert.Equal({"1", "1"}, {rs.Result, rs.Status})
        Dim trn As New clsTransaction
        Assert.True(trn.INSERTUPDATE_BPPPAYMENT(rq.ID, "", "", "", rq.Amount, rs.Status, G_strBranchID, UserID, strRef & "-S", pc_GetServerDateTime().Date, ""))
        Assert.Equal(80000.0, CDbl(trn.GET_BPPPAYMENT_BYPOSNO(strRef & "-S").Tables(0).Rows(0)("Amount")))
    End Sub

    ''' <summary>A bill on the stand-in (its state file: ID;RefNo;CustID;Name;Amount;ProductID;Status;POSNo); returns its RefNo.</summary>
    Private Function AddBill(ByVal pi_dblAmount As Double, ByVal pi_strProductID As String) As String
        Dim strStamp As String = Format(Now, "MMddHHmmssfff") & Threading.Interlocked.Increment(s_intBill)
        File.AppendAllText(BillState, "8" & strStamp & ";BL" & strStamp & ";CUST" & strStamp & ";Test Customer;" & pi_dblAmount & ";" & pi_strProductID & ";UNPAID;" & vbLf)
        Return "BL" & strStamp
    End Function

    ''' <summary>frmTrn_BPPSwitch.btnSearch_Click: the inquiry by the bill's barcode.</summary>
    Private Function Inquire(ByVal pi_strRefNo As String) As ServiceBPP.TBPPResponse
        Return New ServiceBPP.ServiceBPPSoapClient().Inquiry(New ServiceBPP.TBPPRequest With {.BranchID = G_strBranchID, .UserID = UserID, .RefType = "PLN", .RefNo = pi_strRefNo, .CustID = "", .ProductID = ""})
    End Function

    ''' <summary>The table's template (pc_GetDSTemplate, as the forms take it) with one row per value list.</summary>
    Private Function Fill(ByVal pi_strTable As String, ByVal pi_strCols As String, ParamArray pi_objRows()() As Object) As DataSet
        Dim ds As DataSet = pc_GetDSTemplate(pi_strTable)
        For Each objRow() As Object In pi_objRows
            Dim dr As DataRow = ds.Tables(0).Rows.Add()
            Dim strCols() As String = pi_strCols.Split(","c)
            For i As Integer = 0 To strCols.Length - 1
                dr(strCols(i)) = objRow(i)
            Next
        Next
        Return ds
    End Function
End Class
