' Declares two plain holders of public string fields, one for a terminal request and one for its
' reply, named like the fields framed and parsed in the serial terminal module; they carry no
' logic or validation.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' Request fields are left as Nothing until assigned.
''' </summary>
Public Class Request_Mandiri
    Public Version As String
    Public TransType As String
    Public TransAmount As String
    Public OtherAmount As String
    Public PAN As String
    Public ExpDate As String
    Public CancelReason As String
    Public InvoiceNo As String
End Class

''' <summary>
''' Reply fields, each holding one trimmed text value.
''' </summary>
Public Class Response_Mandiri
    Public Version As String
    Public TransType As String
    Public TransAmount As String
    Public OtherAmount As String
    Public PAN As String
    Public ExpDate As String
    Public RespCode As String
    Public RespText As String
    Public RRN As String
    Public ApprovalCode As String
    Public TransDate As String
    Public TransTime As String
    Public MerchantID As String
    Public TerminalID As String
    Public OfflineFlag As String
    Public CardholderName As String
    Public PANCashierCard As String
    Public InvoiceNo As String
End Class
