''' <summary>
''' Plain data holder for a reply: it repeats every request field except the cancel reason and adds
''' response, approval, date and time, merchant, terminal, offline and cardholder fields, all
''' unvalidated public Strings.
''' </summary>
Public Class Response_BCA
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
