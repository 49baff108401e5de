''' <summary>
''' Plain data holder: every field is a public String, with no methods, defaults or validation.
''' </summary>
Public Class Request_BCA
    Public Version As String
    Public TransType As String
    Public TransAmount As String
    Public OtherAmount As String
    Public PAN As String
    Public ExpDate As String
    Public CancelReason As String
    Public InvoiceNo As String
End Class
