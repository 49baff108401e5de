Namespace My
    ''' <summary>The till's own settings, kept per user between runs.</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BranchID() As String
            Get
                Return CType(Me("BranchID"), String)
            End Get
            Set(ByVal value As String)
                Me("BranchID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CashierID() As String
            Get
                Return CType(Me("CashierID"), String)
            End Get
            Set(ByVal value As String)
                Me("CashierID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LogoPOS() As String
            Get
                Return CType(Me("LogoPOS"), String)
            End Get
            Set(ByVal value As String)
                Me("LogoPOS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LogoReceipt() As String
            Get
                Return CType(Me("LogoReceipt"), String)
            End Get
            Set(ByVal value As String)
                Me("LogoReceipt") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PathDBBackup() As String
            Get
                Return CType(Me("PathDBBackup"), String)
            End Get
            Set(ByVal value As String)
                Me("PathDBBackup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PrinterCashier() As String
            Get
                Return CType(Me("PrinterCashier"), String)
            End Get
            Set(ByVal value As String)
                Me("PrinterCashier") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property ReceiptRowBefore() As Integer
            Get
                Return CType(Me("ReceiptRowBefore"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ReceiptRowBefore") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property ReceiptRowAfter() As Integer
            Get
                Return CType(Me("ReceiptRowAfter"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ReceiptRowAfter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PortBCA() As String
            Get
                Return CType(Me("PortBCA"), String)
            End Get
            Set(ByVal value As String)
                Me("PortBCA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PortMandiri() As String
            Get
                Return CType(Me("PortMandiri"), String)
            End Get
            Set(ByVal value As String)
                Me("PortMandiri") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property PortPTM() As String
            Get
                Return CType(Me("PortPTM"), String)
            End Get
            Set(ByVal value As String)
                Me("PortPTM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LoginNo() As String
            Get
                Return CType(Me("LoginNo"), String)
            End Get
            Set(ByVal value As String)
                Me("LoginNo") = value
            End Set
        End Property
    End Class

    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.QuadeTo.My.MySettings
            Get
                Return Global.QuadeTo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
