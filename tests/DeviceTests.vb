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
    End Sub

    <Fact>
    Public Sub CardPaymentOnTheMandiriTerminalIsApprovedUpToTheLimitAndDeclinedOver()
        Dim res As String() = PayByCard("EDC_MANDIRI", 250000)
        Assert.StartsWith("5264", res(0))
        Assert.Equal(6, Trim(res(1)).Length)
        res = PayByCard("EDC_MANDIRI", 5000001)
        Assert.Equal("", Trim(res(1)))
        Assert.NotEqual("", res(2))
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

        Dim res As ServiceVMS.VoucherTransactionResult = UseVoucher(strNo, "TRN" & strNo)
        Assert.Equal(1, res.Status)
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
End Class
