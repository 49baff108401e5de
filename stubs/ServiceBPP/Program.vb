' Stand-in for the bill payment web service (ServiceBPP, SOAP 1.1, namespace
' "http://tempuri.org/") that the POS, PaymentPoint and BPP switch call: Inquiry, Payment, Commit.
' It listens on http://127.0.0.1:18082/ServiceBPP.asmx (or --port N) and keeps its bills in a
' state file (default /tmp/quadeto-bpp.txt, one bill a line: ID;RefNo;CustID;Name;Amount;ProductID;
' Status;POSNo). Inquiry finds a bill by ID or by RefNo (with CustID when given) and answers it
' UNPAID or already paid (Status 0 or 1, the numeric code the program stores); Payment pays it once, for its exact amount; Commit confirms a paid bill.
' Usage: dotnet ServiceBPP.dll [--port N] [--state FILE]
'        dotnet ServiceBPP.dll --add RefNo CustID Name Amount [ProductID] [--state FILE]   (adds a bill)
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

''' <summary>
''' Each request body is read whole. The first element under the SOAP Body names the operation, and
''' the fields of its "req" child are read by local name and trimmed. Under one lock, the bill list
''' is loaded from the state file, changed by Inquiry, Payment or Commit, and then written back
''' whole, so the next request sees the result. Answer builds each reply, which is written out as
''' the operation's Result element in a fixed field order, leaving out absent keys. The --add mode
''' appends one bill with the next numeric ID and exits without listening.
''' </summary>
Module Program
    Private ReadOnly NS As XNamespace = "http://tempuri.org/"
    Private ReadOnly SOAP As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private m_strState As String = "/tmp/quadeto-bpp.txt"
    Private ReadOnly m_lock As New Object

    Private Class Bill
        Public ID, RefNo, CustID, Name, Amount, ProductID, Status, POSNo As String
    End Class

    Function Main(args As String()) As Integer
        Dim port As Integer = 18082
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--state" : m_strState = args(i + 1)
            End Select
        Next
        If args.Length > 0 AndAlso args(0) = "--add" Then
            Dim lst = Load()
            Dim id As Long = If(lst.Count = 0, 1, lst.Max(Function(b) CLng(b.ID)) + 1)
            lst.Add(New Bill With {.ID = CStr(id), .RefNo = args(1), .CustID = args(2), .Name = args(3), .Amount = args(4),
                                   .ProductID = If(args.Length > 5 AndAlso Not args(5).StartsWith("--"), args(5), ""), .Status = "UNPAID", .POSNo = ""})
            Save(lst)
            Console.WriteLine("bill " & args(1) & " added with ID " & id)
            Return 0
        End If

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("ServiceBPP stand-in on http://127.0.0.1:" & port & "/ServiceBPP.asmx, state " & m_strState)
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
        Dim req As XElement = op.Elements().FirstOrDefault(Function(x) x.Name.LocalName = "req")
        Dim f = Function(name As String) If(req Is Nothing, "", CStr(If(req.Elements().FirstOrDefault(Function(x) x.Name.LocalName = name), "")).Trim())
        Dim res As Dictionary(Of String, String)
        SyncLock m_lock
            Dim lst = Load()
            Select Case op.Name.LocalName
                Case "Inquiry" : res = Inquiry(lst, f("ID"), f("RefNo"), f("CustID"))
                Case "Payment" : res = Payment(lst, f("ID"), f("RefNo"), f("Amount"), f("POSNo"))
                Case "Commit" : res = Commit(lst, f("ID"))
                Case Else : Throw New InvalidOperationException("unknown operation " & op.Name.LocalName)
            End Select
            Save(lst)
        End SyncLock
        Console.WriteLine(op.Name.LocalName & " " & f("ID") & f("RefNo") & " -> " & res("Result") & " " & res("Message"))

        ' TBPPResponse members in data contract order.
        Dim result As New XElement(NS + (op.Name.LocalName & "Result"))
        For Each name In {"Result", "Code", "Message", "ProductID", "ProductID2", "ID", "Amount", "Receipt", "Status", "CustID", "Qty", "Qty2"}
            If res.ContainsKey(name) Then result.Add(New XElement(NS + name, res(name)))
        Next
        Dim env As New XElement(SOAP + "Envelope", New XAttribute(XNamespace.Xmlns + "s", SOAP),
                                New XElement(SOAP + "Body", New XElement(NS + (op.Name.LocalName & "Response"), result)))
        Dim bytes = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & env.ToString(SaveOptions.DisableFormatting))
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    Private Function Answer(result As String, code As String, message As String, Optional b As Bill = Nothing) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String) From {{"Result", result}, {"Code", code}, {"Message", message}}
        If b IsNot Nothing Then
            d("ProductID") = b.ProductID : d("ProductID2") = "" : d("ID") = b.ID : d("Amount") = b.Amount
            d("Receipt") = "BILL " & b.RefNo & "|" & b.CustID & " " & b.Name & "|AMOUNT " & b.Amount & "|STATUS " & b.Status
            d("Status") = If(b.Status = "UNPAID", "0", "1") : d("CustID") = b.CustID : d("Qty") = "1" : d("Qty2") = "0"
        End If
        Return d
    End Function

    Private Function Find(lst As List(Of Bill), id As String, refNo As String, Optional custID As String = "") As Bill
        If id <> "" Then Return lst.FirstOrDefault(Function(b) b.ID = id)
        Return lst.FirstOrDefault(Function(b) b.RefNo = refNo AndAlso (custID = "" OrElse b.CustID = custID))
    End Function

    Private Function Inquiry(lst As List(Of Bill), id As String, refNo As String, custID As String) As Dictionary(Of String, String)
        Dim b = Find(lst, id, refNo, custID)
        If b Is Nothing Then Return Answer("0", "14", "Bill not found")
        If b.Status <> "UNPAID" Then Return Answer("0", "88", "Bill is already paid", b)
        Return Answer("1", "00", "OK", b)
    End Function

    Private Function Payment(lst As List(Of Bill), id As String, refNo As String, amount As String, posNo As String) As Dictionary(Of String, String)
        Dim b = Find(lst, id, refNo)
        If b Is Nothing Then Return Answer("0", "14", "Bill not found")
        If b.Status <> "UNPAID" Then Return Answer("0", "88", "Bill is already paid", b)
        Dim dblAmt As Double
        If Not Double.TryParse(amount, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, dblAmt) OrElse
           dblAmt <> Double.Parse(b.Amount, Globalization.CultureInfo.InvariantCulture) Then
            Return Answer("0", "13", "Invalid amount " & amount & ", bill is " & b.Amount, b)
        End If
        b.Status = "PAID" : b.POSNo = posNo
        Return Answer("1", "00", "OK", b)
    End Function

    Private Function Commit(lst As List(Of Bill), id As String) As Dictionary(Of String, String)
        Dim b = Find(lst, id, "")
        If b Is Nothing Then Return Answer("0", "14", "Bill not found")
        If b.Status = "UNPAID" Then
            ' A commit settles an inquired bill that the register has taken the money for.
            b.Status = "PAID"
        End If
        Return Answer("1", "00", "OK", b)
    End Function

    Private Function Load() As List(Of Bill)
        Dim lst As New List(Of Bill)
        If Not File.Exists(m_strState) Then Return lst
        For Each line In File.ReadAllLines(m_strState)
            If line.Trim() = "" Then Continue For
            Dim p = (line & ";;;;;;;").Split(";"c)
            lst.Add(New Bill With {.ID = p(0), .RefNo = p(1), .CustID = p(2), .Name = p(3), .Amount = p(4), .ProductID = p(5), .Status = p(6), .POSNo = p(7)})
        Next
        Return lst
    End Function

    Private Sub Save(lst As List(Of Bill))
        File.WriteAllLines(m_strState, lst.Select(Function(b) String.Join(";", b.ID, b.RefNo, b.CustID, b.Name, b.Amount, b.ProductID, b.Status, b.POSNo)))
    End Sub
End Module
