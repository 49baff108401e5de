''' <summary>
''' The account that the voucher service (ServiceVMS) is called with. It is read from the
''' appSettings of the app.config (keys vms_Username and vms_Password), next to the endpoint.
''' </summary>
Module modServiceVMS
    Public ReadOnly Property vms_Username As String
        Get
            Return System.Configuration.ConfigurationManager.AppSettings("vms_Username") & ""
        End Get
    End Property

    Public ReadOnly Property vms_Password As String
        Get
            Return System.Configuration.ConfigurationManager.AppSettings("vms_Password") & ""
        End Get
    End Property
End Module
