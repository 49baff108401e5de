' Runs a sale on a second serial terminal with the same send, acknowledge and reply pattern.
' ptm_Payment builds a Request_PTM and sends it as a fixed-width text frame followed by a
' one-character checksum. ptm_PaymentResponse, called afterwards, reads the fixed-width reply into
' a Response_PTM and returns the card number and reference code, or an error message. dataBuffer
' and ptrBuffer are shared by the read helpers: ptm_ReadPort fills the buffer and ptm_ReadBuffer
' consumes it from the front.
Imports System.IO.Ports


''' <summary>
''' dt is the value of pc_GetServerDateTime formatted as yyyyMMddHHmmss, 14 characters, taken when
''' the object is created.
''' </summary>
Public Class Request_PTM
    Public TRANSACTION_CHECK As String = "0000"
    Public TRANSACTION_EMONEY As String = "0001"
    Public TRANSACTION_EVOUCHER As String = "2001"
    Public TRANSACTION_LOYALTY As String = "1001"
    Public TransType, TransProduct, TransAmount, OtherAmount As String
    Public dt As String = Format(pc_GetServerDateTime, "yyyyMMddHHmmss")
End Class

''' <summary>
''' A status equal to STATUS_OK selects the success layout in ptm_ReceiveResponse.
''' </summary>
Public Class Response_PTM
    Public STATUS_OK As String = "0000"
    Public transactionType, status, refCode, binNumber, errMsg As String
End Class

Module modEDC_PTM
    Dim comPort As New SerialPort()
    Dim dataBuffer(1000) As Byte
    Dim ptrBuffer As Integer = 0
    ''' <summary>
    ''' This four-character type code opens every request frame.
    ''' </summary>
    Dim TRX_SALE As String = "0001"

    ''' <summary>
    ''' XORs every byte of the string's UTF-16 encoding, two bytes per character, and returns the
    ''' result as one character. For ASCII text the high bytes are zero, so the result equals the
    ''' XOR of the character codes.
    ''' </summary>
    Private Function lrc2(ByVal data As String) As String
        Dim byteData() As Byte = System.Text.Encoding.Unicode.GetBytes(data)
        Dim lrc As SByte = 0
        For i As Integer = 0 To byteData.Length - 1
            lrc = lrc Xor byteData(i)
        Next

        Return Convert.ToString(ChrW(lrc))
    End Function

    ''' <summary>
    ''' Appends ch after message until it has max characters, so LPAD2("500", 10, " ") gives "500"
    ''' followed by seven spaces; longer input is kept whole.
    ''' </summary>
    Private Function LPAD2(ByVal message As String, ByVal max As Integer, ByVal ch As String) As String
        Dim counts As Integer, loops As Integer, messages As String = "", i As Double, x As Double
        i = Len(message)
        x = max - i
        If Len(message) < max Then
            For counts = 1 To max - Len(message)
                messages = messages & ch
            Next
        End If
        LPAD2 = message & messages
    End Function

    ''' <summary>
    ''' Opens at 115200 baud on the PortPTM setting, applying settings only when closed and
    ''' resetting ptrBuffer on each fresh open.
    ''' </summary>
    Public Function ptm_Connect() As Boolean
        If comPort.IsOpen Then
            ptm_Connect = True
        Else
            Try
                comPort.PortName = My.Settings.PortPTM
                comPort.BaudRate = 115200
                comPort.DataBits = 8
                comPort.ReadTimeout = 3000
                comPort.WriteTimeout = 3000
                comPort.Parity = Parity.None
                comPort.StopBits = StopBits.One
                comPort.Handshake = Handshake.None
                comPort.ReadBufferSize = 10000
                comPort.Open()
                ptrBuffer = 0
                ptm_Connect = True
            Catch ex As Exception
                ptm_Connect = False
            End Try
        End If
    End Function

    Public Function ptm_Disconnect() As Boolean
        Try
            ptrBuffer = 0
            comPort.Close()
            ptm_Disconnect = True
        Catch ex As Exception
            ptm_Disconnect = False
        End Try
    End Function

    ''' <summary>
    ''' Blocks up to ReadTimeout for data and appends it to the free tail of dataBuffer; errors are
    ''' swallowed.
    ''' </summary>
    Private Sub ptm_ReadPort()
        Try
            If ptrBuffer < dataBuffer.Length Then
                Dim readLength As Integer = comPort.Read(dataBuffer, ptrBuffer, dataBuffer.Length - ptrBuffer)
                ptrBuffer += readLength
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes and returns the first n bytes, or returns an empty string without consuming anything
    ''' when fewer than n are held.
    ''' </summary>
    Private Function ptm_ReadBuffer(ByVal n As Integer) As String
        Dim i As Integer, ret As String = ""
        ptm_ReadPort()
        If n > ptrBuffer Then Return ret
        For i = 0 To n - 1
            ret &= Chr(dataBuffer(i))
        Next
        For i = n To dataBuffer.Length - 1
            dataBuffer(i - n) = dataBuffer(i)
        Next
        ptrBuffer -= n
        ptm_ReadBuffer = ret
    End Function

    Private Function ptm_SendRequest(ByRef req_ptm As Request_PTM) As Boolean
        Dim s As String = ""
        Try
            ' The frame has no start or end markers: a 4-character type, the product padded to 20,
            ' amount and other amount padded to 10 each, and the 14-character timestamp. That is
            ' 58 characters before the checksum.
            s = req_ptm.TransType & _
                LPAD2(req_ptm.TransProduct, 20, " ") & _
                LPAD2(req_ptm.TransAmount, 10, " ") & _
                LPAD2(req_ptm.OtherAmount, 10, " ") & _
                req_ptm.dt
            Dim sf As String = s & lrc2(s)

            ' Up to three sends are made, each after draining stale bytes, with a wait of up to
            ' ReadTimeout for one byte. Silence or an unknown byte stops with False, a 21 resends
            ' and a 6 succeeds.
            For i As Integer = 0 To 2
                While ptrBuffer > 0
                    ptm_ReadBuffer(ptrBuffer)
                End While

                comPort.Write(sf)
                Dim ackWait As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                While ptrBuffer < 1 AndAlso ackWait.ElapsedMilliseconds < comPort.ReadTimeout
                    ptm_ReadPort()
                    If ptrBuffer < 1 Then Threading.Thread.Sleep(100)
                End While
                If ptrBuffer < 1 Then Exit For

                If dataBuffer(0) = 6 Then
                    ptm_ReadBuffer(1)
                    Return True
                ElseIf dataBuffer(0) = 21 Then
                    ptm_ReadBuffer(1)
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function

    Private Function ptm_ReceiveResponse(ByRef res_ptm As Response_PTM) As Boolean
        Dim dataStr As String = "", lrcStr As String = ""
        Try
            ptm_ReadPort()
            If dataBuffer(0) >= 8 Then
                ' The reply opens with a 4-character transaction type and a 4-character status.
                dataStr = ptm_ReadBuffer(8)
                res_ptm.transactionType = dataStr.Substring(0, 4)
                res_ptm.status = dataStr.Substring(4, 4)

                If res_ptm.status.Equals(res_ptm.STATUS_OK) Then
                    ' On success the reply continues with a 20-character reference code, a
                    ' 16-character card field and then the checksum character.
                    res_ptm.refCode = ptm_ReadBuffer(20)
                    res_ptm.binNumber = ptm_ReadBuffer(16)
                    Dim rawBin As String = res_ptm.binNumber
                    ' Blank or non-numeric card fields become sixteen zeros, and the checksum
                    ' below is built from the card field as received.
                    If res_ptm.binNumber.Trim.Length = 0 Then
                        res_ptm.binNumber = "0000000000000000"
                    End If
                    Try
                        Dim cardNumber As Double = Double.Parse(res_ptm.binNumber)
                    Catch ex As Exception
                        res_ptm.binNumber = "0000000000000000"
                    End Try
                    res_ptm.errMsg = ""
                    Dim tmp As String = res_ptm.transactionType &
                        res_ptm.status &
                        res_ptm.refCode &
                        rawBin
                    lrcStr = lrc2(tmp)

                Else
                    res_ptm.refCode = ""
                    res_ptm.binNumber = ""
                    ' Otherwise a 60-character error message follows, and the checksum covers
                    ' type, status and message.
                    res_ptm.errMsg = ptm_ReadBuffer(60)
                    Dim tmp As String = res_ptm.transactionType &
                        res_ptm.status &
                        res_ptm.errMsg
                    lrcStr = lrc2(tmp)
                End If

                ' The final character is compared with the computed checksum. A match is answered
                ' with 6 and returns True; a mismatch is answered with 21.
                Dim lrc As String = ptm_ReadBuffer(1)
                If lrc.Equals(lrcStr) Then
                    comPort.Write(Chr(6))
                    Return True
                Else
                    comPort.Write(Chr(21))
                    Return False
                End If
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    Public Function ptm_Payment(ByVal Amount As Double, ByVal InvNo As String) As Boolean
        Dim req_ptm As New Request_PTM
        With req_ptm
            .TransType = TRX_SALE
            ' The sale covers product ALL_PURCHASE with an other amount of 0.
            .TransProduct = "ALL_PURCHASE"
            .TransAmount = Amount
            .OtherAmount = "0"
        End With

        If ptm_Connect() = False Then
            Return False
        End If

        If ptm_SendRequest(req_ptm) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True means a reply passed its checksum, not that the sale was approved. For a non-OK status,
    ''' Err reads "[] message", because refCode is cleared in that layout.
    ''' </summary>
    Public Function ptm_PaymentResponse(ByRef CardNo As String, ByRef VerifyNo As String, ByRef Err As String) As Boolean

        Dim res_ptm As New Response_PTM

        If ptm_Connect() = False Then
            Return False
        End If

        If ptm_ReceiveResponse(res_ptm) Then
            If res_ptm.status = "0000" Then
                CardNo = res_ptm.binNumber.Trim
                ' Left-pads with asterisks to 16 characters, so a 12-character card field gains
                ' four.
                While CardNo.Length < 16
                    CardNo = "*" & CardNo
                End While

                VerifyNo = res_ptm.refCode
                Return True
            Else
                Err = "[" & res_ptm.refCode & "] " & res_ptm.errMsg
                Return True
            End If
        Else
            Return False
        End If
    End Function

End Module
