' Drives a payment terminal over a serial port. A sale request is packed into a fixed-width
' message and framed as STX, a two-byte BCD length, the message, ETX and an XOR checksum byte,
' then resent until the terminal answers ACK. The reply is read by a separate call, which checks
' the same framing and checksum, answers ACK or NAK, and cuts the message into fields at fixed
' offsets. All port reads land in one shared module-level byte buffer whose fill count is
' ptrBuffer, and bytes are always consumed from its front. bca_Connect opens the port on demand,
' so bca_Payment and bca_PaymentResponse each work without a prior connect.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports

Module modEDC_BCA

    ''' <summary>
    ''' One port is shared by every call, and bca_Connect sets it up only when it is not already
    ''' open.
    ''' </summary>
    Private comPort As SerialPort = New SerialPort
    ''' <summary>
    ''' Receive buffer of 1001 bytes; indexes 0 to ptrBuffer-1 hold received bytes not yet consumed,
    ''' always kept at the front.
    ''' </summary>
    Private dataBuffer(1000) As Byte
    Private ptrBuffer As Integer = 0
    ''' <summary>
    ''' Two-digit transaction type codes for the request's type field; within this module only the
    ''' sale code is used.
    ''' </summary>
    Private TRX_SALE As String = "01"
    Private TRX_SALECASH As String = "02"
    Private TRX_REFUND As String = "03"
    Private TRX_AUTH As String = "05"
    Private TRX_OFFLINE As String = "07"
    Private TRX_VOID As String = "08"
    Private TRX_ADJUSTMENT As String = "12"
    Private TRX_ECHO As String = "17"
    Private TRX_REPRINT As String = "19"
    Private TRX_INQUIRY As String = "20"
    Private TRX_TOPUP As String = "21"
    Private TRX_TOPUPTUNAI As String = "22"
    Private TRX_GETINFO As String = "23"

    ''' <summary>
    ''' Returns the XOR of every byte of the length bytes, the message and a trailing ETX (STX
    ''' excluded) as an 8-character binary string. ToHex gives each byte two hex digits, biner turns
    ''' each digit into four bits, and the bits are XORed position by position into the running
    ''' value. Example: bytes 0x01 then 0x50 give 00000001, then 01010001.
    ''' </summary>
    Private Function LRC(ByVal msgLength As String, ByVal perintah As String) As String
        Dim binValue As String = ToHex(msgLength + perintah + Chr(3))
        Dim value As String = "00000000"
        Dim hasil As String
        Dim index As Integer
        ' binValue has exactly two hex digits per input character, so each pass handles one byte.
        For index = 1 To Len(binValue) / 2
            hasil = biner(Mid$(binValue, index * 2 - 1, 1))
            hasil = hasil + biner(Mid$(binValue, index * 2, 1))
            value = LPAD(CStr(CLng(Mid$(value, 1, 1)) Xor CLng(Mid$(hasil, 1, 1))), 1, "0") & _
                LPAD(CStr(CLng(Mid$(value, 2, 1)) Xor CLng(Mid$(hasil, 2, 1))), 1, "0") & _
                LPAD(CStr(CLng(Mid$(value, 3, 1)) Xor CLng(Mid$(hasil, 3, 1))), 1, "0") & _
                LPAD(CStr(CLng(Mid$(value, 4, 1)) Xor CLng(Mid$(hasil, 4, 1))), 1, "0") & _
                LPAD(CStr(CLng(Mid$(value, 5, 1)) Xor CLng(Mid$(hasil, 5, 1))), 1, "0") & _
                LPAD(CStr(CLng(Mid$(value, 6, 1)) Xor CLng(Mid$(hasil, 6, 1))), 1, "0") & _
                LPAD(CStr(CLng(Mid$(value, 7, 1)) Xor CLng(Mid$(hasil, 7, 1))), 1, "0") & _
                LPAD(CStr(CLng(Mid$(value, 8, 1)) Xor CLng(Mid$(hasil, 8, 1))), 1, "0")
        Next
        Return value
    End Function

    ''' <summary>
    ''' Returns two uppercase hex digits per input character, taken from the quotient and remainder
    ''' of its code by 16; "P" (code 80) gives "50", and empty input gives "".
    ''' </summary>
    Private Function ToHex(ByVal message As String) As String

        Dim i As Integer = 1
        Dim messageAsc As Integer
        Dim result As String = ""

        While Len(message) > 0 And i <= Len(message)
            messageAsc = Asc(Mid$(message, i, 1))

            If CInt(Fix(messageAsc / 16)) >= 10 Then
                result = result + Chr(CInt(Fix(messageAsc / 16)) - 10 + Asc("A"))
            Else
                result = result + CStr(CInt(Fix(messageAsc / 16)))
            End If

            If (messageAsc Mod 16) >= 10 Then
                result = result + Chr((messageAsc Mod 16) - 10 + Asc("A"))
            Else
                result = result + CStr(messageAsc Mod 16)
            End If
            i = i + 1
        End While

        Return result
    End Function

    ''' <summary>
    ''' Left-pads to max characters with ch and never truncates, so a longer input comes back
    ''' unchanged; "150" with 4 and "0" gives "0150".
    ''' </summary>
    Private Function LPAD(ByVal message As String, ByVal max As Integer, ByVal ch As String) As String
        Dim hasil As String = ""
        If Len(message) < max Then
            Dim i As Integer
            For i = 1 To max - Len(message)
                hasil = hasil + ch
            Next
        End If
        Return hasil + message
    End Function

    ''' <summary>
    ''' Right-padding counterpart of LPAD, with the same no-truncation rule.
    ''' </summary>
    Private Function RPAD(ByVal message As String, ByVal max As Integer, ByVal ch As String) As String
        Dim hasil As String = ""
        If Len(message) < max Then
            Dim i As Integer
            For i = 1 To max - Len(message)
                hasil = ch + hasil
            Next
        End If
        Return message + hasil
    End Function

    ''' <summary>
    ''' Reads a string of 0 and 1 digits as binary, most significant digit first; "01010001" gives
    ''' 81.
    ''' </summary>
    Private Function binaryToDec(ByVal message As String) As Integer
        Dim result As Integer
        Dim i As Integer
        For i = 1 To Len(message)
            result = result * 2 + CDbl(Mid(message, i, 1))
        Next
        Return result
    End Function

    Private Function binaryToDec2(ByVal message As String) As Integer
        Dim result As Integer
        Dim i As Integer
        For i = 1 To Len(message)
            result = result * 2 + CDbl(Mid(message, i, 1)) + CDbl(" ")
        Next
        Return result
    End Function

    ''' <summary>
    ''' Maps one uppercase hex digit to its four-bit string; any other input, including lowercase
    ''' letters, yields "0000".
    ''' </summary>
    Private Function biner(ByVal i As String) As String
        If i = "0" Then
            Return "0000"
        ElseIf i = "1" Then
            Return "0001"
        ElseIf i = "2" Then
            Return "0010"
        ElseIf i = "3" Then
            Return "0011"
        ElseIf i = "4" Then
            Return "0100"
        ElseIf i = "5" Then
            Return "0101"
        ElseIf i = "6" Then
            Return "0110"
        ElseIf i = "7" Then
            Return "0111"
        ElseIf i = "8" Then
            Return "1000"
        ElseIf i = "9" Then
            Return "1001"
        ElseIf i = "A" Then
            Return "1010"
        ElseIf i = "B" Then
            Return "1011"
        ElseIf i = "C" Then
            Return "1100"
        ElseIf i = "D" Then
            Return "1101"
        ElseIf i = "E" Then
            Return "1110"
        ElseIf i = "F" Then
            Return "1111"
        Else
            Return "0000"
        End If
    End Function

    ' Convert pack/Unpack Data
    Private Function BCD(ByVal data As String) As String
        ' Packs each pair of decimal digits into one character whose high and low nibbles are
        ' those digits, so "0150" gives Chr(1) and Chr(80); the input needs an even number of
        ' digits.
        Dim hasil As String = ""
        Dim i As Integer = 1
        While i <= data.Length
            hasil = hasil + Chr(Int(Mid(data, i, 1)) * 16 + Int(Mid(data, i + 1, 1)))
            i = i + 2
        End While
        Return hasil
    End Function

    Public Function bca_Connect() As Boolean
        ' When the port is already open, this returns at once without reapplying settings or
        ' clearing the buffer.
        If comPort.IsOpen Then Return True
        Try
            comPort.PortName = My.Settings.PortBCA
            comPort.BaudRate = 9600
            comPort.DataBits = 8
            ' These timeouts also bound how long each bca_ReadPort call blocks when no data
            ' arrives.
            comPort.ReadTimeout = 3000
            comPort.WriteTimeout = 3000
            comPort.Parity = IO.Ports.Parity.None
            comPort.StopBits = IO.Ports.StopBits.One
            comPort.Handshake = IO.Ports.Handshake.None
            comPort.ReadBufferSize = 10000
            comPort.Open()
            ' A fresh connection starts with an empty receive buffer.
            ptrBuffer = 0
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function bca_Disconnect() As Boolean
        Try
            ' Buffered bytes are discarded even if Close then fails.
            ptrBuffer = 0
            comPort.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends whatever the port delivers after the buffered bytes. When nothing arrives, Read
    ''' waits up to ReadTimeout and the timeout exception is swallowed, which leaves the buffer
    ''' unchanged. A full buffer is not read.
    ''' </summary>
    Private Sub bca_ReadPort()
        Try
            If ptrBuffer < dataBuffer.Length Then
                Dim inBuffer As Integer = comPort.Read(dataBuffer, ptrBuffer, dataBuffer.Length - ptrBuffer)
                ptrBuffer = ptrBuffer + inBuffer
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Tries one more port read, then removes the first n buffered bytes and returns them as a
    ''' string. With fewer than n bytes buffered it returns "" and consumes nothing, so the callers
    ''' here check ptrBuffer before relying on it.
    ''' </summary>
    Private Function bca_ReadBuffer(ByVal n As Integer) As String
        Dim hasil As String = ""
        Dim ii As Integer
        bca_ReadPort()
        If n <= ptrBuffer Then
            For ii = 0 To n - 1
                hasil = hasil + Chr(dataBuffer(ii))
            Next
            ' Shifts the rest of the array left by n so that unread bytes stay at index 0.
            For ii = n To dataBuffer.Length - 1
                dataBuffer(ii - n) = dataBuffer(ii)
            Next
            ptrBuffer = ptrBuffer - n
        End If
        Return hasil
    End Function

    ''' <summary>
    ''' Sends the frame and waits for a one-byte answer. ACK (6) returns True, NAK (21) resends, and
    ''' anything else returns False with that byte left in the buffer. There are at most three
    ''' sends, since n_err reaches 3 after the third NAK.
    ''' </summary>
    Private Function bca_SendRequest(ByRef req_BCA As Request_BCA) As Boolean
        Dim reqstr As String = ""
        Try

            ' The message is a version byte, then zero-padded type (2), amount (12) and other
            ' amount (12), then space-padded PAN (19), expiry (4), cancel reason (2) and invoice
            ' (6), then 92 spaces: 150 characters when no field is too long. Version "1" becomes
            ' the single byte Chr(1).
            reqstr = Chr(binaryToDec(biner(req_BCA.Version))) + _
                LPAD(req_BCA.TransType, 2, "0") + _
                LPAD(req_BCA.TransAmount, 12, "0") + _
                LPAD(req_BCA.OtherAmount, 12, "0") + _
                LPAD(req_BCA.PAN, 19, " ") + _
                LPAD(req_BCA.ExpDate, 4, " ") + _
                LPAD(req_BCA.CancelReason, 2, " ") + _
                LPAD(req_BCA.InvoiceNo, 6, " ") + _
                LPAD("", 92, " ")
            ' Two-byte BCD length of the message: 150 becomes "0150", then bytes 0x01 0x50.
            Dim binLength As String = BCD(LPAD(CStr(reqstr.Length), 4, "0"))
            Dim binLRC As String = Chr(binaryToDec(LRC(binLength, reqstr)))
            Dim reqstr2 As String = Chr(2) + _
                        binLength + reqstr + _
                        Chr(3) + _
                        binLRC
            Dim n_err As Integer = 0
            Do
                ' Leftover bytes are drained before each send, so the first byte read afterwards
                ' answers this send.
                While ptrBuffer > 0
                    bca_ReadBuffer(ptrBuffer)
                End While
                comPort.Write(reqstr2)
                ' Polls every 100 ms until at least one byte arrives or the read timeout has passed.
                Dim deadline As Date = Date.Now.AddMilliseconds(comPort.ReadTimeout)
                While ptrBuffer < 1 And Date.Now < deadline
                    bca_ReadPort()
                    If ptrBuffer < 1 Then Threading.Thread.Sleep(100)
                End While
                ' If no byte arrives within the timeout, the call fails without retrying.
                If ptrBuffer < 1 Then Return False
                If dataBuffer(0) = 6 Then 'Chr(6) ACK Positif
                    bca_ReadBuffer(1) 'baca ACK nya n taruh buffer
                    Return True
                ElseIf dataBuffer(0) = 21 Then 'Chr(21) ' ACK Negatif
                    bca_ReadBuffer(1) 'baca ACK nya n taruh buffer
                Else 'Struktur Message salah 
                    Exit Do
                End If
                n_err = n_err + 1
            Loop While n_err <= 2
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Reads one frame only if the buffer starts with STX and holds at least three bytes; otherwise
    ''' it returns False and consumes nothing. It then waits, with no time limit, for the message,
    ''' ETX and checksum. It recomputes the checksum and replies ACK with parsed fields, or NAK and
    ''' returns False.
    ''' </summary>
    Private Function bca_ReceiveResponse(ByRef res_BCA As Response_BCA) As Boolean
        Dim resstr As String = ""
        Dim Length As Integer
        Dim PjgFrm As String
        Dim ChkSum As String
        Try
            bca_ReadPort()
            If ptrBuffer >= 3 And dataBuffer(0) = 2 Then
                resstr = bca_ReadBuffer(3)
                ' ToHex of the BCD length bytes yields their decimal digits, so bytes 0x01 0x50
                ' give "0150", which implicit conversion turns into 150.
                Length = ToHex(Mid(resstr, 2, 2))
                While ptrBuffer < Length + 2
                    bca_ReadPort()
                    If ptrBuffer < Length + 2 Then Threading.Thread.Sleep(100)
                End While
                ' Takes Length + 2 bytes: the message, ETX, and the checksum as the last one.
                resstr = bca_ReadBuffer(Length + 2)
                PjgFrm = BCD(LPAD(CStr(Length), 4, "0"))
                ChkSum = Chr(binaryToDec(LRC(PjgFrm, Mid(resstr, 1, Length))))
                If ChkSum = Mid(resstr, Length + 2, 1) Then
                    comPort.Write(Chr(6))

                    ' Fields are cut at fixed 1-based offsets and trimmed; the version byte is
                    ' kept as two hex digits, so Chr(1) becomes "01".
                    res_BCA.Version = ToHex(Mid(resstr, 1, 1))
                    res_BCA.TransType = Trim(Mid(resstr, 2, 2))
                    res_BCA.TransAmount = Trim(Mid(resstr, 4, 12))
                    res_BCA.OtherAmount = Trim(Mid(resstr, 16, 12))
                    res_BCA.PAN = Trim(Mid(resstr, 28, 19))
                    res_BCA.ExpDate = Trim(Mid(resstr, 47, 4))
                    res_BCA.RespCode = Trim(Mid(resstr, 51, 2))
                    ' RespText is filled only for codes other than "00"; otherwise it keeps its
                    ' previous value.
                    If res_BCA.RespCode <> "00" Then res_BCA.RespText = "Transaction declined by EDC."
                    res_BCA.RRN = Trim(Mid(resstr, 53, 12))
                    res_BCA.ApprovalCode = Trim(Mid(resstr, 65, 6))
                    res_BCA.TransDate = Trim(Mid(resstr, 71, 8))
                    res_BCA.TransTime = Trim(Mid(resstr, 79, 6))
                    res_BCA.MerchantID = Trim(Mid(resstr, 85, 15))
                    res_BCA.TerminalID = Trim(Mid(resstr, 100, 8))
                    res_BCA.OfflineFlag = Trim(Mid(resstr, 108, 1))
                    res_BCA.CardholderName = Trim(Mid(resstr, 109, 26))
                    res_BCA.PANCashierCard = Trim(Mid(resstr, 135, 16))
                    res_BCA.InvoiceNo = Trim(Mid(resstr, 151, 6))

                    Return True 'Sukses
                Else 'Negatif ACK
                    comPort.Write(Chr(21))
                    Return False 'checksum salah 
                End If
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True as soon as the terminal ACKs the sale request; it does not wait for the
    ''' outcome, which bca_PaymentResponse reads.
    ''' </summary>
    Public Function bca_Payment(ByVal Amount As Double, ByVal InvNo As String) As Boolean
        Dim req_BCA As New Request_BCA
        req_BCA.Version = "1"
        req_BCA.TransType = TRX_SALE
        ' The amount is sent in hundredths: 150000 becomes 15000000, sent as "000015000000".
        ' Math.Round sends halves to the even neighbour.
        req_BCA.TransAmount = Math.Round(Amount * 100)
        req_BCA.InvoiceNo = InvNo
        If bca_Connect() = False Then Return False
        If bca_SendRequest(req_BCA) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' True means a valid frame arrived, not that the payment was approved. With an approval code,
    ''' the card number and code are returned; otherwise Err gets the response code and text. False
    ''' means there is no complete valid frame yet, or the port failed.
    ''' </summary>
    Public Function bca_PaymentResponse(ByRef CardNo As String, ByRef VerifyNo As String, ByRef Err As String) As Boolean
        Dim res_BCA As New Response_BCA
        If bca_Connect() = False Then Return False
        If bca_ReceiveResponse(res_BCA) Then
            If res_BCA.ApprovalCode <> "" Then
                CardNo = res_BCA.PAN.Trim

                ' Left-pads with asterisks to 16 characters, so a 12-character PAN gets four.
                Do While CardNo.Length < 16
                    CardNo = "*" & CardNo
                Loop

                VerifyNo = res_BCA.ApprovalCode
                Return True
            Else
                Err = "[" & res_BCA.RespCode & "] " & res_BCA.RespText
                Return True
            End If
        End If
        Return False
    End Function

End Module
