' The licence manager's settings: the licence server's address (from the .config file), and the proxy server that
' MPLicense.SetProxyServer hands to the licence client, edited in the ProxyServer form and saved per user.
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://activate.licensing.example/qlmservice.asmx")> _
        Public ReadOnly Property LicenseServerUrl() As String
            Get
                Return CType(Me("LicenseServerUrl"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property UseProxyServer() As Boolean
            Get
                Return CType(Me("UseProxyServer"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UseProxyServer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Domain() As String
            Get
                Return CType(Me("Domain"), String)
            End Get
            Set(ByVal value As String)
                Me("Domain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Username() As String
            Get
                Return CType(Me("Username"), String)
            End Get
            Set(ByVal value As String)
                Me("Username") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Password() As String
            Get
                Return CType(Me("Password"), String)
            End Get
            Set(ByVal value As String)
                Me("Password") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.MPLicenseManager.My.MySettings
            Get
                Return Global.MPLicenseManager.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
