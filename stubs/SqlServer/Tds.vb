' Stands in for: the SQL Server network protocol (TDS 7.4) as seen by System.Data.SqlClient.
' Packet framing, PRELOGIN / LOGIN7 answers, result tokens (COLMETADATA, ROW, DONE, ERROR, ENVCHANGE,
' RETURNSTATUS) and the decoding of RPC parameter values.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>One result column as sent in COLMETADATA.</summary>
Public Class TdsColumn
    Public Name As String
    Public Kind As String        ' int, bit, float, decimal, datetime, time, nvarchar, varbinary
    Public Size As Integer       ' bytes for int/float; max chars for nvarchar (-1 = max)
    Public Precision As Integer = 38
    Public Scale As Integer
    Public Identity As Boolean
End Class

''' <summary>Reads whole TDS messages from the client and writes tabular-result packets back.</summary>
Public Class TdsChannel
    Private ReadOnly _s As Stream
    Public PacketSize As Integer = 4096
    Public LastStatus As Integer
    Public Out As New MemoryStream

    Public Sub New(s As Stream)
        _s = s
    End Sub

    ''' <summary>Returns the message type and its payload (all packets up to end-of-message); Nothing at close.</summary>
    Public Function ReadMessage(ByRef type As Integer) As Byte()
        Dim ms As New MemoryStream
        Dim first = True
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            If first Then type = h(0) : LastStatus = h(1) : first = False
            Dim len = (CInt(h(2)) << 8) Or h(3)
            Dim body = ReadExact(len - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim r = _s.Read(b, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return b
    End Function

    ''' <summary>Sends everything written to Out as one message of tabular-result packets.</summary>
    Public Sub Flush(Optional type As Integer = 4)
        Dim data = Out.ToArray()
        Out = New MemoryStream
        If data.Length = 0 Then Return
        Dim chunk = Math.Max(512, PacketSize) - 8
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(chunk, data.Length - pos)
            Dim last = pos + n >= data.Length
            ' The two SPID bytes of every packet header are written as zero and the packet number
            ' wraps after 255, whereas SQL Server puts the session's SPID into those header bytes.
            Dim h() As Byte = {CByte(type), CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, CByte(id And &HFF), 0}
            _s.Write(h, 0, 8)
            _s.Write(data, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        _s.Flush()
    End Sub

    ' ---- primitive writers -------------------------------------------------------------------
    Public Sub U8(v As Integer)
        Out.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub
    Public Sub U32(v As Long)
        Out.Write(BitConverter.GetBytes(CUInt(v And &HFFFFFFFFL)), 0, 4)
    End Sub
    Public Sub U64(v As Long)
        Out.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Raw(b() As Byte)
        Out.Write(b, 0, b.Length)
    End Sub
    Public Sub BVarChar(s As String)
        s = If(s, "")
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub USVarChar(s As String)
        s = If(s, "")
        If s.Length > 32000 Then s = s.Substring(0, 32000)
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Shared ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}

    ' ---- tokens ----------------------------------------------------------------------------------
    Public Sub PreLoginReply()
        ' VERSION, ENCRYPTION (NOT_SUP), INSTOPT, THREADID, MARS, terminator
        Dim opts() As Byte = {0, 1, 2, 3, 4}
        Dim lens() As Integer = {6, 1, 1, 4, 1}
        Dim off = opts.Length * 5 + 1
        For i = 0 To opts.Length - 1
            U8(opts(i)) : U8(off >> 8) : U8(off) : U8(lens(i) >> 8) : U8(lens(i))
            off += lens(i)
        Next
        U8(&HFF)
        Raw(New Byte() {15, 0, 7, &HD0, 0, 0}) ' version 15.0.2000
        U8(2)                                  ' ENCRYPT_NOT_SUP
        U8(0)
        U32(0)
        U8(0)
        Flush()
    End Sub

    Public Sub EnvChange(kind As Integer, newV As String, oldV As String)
        U8(&HE3)
        U16(3 + 2 * (newV.Length + oldV.Length))
        U8(kind) : BVarChar(newV) : BVarChar(oldV)
    End Sub

    Public Sub EnvChangeBytes(kind As Integer, newV() As Byte, oldV() As Byte)
        U8(&HE3)
        U16(3 + newV.Length + oldV.Length)
        U8(kind) : U8(newV.Length) : Raw(newV) : U8(oldV.Length) : Raw(oldV)
    End Sub

    Public Sub LoginAck(tdsVersion As UInteger)
        Dim prog = "Microsoft SQL Server"
        U8(&HAD)
        U16(1 + 4 + 1 + prog.Length * 2 + 4)
        U8(1)
        U8(CInt(tdsVersion >> 24)) : U8(CInt(tdsVersion >> 16)) : U8(CInt(tdsVersion >> 8)) : U8(CInt(tdsVersion))
        BVarChar(prog)
        Raw(New Byte() {15, 0, 7, &HD0})
    End Sub

    Public Const DONE_MORE = 1, DONE_ERROR = 2, DONE_COUNT = &H10, DONE_ATTN = &H20

    ''' <summary>token: &amp;HFD DONE, &amp;HFE DONEPROC, &amp;HFF DONEINPROC.</summary>
    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        U8(token) : U16(status) : U16(curCmd) : U64(count)
    End Sub

    Public Sub ErrorToken(number As Integer, cls As Integer, msg As String, Optional proc As String = "", Optional line As Integer = 1)
        ' Every error names the same fixed server, whatever machine is answering, unlike SQL
        ' Server, which reports its own instance name.
        Dim server = "QUADETO"
        U8(&HAA)
        U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + server.Length * 2 + 1 + proc.Length * 2 + 4)
        ' The state byte is always 1 and the line number defaults to 1, whereas SQL Server sends
        ' the actual state and line of the error it raised.
        U32(number) : U8(1) : U8(cls)
        USVarChar(msg) : BVarChar(server) : BVarChar(proc) : U32(line)
    End Sub

    Public Sub ReturnStatus(v As Integer)
        U8(&H79) : U32(v)
    End Sub

    Public Sub ColMetadata(cols As List(Of TdsColumn))
        U8(&H81) : U16(cols.Count)
        For Each c In cols
            U32(0)
            ' Every column is announced as nullable and updatable regardless of how it was
            ' declared, and only identity columns get another value, whereas SQL Server sets these
            ' flags for each column from its definition.
            Dim flags = &H9 ' nullable, read/write
            If c.Identity Then flags = &H11
            U16(flags)
            Select Case c.Kind
                Case "int" : U8(&H26) : U8(c.Size)
                Case "bit" : U8(&H68) : U8(1)
                Case "float" : U8(&H6D) : U8(8)
                Case "decimal" : U8(&H6A) : U8(17) : U8(c.Precision) : U8(c.Scale)
                Case "datetime" : U8(&H6F) : U8(8)
                ' Time columns are always announced with scale 7, the largest, whereas SQL Server
                ' announces the scale the column was declared with.
                Case "time" : U8(&H29) : U8(7)
                Case "varbinary" : U8(&HA5) : U16(&HFFFF)
                Case Else
                    U8(&HE7)
                    If c.Size > 0 AndAlso c.Size <= 4000 Then U16(c.Size * 2) Else U16(&HFFFF)
                    Raw(Collation)
            End Select
            BVarChar(c.Name)
        Next
    End Sub

    Public Sub Row(cols As List(Of TdsColumn), vals() As Object)
        U8(&HD1)
        For i = 0 To cols.Count - 1
            WriteValue(cols(i), vals(i))
        Next
    End Sub

    Private Sub WriteValue(c As TdsColumn, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case c.Kind
            Case "int"
                If isNull Then U8(0) : Return
                Dim l = Convert.ToInt64(v)
                U8(c.Size)
                Select Case c.Size
                    Case 1 : U8(CInt(l And &HFF))
                    Case 2 : U16(CInt(l And &HFFFF))
                    Case 4 : U32(l)
                    Case Else : U64(l)
                End Select
            Case "bit"
                If isNull Then U8(0) : Return
                U8(1) : U8(If(Convert.ToBoolean(v), 1, 0))
            Case "float"
                If isNull Then U8(0) : Return
                U8(8) : Raw(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case "decimal"
                If isNull Then U8(0) : Return
                Dim d = Math.Round(Convert.ToDecimal(v), Math.Min(c.Scale, 28), MidpointRounding.AwayFromZero)
                Dim bi = New System.Numerics.BigInteger(d * CDec(10 ^ Math.Min(c.Scale, 28)))
                If c.Scale > 28 Then bi *= System.Numerics.BigInteger.Pow(10, c.Scale - 28)
                Dim mag = System.Numerics.BigInteger.Abs(bi).ToByteArray()
                Dim b(15) As Byte
                Array.Copy(mag, b, Math.Min(16, mag.Length))
                U8(17) : U8(If(bi.Sign < 0, 0, 1)) : Raw(b)
            Case "datetime"
                If isNull Then U8(0) : Return
                Dim dt As DateTime
                If TypeOf v Is DateTimeOffset Then
                    dt = CType(v, DateTimeOffset).DateTime
                ElseIf TypeOf v Is TimeSpan Then
                    dt = New DateTime(1900, 1, 1) + CType(v, TimeSpan) ' datetime - datetime: an offset from 1900-01-01
                Else
                    dt = Convert.ToDateTime(v)
                End If
                ' Dates before 1753-01-01 are raised to that date instead of failing, although SQL
                ' Server's datetime type cannot hold such values at all.
                If dt < New DateTime(1753, 1, 1) Then dt = New DateTime(1753, 1, 1)
                Dim days = CInt((dt.Date - New DateTime(1900, 1, 1)).TotalDays)
                Dim ticks = CLng(Math.Round(dt.TimeOfDay.Ticks / 10000000.0 * 300))
                If ticks >= 25920000 Then ticks = 25919999
                U8(8) : U32(days) : U32(ticks)
            Case "time"
                If isNull Then U8(0) : Return
                Dim ts As TimeSpan = If(TypeOf v Is TimeSpan, CType(v, TimeSpan), TimeSpan.Parse(v.ToString()))
                U8(5) : Out.Write(BitConverter.GetBytes(ts.Ticks), 0, 5)
            Case "varbinary"
                If isNull Then U64(-1) : Return
                Plp(CType(v, Byte()))
            Case Else
                If isNull Then
                    If c.Size > 0 AndAlso c.Size <= 4000 Then U16(&HFFFF) Else U64(-1)
                    Return
                End If
                Dim s = ToText(v)
                Dim b = Encoding.Unicode.GetBytes(s)
                If c.Size > 0 AndAlso c.Size <= 4000 Then
                    If b.Length > 8000 Then Array.Resize(b, 8000)
                    U16(b.Length) : Raw(b)
                Else
                    Plp(b)
                End If
        End Select
    End Sub

    Private Sub Plp(b() As Byte)
        U64(b.Length)
        If b.Length > 0 Then U32(b.Length) : Raw(b)
        U32(0)
    End Sub

    Public Shared Function ToText(v As Object) As String
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff")
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Globalization.CultureInfo.InvariantCulture)
        If TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture)
        Return v.ToString()
    End Function
End Class

''' <summary>Cursor over a request payload (RPC parameters, LOGIN7, transaction requests).</summary>
Public Class TdsReader
    Public ReadOnly B() As Byte
    Public Pos As Integer
    Public Sub New(b() As Byte, Optional start As Integer = 0)
        Me.B = b : Pos = start
    End Sub
    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= B.Length
        End Get
    End Property
    Public Function U8() As Integer
        Pos += 1 : Return B(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return B(Pos - 2) Or (CInt(B(Pos - 1)) << 8)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(B, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(B, Pos - 8)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(B, Pos, r, 0, n) : Pos += n
        Return r
    End Function
    Public Function UStr(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(B, Pos, chars * 2)
        Pos += chars * 2
        Return s
    End Function
    Public Function BVarChar() As String
        Return UStr(U8())
    End Function
    Public Function USVarChar() As String
        Return UStr(U16())
    End Function
    ''' <summary>Skips ALL_HEADERS at the start of SQL batch / RPC / transaction requests.</summary>
    Public Sub SkipAllHeaders()
        ' The headers are skipped without being read, so a transaction descriptor or notification
        ' request inside them has no effect here, unlike in SQL Server.
        If B.Length >= 4 Then
            Dim total = BitConverter.ToInt32(B, Pos)
            If total >= 4 AndAlso total <= B.Length - Pos Then Pos += total
        End If
    End Sub

    Private Function ReadPlp() As Byte()
        Dim total = I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(B, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function

    ''' <summary>Reads TYPE_INFO and a value; returns the .NET value (DBNull for NULL) and the T-SQL type name.</summary>
    Public Function ReadTypedValue(ByRef tsqlType As String) As Object
        Dim t = U8()
        Select Case t
            Case &H1F : tsqlType = "int" : Return DBNull.Value
            Case &H30 : tsqlType = "tinyint" : Return CInt(U8())
            Case &H32 : tsqlType = "bit" : Return U8() <> 0
            Case &H34 : tsqlType = "smallint" : Return CInt(CShort(U16()))
            Case &H38 : tsqlType = "int" : Return I32()
            Case &H7F : tsqlType = "bigint" : Return I64()
            Case &H3E : tsqlType = "float" : Pos += 8 : Return BitConverter.ToDouble(B, Pos - 8)
            Case &H3B : tsqlType = "real" : Pos += 4 : Return CDbl(BitConverter.ToSingle(B, Pos - 4))
            Case &H3D : tsqlType = "datetime" : Return ReadDateTime(8)
            Case &H3A : tsqlType = "datetime" : Return ReadDateTime(4)
            Case &H3C : tsqlType = "money" : Return ReadMoney(8)
            Case &H7A : tsqlType = "money" : Return ReadMoney(4)
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                U8()
                Dim n = U8()
                tsqlType = Choose(Array.IndexOf(New Integer() {&H26, &H68, &H6D, &H6E, &H6F, &H24}, t) + 1, "int", "bit", "float", "money", "datetime", "uniqueidentifier")
                If n = 0 Then Return DBNull.Value
                Select Case t
                    Case &H26
                        Select Case n
                            Case 1 : Return CInt(U8())
                            Case 2 : Return CInt(CShort(U16()))
                            Case 4 : Return I32()
                            Case Else : tsqlType = "bigint" : Return I64()
                        End Select
                    Case &H68 : Return U8() <> 0
                    Case &H6D
                        If n = 4 Then Pos += 4 : Return CDbl(BitConverter.ToSingle(B, Pos - 4))
                        Pos += 8 : Return BitConverter.ToDouble(B, Pos - 8)
                    Case &H6E : Return ReadMoney(n)
                    Case &H6F : Return ReadDateTime(n)
                    Case Else : Return New Guid(Bytes(16)).ToString()
                End Select
            Case &H6A, &H6C
                U8()
                Dim prec = U8(), scale = U8()
                tsqlType = "decimal(" & prec & "," & scale & ")"
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Dim sign = U8()
                Dim mag = Bytes(n - 1)
                Dim m(mag.Length) As Byte
                Array.Copy(mag, m, mag.Length)
                Dim bi As New System.Numerics.BigInteger(m)
                Dim d = CDec(bi) / CDec(10 ^ scale)
                Return If(sign = 0, -d, d)
            Case &H28
                tsqlType = "date"
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Dim days = B(Pos) Or (CInt(B(Pos + 1)) << 8) Or (CInt(B(Pos + 2)) << 16)
                Pos += 3
                Return New DateTime(1, 1, 1).AddDays(days)
            Case &H29, &H2A, &H2B
                Dim scale = U8()
                tsqlType = If(t = &H29, "time", "datetime2")
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Dim tlen = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim tb(7) As Byte
                Array.Copy(B, Pos, tb, 0, tlen) : Pos += tlen
                Dim ticks = BitConverter.ToInt64(tb, 0) * CLng(10 ^ (7 - scale))
                If t = &H29 Then Return New TimeSpan(ticks)
                Dim days = B(Pos) Or (CInt(B(Pos + 1)) << 8) Or (CInt(B(Pos + 2)) << 16)
                Pos += 3
                ' The two offset bytes of a datetimeoffset are skipped, so the result keeps the
                ' stored date and time and drops the offset that SQL Server keeps with the value.
                If t = &H2B Then Pos += 2
                Return New DateTime(1, 1, 1).AddDays(days).AddTicks(ticks)
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                Dim maxLen = U16()
                Dim isChar = t <> &HA5 AndAlso t <> &HAD
                If isChar Then Pos += 5
                tsqlType = If(isChar, "nvarchar(max)", "varbinary(max)")
                Dim data() As Byte
                If maxLen = &HFFFF Then
                    data = ReadPlp()
                Else
                    Dim n = U16()
                    data = If(n = &HFFFF, Nothing, Bytes(n))
                End If
                If data Is Nothing Then Return DBNull.Value
                If Not isChar Then Return data
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(data)
                ' Non-Unicode text is always decoded as Latin-1 and the five collation bytes
                ' skipped above are ignored, whereas SQL Server decodes such text with the code
                ' page of that collation.
                Return Encoding.Latin1.GetString(data)
            Case &H23, &H63, &H22
                I32()
                If t <> &H22 Then Pos += 5
                tsqlType = If(t = &H22, "varbinary(max)", "nvarchar(max)")
                Dim n = I32()
                If n = -1 Then Return DBNull.Value
                Dim data = Bytes(n)
                If t = &H22 Then Return data
                Return If(t = &H63, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
            Case &HF1
                If U8() <> 0 Then BVarChar() : BVarChar() : USVarChar()
                tsqlType = "nvarchar(max)"
                Dim data = ReadPlp()
                If data Is Nothing Then Return DBNull.Value
                Return Encoding.Unicode.GetString(data)
            Case Else
                ' Any other parameter type, such as a table-valued parameter, fails here, whereas
                ' SQL Server accepts it.
                Throw New NotSupportedException("parameter type 0x" & t.ToString("X2") & " is not supported by this server")
        End Select
    End Function

    Private Function ReadDateTime(n As Integer) As DateTime
        If n = 4 Then
            Dim d = U16(), m = U16()
            Return New DateTime(1900, 1, 1).AddDays(d).AddMinutes(m)
        End If
        Dim days = I32()
        Dim ticks = CUInt(I32() And &HFFFFFFFFL)
        Return New DateTime(1900, 1, 1).AddDays(days).AddTicks(CLng(Math.Round(ticks * 10000000.0 / 300)))
    End Function

    Private Function ReadMoney(n As Integer) As Decimal
        If n = 4 Then Return CDec(I32()) / 10000D
        Dim hi = CLng(I32()), lo = CLng(CUInt(I32() And &HFFFFFFFFL))
        Return CDec((hi << 32) Or lo) / 10000D
    End Function
End Class
