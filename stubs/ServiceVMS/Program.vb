' Stand-in for the voucher management web service (ServiceVMS, SOAP 1.1, namespace
' "VoucherManagement") that the POS payment screens call: getVoucherData and voucherTransaction.
' It listens on http://127.0.0.1:18081/Service.asmx (or --port N), keeps its vouchers in a state
' file (default /tmp/quadeto-vms.txt, one voucher a line: VoucherNo;Nominal;ExpDate;TransactionNo;
' TransactionDate;Shift;UnitNo;ProductName) and answers from that state. A voucher is used once:
' voucherTransaction records the sale on it and refuses it afterwards.
' Usage: dotnet ServiceVMS.dll [--port N] [--state FILE] [--user U --password P]
'        dotnet ServiceVMS.dll --add VoucherNo Nominal ExpDate [--state FILE]   (adds a voucher)
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Module Program
    Private ReadOnly NS As XNamespace = "VoucherManagement"
    Private ReadOnly SOAP As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private m_strState As String = "/tmp/quadeto-vms.txt"
    Private m_strUser As String = "quadeto"
    Private m_strPassword As String = "quadeto"
    Private ReadOnly m_lock As New Object

    Private Class Voucher
        Public VoucherNo, Nominal, ExpDate, TransactionNo, TransactionDate, Shift, UnitNo, ProductName As String
    End Class

    Function Main(args As String()) As Integer
        Dim port As Integer = 18081
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--state" : m_strState = args(i + 1)
                Case "--user" : m_strUser = args(i + 1)
                Case "--password" : m_strPassword = args(i + 1)
            End Select
        Next
        If args.Length > 0 AndAlso args(0) = "--add" Then
            Dim lst = Load()
            lst.RemoveAll(Function(v) v.VoucherNo = args(1))
            lst.Add(New Voucher With {.VoucherNo = args(1), .Nominal = args(2), .ExpDate = args(3)})
            Save(lst)
            Console.WriteLine("voucher " & args(1) & " added")
            Return 0
        End If

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("ServiceVMS stand-in on http://127.0.0.1:" & port & "/Service.asmx, state " & m_strState)
        Do
            Dim ctx = listener.GetContext()
            Try
                Handle(ctx)
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
                Try : ctx.Response.StatusCode = 500 : ctx.Response.Close() : Catch : End Try
            End Try
        Loop
    End Function

    Private Sub Handle(ctx As HttpListenerContext)
        Dim body As String
        Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            body = r.ReadToEnd()
        End Using
        Dim op As XElement = XDocument.Parse(body).Descendants(SOAP + "Body").Elements().First()
        Dim f = Function(name As String) CStr(If(op.Elements().FirstOrDefault(Function(x) x.Name.LocalName = name), ""))
        Dim result As XElement
        Console.WriteLine(op.Name.LocalName & " " & f("VoucherNo"))
        Select Case op.Name.LocalName
            Case "getVoucherData" : result = GetVoucherData(f("Username"), f("Password"), f("VoucherNo"))
            Case "voucherTransaction" : result = VoucherTransaction(f("Username"), f("Password"), f("VoucherNo"), f("TransactionNo"), f("TransactionDate"), f("TransactionShift"), f("UnitNo"), f("ProductName"))
            Case Else
                Throw New InvalidOperationException("unknown operation " & op.Name.LocalName)
        End Select
        Dim env As New XElement(SOAP + "Envelope", New XAttribute(XNamespace.Xmlns + "s", SOAP), New XElement(SOAP + "Body", result))
        Dim bytes = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & env.ToString(SaveOptions.DisableFormatting))
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    ' Elements in the order of the data contract (VoucherNo, VoucherType, then by Order).
    Private Function VoucherXml(v As Voucher) As XElement
        Dim x As New XElement(NS + "VoucherData", New XElement(NS + "VoucherNo", v.VoucherNo), New XElement(NS + "VoucherType", "PTPR"),
                              New XElement(NS + "VoucherNominal", v.Nominal), New XElement(NS + "MultiProduct", "1"),
                              New XElement(NS + "VoucherExpDate", v.ExpDate))
        If v.TransactionNo <> "" Then
            x.Add(New XElement(NS + "TransactionNo", v.TransactionNo), New XElement(NS + "TransactionDate", v.TransactionDate),
                  New XElement(NS + "TransactionShift", v.Shift), New XElement(NS + "TransactionUnitNo", v.UnitNo),
                  New XElement(NS + "ProductNameTransaction", v.ProductName))
        End If
        x.Add(New XElement(NS + "IsValid", "1"), New XElement(NS + "IsUsed", If(v.TransactionNo <> "", "1", "0")))
        Return x
    End Function

    Private Function GetVoucherData(user As String, pwd As String, voucherNo As String) As XElement
        Dim res As New XElement(NS + "getVoucherDataResult")
        If user <> m_strUser Or pwd <> m_strPassword Then
            res.Add(New XElement(NS + "items"), New XElement(NS + "Status", "0"), New XElement(NS + "Description", "Invalid username or password"))
        Else
            Dim items As New XElement(NS + "items")
            SyncLock m_lock
                For Each v In Load().Where(Function(x) voucherNo = "" OrElse x.VoucherNo = voucherNo)
                    items.Add(VoucherXml(v))
                Next
            End SyncLock
            Dim found As Boolean = items.HasElements
            res.Add(items, New XElement(NS + "Status", If(found, "1", "0")), New XElement(NS + "Description", If(found, "OK", "Voucher not found")))
        End If
        Return New XElement(NS + "getVoucherDataResponse", res)
    End Function

    Private Function VoucherTransaction(user As String, pwd As String, voucherNo As String, trnNo As String, trnDate As String,
                                        shift As String, unitNo As String, product As String) As XElement
        Dim status As String = "0", desc As String
        If user <> m_strUser Or pwd <> m_strPassword Then
            desc = "Invalid username or password"
        Else
            SyncLock m_lock
                Dim lst = Load()
                Dim v = lst.FirstOrDefault(Function(x) x.VoucherNo = voucherNo)
                If v Is Nothing Then
                    desc = "Voucher not found"
                ElseIf v.TransactionNo <> "" Then
                    desc = "Voucher is already used by " & v.TransactionNo
                ElseIf Date.Parse(v.ExpDate) < Date.Today Then
                    desc = "Voucher is expired"
                Else
                    v.TransactionNo = trnNo : v.TransactionDate = trnDate : v.Shift = shift : v.UnitNo = unitNo : v.ProductName = product
                    Save(lst)
                    status = "1" : desc = "OK"
                End If
            End SyncLock
        End If
        Return New XElement(NS + "voucherTransactionResponse", New XElement(NS + "voucherTransactionResult",
                            New XElement(NS + "VoucherNo", voucherNo), New XElement(NS + "Status", status), New XElement(NS + "Description", desc)))
    End Function

    Private Function Load() As List(Of Voucher)
        Dim lst As New List(Of Voucher)
        If Not File.Exists(m_strState) Then Return lst
        For Each line In File.ReadAllLines(m_strState)
            If line.Trim() = "" Then Continue For
            Dim p = (line & ";;;;;;;").Split(";"c)
            lst.Add(New Voucher With {.VoucherNo = p(0), .Nominal = p(1), .ExpDate = p(2), .TransactionNo = p(3), .TransactionDate = p(4),
                                      .Shift = p(5), .UnitNo = p(6), .ProductName = p(7)})
        Next
        Return lst
    End Function

    Private Sub Save(lst As List(Of Voucher))
        File.WriteAllLines(m_strState, lst.Select(Function(v) String.Join(";", v.VoucherNo, v.Nominal, v.ExpDate, v.TransactionNo, v.TransactionDate, v.Shift, v.UnitNo, v.ProductName)))
    End Sub
End Module
