' Stand-in for the card terminals (EDC) on the register's serial ports: BCA, Mandiri and PTM.
' socat gives the program a pseudo-terminal whose name is the port the program's modEDC_* modules
' open (My.Settings.PortBCA / PortMandiri / PortPTM); this peer reads their request frames on
' stdin and answers on stdout in each terminal's framing: ACK (06) for a good frame, NAK (15) for a
' bad check byte, then the sale response. A sale is approved up to the card limit (--limit,
' default 5000000) and declined above it; the approval code and reference are computed from the
' invoice and amount. start.sh runs one peer per terminal:
'   socat pty,raw,echo=0,link=/tmp/quadeto-edc-bca EXEC:"dotnet EDC.dll --bank BCA"
Imports System.IO
Imports System.Text

Module Program
    Private m_in As Stream
    Private m_out As Stream
    Private m_dblLimit As Double = 5000000
    Private Const STX As Byte = 2, ETX As Byte = 3, ACK As Byte = 6, NAK As Byte = 21

    Function Main(args As String()) As Integer
        Dim bank As String = "BCA"
        For i As Integer = 0 To args.Length - 1
            If args(i) = "--bank" Then bank = args(i + 1).ToUpperInvariant()
            If args(i) = "--limit" Then m_dblLimit = Double.Parse(args(i + 1), Globalization.CultureInfo.InvariantCulture)
        Next
        m_in = Console.OpenStandardInput()
        m_out = Console.OpenStandardOutput()
        Log("EDC " & bank & " ready, limit " & m_dblLimit)
        Try
            Do
                Select Case bank
                    Case "BCA" : ServeBCA()
                    Case "MANDIRI" : ServeMandiri()
                    Case "PTM" : ServePTM()
                    Case Else : Log("unknown bank " & bank) : Return 2
                End Select
            Loop
        Catch ex As EndOfStreamException
            Return 0
        End Try
    End Function

    Private Sub Log(s As String)
        Console.Error.WriteLine(Date.Now.ToString("HH:mm:ss") & " " & s)
    End Sub

    Private Function ReadByte() As Byte
        Dim b As Integer = m_in.ReadByte()
        If b < 0 Then Throw New EndOfStreamException()
        Return CByte(b)
    End Function

    Private Function ReadBytes(n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        For i As Integer = 0 To n - 1
            buf(i) = ReadByte()
        Next
        Return buf
    End Function

    Private Sub Send(bytes As Byte())
        m_out.Write(bytes, 0, bytes.Length)
        m_out.Flush()
    End Sub

    Private Function Xor8(bytes As IEnumerable(Of Byte)) As Byte
        Dim x As Byte = 0
        For Each b In bytes
            x = x Xor b
        Next
        Return x
    End Function

    Private Function Ascii(s As String) As Byte()
        Return Encoding.Latin1.GetBytes(s)
    End Function

    ' The same sale always gets the same codes: they are derived from invoice and amount.
    Private Function Code(seed As String, digits As Integer) As String
        Dim h As Long = 17
        For Each c As Char In seed
            h = (h * 31 + AscW(c)) Mod 1000000007L
        Next
        Return (h Mod CLng(10 ^ digits)).ToString().PadLeft(digits, "0"c)
    End Function

    Private Function Approve(amount As Double) As Boolean
        Return amount > 0 AndAlso amount <= m_dblLimit
    End Function

    ' ---- BCA: STX, 2-byte BCD length, body, ETX, LRC over length+body+ETX ----
    Private Sub ServeBCA()
        Dim b As Byte = ReadByte()
        If b <> STX Then Return                      ' ACK/NAK from the register, or noise
        Dim lenBytes = ReadBytes(2)
        Dim length As Integer = CInt((lenBytes(0) >> 4) * 1000 + (lenBytes(0) And 15) * 100 + (lenBytes(1) >> 4) * 10 + (lenBytes(1) And 15))
        Dim body = ReadBytes(length)
        Dim etx = ReadByte()
        Dim lrc = ReadByte()
        If etx <> ETX OrElse lrc <> Xor8(lenBytes.Concat(body).Concat({ETX})) Then
            Log("BCA bad frame, NAK") : Send({NAK}) : Return
        End If
        Send({ACK})
        Dim req As String = Encoding.Latin1.GetString(body)
        Dim transType As String = req.Substring(1, 2)
        Dim amount As Double = Double.Parse(req.Substring(3, 12)) / 100
        Dim invoice As String = req.Substring(52, 6).Trim()
        Dim ok As Boolean = Approve(amount)
        Dim pan As String = "4571" & Code(invoice & "pan", 8) & Code(invoice, 4)
        Log("BCA sale " & amount & " inv " & invoice & " -> " & If(ok, "approved", "declined"))
        Dim res As New StringBuilder
        res.Append(Chr(1)).Append(transType).Append(req.Substring(3, 12)).Append(req.Substring(15, 12))
        res.Append(pan.PadRight(19)).Append("2912").Append(If(ok, "00", "51"))
        res.Append(Code(invoice & amount, 12)).Append(If(ok, Code(amount & invoice, 6), "      "))
        res.Append(Date.Now.ToString("yyyyMMdd")).Append(Date.Now.ToString("HHmmss"))
        res.Append("000885000123456".PadRight(15)).Append("BCA00001").Append("N")
        res.Append("CARD HOLDER".PadRight(26)).Append(Space(16)).Append(invoice.PadLeft(6, "0"c))
        Dim resBody = Ascii(res.ToString())
        Dim l As String = resBody.Length.ToString().PadLeft(4, "0"c)
        Dim resLen As Byte() = {CByte((AscW(l(0)) - 48) * 16 + AscW(l(1)) - 48), CByte((AscW(l(2)) - 48) * 16 + AscW(l(3)) - 48)}
        Dim frame As New List(Of Byte) From {STX}
        frame.AddRange(resLen) : frame.AddRange(resBody) : frame.Add(ETX)
        frame.Add(Xor8(resLen.Concat(resBody).Concat({ETX})))
        Send(frame.ToArray())
    End Sub

    ' ---- Mandiri: STX, 01 '1' '0', amount(12), 12 zeros, invoice(10), ETX, LRC (after STX) ----
    Private Sub ServeMandiri()
        Dim b As Byte = ReadByte()
        If b <> STX Then Return
        Dim rest = ReadBytes(39)                    ' 37 characters, ETX and LRC
        If rest(37) <> ETX OrElse rest(38) <> Xor8(rest.Take(38)) Then
            Log("Mandiri bad frame, NAK") : Send({NAK}) : Return
        End If
        Send({ACK})
        Dim req As String = Encoding.Latin1.GetString(rest)
        Dim amount As Double = Double.Parse(req.Substring(3, 12))
        Dim invoice As String = req.Substring(27, 10)
        Dim ok As Boolean = Approve(amount)
        Log("Mandiri sale " & amount & " inv " & invoice & " -> " & If(ok, "approved", "declined"))
        Dim pan As String = "5264" & Code(invoice & "pan", 8) & Code(invoice, 4)
        Dim fields As String() = {"MDR00001", "000071000123456", "SALE", pan, "2912", "00", If(ok, "00", "51"),
                                  Code(invoice & amount, 12), Date.Now.ToString("yyyyMMdd"), Date.Now.ToString("HHmmss"),
                                  invoice, If(ok, Code(amount & invoice, 6), ""), amount.ToString("0"), "0"}
        Dim frame As New List(Of Byte) From {STX}
        frame.AddRange(Ascii(Chr(1) & "1" & "0" & "00"))
        frame.AddRange(Ascii(String.Join("|", fields)))
        frame.Add(ETX)
        frame.Add(Xor8(frame.Skip(1)))
        Send(frame.ToArray())
    End Sub

    ' ---- PTM: type(4) product(20) amount(10) other(10) yyyyMMddHHmmss(14) LRC ----
    Private Sub ServePTM()
        Dim first As Byte = ReadByte()
        If first = ACK OrElse first = NAK Then Return
        Dim rest = ReadBytes(58)
        Dim req As String = Chr(first) & Encoding.Latin1.GetString(rest, 0, 57)
        If rest(57) <> Xor8(Ascii(req)) Then
            Log("PTM bad frame, NAK") : Send({NAK}) : Return
        End If
        Send({ACK})
        Dim amount As Double = Double.Parse(req.Substring(24, 10).Trim())
        Dim ok As Boolean = Approve(amount)
        Log("PTM sale " & amount & " -> " & If(ok, "approved", "declined"))
        Dim res As String
        If ok Then
            res = req.Substring(0, 4) & "0000" & ("PTM" & Code(req, 12)).PadRight(20) & ("6032" & Code(req & "bin", 12))
        Else
            res = req.Substring(0, 4) & "0051" & "Declined: amount over card limit".PadRight(60)
        End If
        Send(Ascii(res & Chr(Xor8(Ascii(res)))))
    End Sub
End Module
