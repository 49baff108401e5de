' Runs a sale on a serial card terminal in two steps. Mandiri_Payment opens the port and sends a
' framed request until the terminal acknowledges it. Mandiri_PaymentResponse is called afterwards
' to read the terminal's pipe-separated reply and return a masked card number and approval code,
' or an error text. Every read goes through one module-wide byte buffer, which Mandiri_ReadPort
' fills at the end and Mandiri_ReadBuffer consumes from the front. Both sides acknowledge with
' single bytes, 6 for accepted and 21 for rejected, and the port stays open between calls.
Imports System.IO.Ports
Module modEDC_Mandiri

    ''' <summary>
    ''' Every function here shares this port and buffer; ptrBuffer counts the valid bytes at the
    ''' front of dataBuffer, which holds 1001 bytes.
    ''' </summary>
    Dim comPort As New SerialPort()
    Dim dataBuffer(1000) As Byte
    Dim ptrBuffer As Integer = 0
    ''' <summary>
    ''' These two codes fill the third and fourth characters of each request frame.
    ''' </summary>
    Dim TRX_REGULAR As Char = "1" : Dim TRX_SALE As Char = "0"

    ''' <summary>
    ''' Prepends ch until message has max characters, so LPAD("125", 6, "0") gives "000125"; longer
    ''' input is returned whole, not cut.
    ''' </summary>
    Private Function LPAD(ByVal message As String, ByVal max As Integer, ByVal ch As String) As String
        Dim counts As Integer, loops As Integer, messages As String = ""
        If Len(message) < max Then
            For counts = 1 To max - Len(message)
                messages = messages & ch
            Next
        End If
        LPAD = messages & message
    End Function

    ''' <summary>
    ''' Works like LPAD but puts the padding after message.
    ''' </summary>
    Private Function RPAD(ByVal message As String, ByVal max As Integer, ByVal ch As String) As String
        Dim counts As Integer, loops As Integer, messages As String = ""
        If Len(message) < max Then
            For counts = 1 To max - Len(message)
                messages = ch & messages
            Next
        End If
        RPAD = message & messages
    End Function


    ''' <summary>
    ''' The port settings are applied only when opening. ptrBuffer is reset on a fresh open so old
    ''' bytes are not read as reply data, and a failed open returns False.
    ''' </summary>
    Public Function Mandiri_Connect() As Boolean
        If comPort.IsOpen Then
            Mandiri_Connect = True
        Else
            Try
                comPort.PortName = My.Settings.PortMandiri
                comPort.BaudRate = 9600
                comPort.DataBits = 8
                comPort.ReadTimeout = 3000
                comPort.WriteTimeout = 3000
                comPort.Parity = Parity.None
                comPort.StopBits = StopBits.One
                comPort.Handshake = Handshake.None
                comPort.ReadBufferSize = 10000
                comPort.Open()
                ptrBuffer = 0
                Mandiri_Connect = True
            Catch ex As Exception
                Mandiri_Connect = False
            End Try
        End If
    End Function

    Public Function Mandiri_Disconnect() As Boolean
        Try
            ptrBuffer = 0
            comPort.Close()
            Mandiri_Disconnect = True
        Catch ex As Exception
            Mandiri_Disconnect = False
        End Try
    End Function

    ''' <summary>
    ''' Each call can block up to ReadTimeout (3000 ms) waiting for data and appends what arrives to
    ''' the free tail of dataBuffer. A timeout or other error is swallowed and leaves ptrBuffer
    ''' unchanged.
    ''' </summary>
    Private Sub Mandiri_ReadPort()
        Try
            If ptrBuffer < dataBuffer.Length Then
                Dim readLength As Integer = comPort.Read(dataBuffer, ptrBuffer, dataBuffer.Length - ptrBuffer)
                ptrBuffer += readLength
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns and removes the first n buffered bytes, shifting the rest down, or returns an empty
    ''' string and removes nothing when fewer than n are held. With ptrBuffer 5 and n 2, bytes 0-1
    ''' are returned, bytes 2-4 move to 0-2 and ptrBuffer becomes 3.
    ''' </summary>
    Private Function Mandiri_ReadBuffer(ByVal n As Integer) As String
        Dim i As Integer, ret As String = ""
        Mandiri_ReadPort()
        If n > ptrBuffer Then Return ret
        For i = 0 To n - 1
            ret &= Chr(dataBuffer(i))
        Next
        For i = n To dataBuffer.Length - 1
            dataBuffer(i - n) = dataBuffer(i)
        Next
        ptrBuffer -= n
        Mandiri_ReadBuffer = ret
    End Function

    Private Function Mandiri_SendRequest(ByRef req_Mandiri As Request_Mandiri) As Boolean
        Dim i As Integer, c As Integer, b As Integer, s As String = "", lrc As Integer = 0
        Try
            ' The frame is STX, byte 1, the two type codes, the amount zero-padded to 12 digits,
            ' twelve zeros, the invoice padded to 10 digits and ETX. The checksum is the XOR of
            ' every character after STX, ETX included.
            s = Chr(2) & Chr(1) & TRX_REGULAR & TRX_SALE & LPAD(req_Mandiri.TransAmount, 12, "0") & _
                LPAD("0", 12, "0") & LPAD(req_Mandiri.InvoiceNo, 10, "0") & Chr(3)
            c = 0
            For i = 1 To Len(s) - 1
                b = Asc(s.Chars(i))
                lrc = lrc Xor b
            Next
            s &= Chr(lrc)

            ' Up to three sends are made, and stale bytes are drained first so the next byte read
            ' answers this send. A 6 succeeds, a 21 resends, and any other byte gives False.
            For c = 0 To 2
                While ptrBuffer > 0
                    Mandiri_ReadBuffer(ptrBuffer)
                End While
                comPort.Write(s)

                ' Polls every 100 ms until at least one byte has arrived or the read timeout has passed.
                Dim waitTimer As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                While ptrBuffer < 1
                    Mandiri_ReadPort()
                    ' Silence until the timeout returns False at once, without another send.
                    If ptrBuffer < 1 And waitTimer.ElapsedMilliseconds >= comPort.ReadTimeout Then Return False
                    If ptrBuffer < 1 Then Threading.Thread.Sleep(100)
                End While

                If dataBuffer(0) = 6 Then
                    Mandiri_ReadBuffer(1)
                    Return True
                ElseIf dataBuffer(0) = 21 Then
                    Mandiri_ReadBuffer(1)
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try

        Return False
    End Function


    Private Function Mandiri_ReceiveResponse(ByRef res_Mandiri As Response_Mandiri) As Boolean
        Dim dataStr As String = ""
        Dim dataLen, i As Integer

        Try
            Mandiri_ReadPort()
            ' The payload runs from index 6 to the first ETX (byte 3), after a six-byte header
            ' that starts with STX. With ETX found at index 9, dataLen is 3.
            If ptrBuffer >= 6 And dataBuffer(0) = 2 Then
                dataLen = -1
                For i = 6 To ptrBuffer - 1
                    If dataBuffer(i) = &H3 Then
                        dataLen = i - 6
                        Exit For
                    End If
                Next
                If dataLen < 0 Then Return False

                ' Header and payload are consumed here; the ETX itself stays at the front of the
                ' buffer.
                Mandiri_ReadBuffer(6)

                dataStr = Mandiri_ReadBuffer(dataLen)
                Dim strList As String() = dataStr.Split("|"c)

                ' Fewer than 13 pipe-separated fields is answered with byte 21. A reply whose byte 3
                ' has not arrived yet is left unread until a later call.
                If strList.Length >= 13 Then
                    comPort.Write(Chr(6))

                    ' Fields are taken by position: 0 terminal, 1 merchant, 3 card number, 5 type,
                    ' 6 response code, 8 and 9 date and time, 10 invoice, 11 approval code and 12
                    ' amount. Field 13 is used only when there are 15 or more fields.
                    res_Mandiri.TransType = strList(5)
                    res_Mandiri.TransAmount = strList(12)
                    If strList.Length >= 15 Then
                        res_Mandiri.OtherAmount = strList(13)
                    Else
                        res_Mandiri.OtherAmount = 0
                    End If
                    res_Mandiri.PAN = strList(3)
                    res_Mandiri.RespCode = strList(6)
                    res_Mandiri.ApprovalCode = strList(11)
                    res_Mandiri.TransDate = strList(8)
                    res_Mandiri.TransTime = strList(9)
                    res_Mandiri.MerchantID = strList(1)
                    res_Mandiri.TerminalID = strList(0)
                    res_Mandiri.InvoiceNo = strList(10)

                    Return True
                Else
                    comPort.Write(Chr(21))
                    Return False
                End If

            End If
        Catch ex As Exception
        End Try
        Mandiri_ReceiveResponse = False
    End Function

    Public Function Mandiri_Payment(ByVal Amount As Double, ByVal InvNo As String) As Boolean
        Dim req_Mandiri As New Request_Mandiri
        With req_Mandiri
            .Version = 1
            .TransType = TRX_SALE
            .TransAmount = Amount
            .InvoiceNo = InvNo
        End With

        If Mandiri_Connect() = False Then
            Return False
        End If

        If Mandiri_SendRequest(req_Mandiri) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True means a reply was parsed, approved or not. A non-empty approval code marks approval,
    ''' and otherwise only Err is filled.
    ''' </summary>
    Public Function Mandiri_PaymentResponse(ByRef CardNo As String, ByRef VerifyNo As String, ByRef Err As String) As Boolean
        Dim res_Mandiri As New Response_Mandiri

        If Mandiri_Connect() = False Then
            Return False
        End If

        If Mandiri_ReceiveResponse(res_Mandiri) Then
            If res_Mandiri.ApprovalCode <> "" Then
                CardNo = res_Mandiri.PAN.Trim
                ' Left-pads with asterisks to 16 characters, so a 12-digit number gains four;
                ' longer numbers are kept as they are.
                While CardNo.Length < 16
                    CardNo = "*" & CardNo
                End While

                VerifyNo = res_Mandiri.ApprovalCode
                Return True
            Else
                Err = "[" & res_Mandiri.RespCode & "] " & res_Mandiri.RespText
                Return True
            End If
        Else
            Return False
        End If
    End Function

End Module
