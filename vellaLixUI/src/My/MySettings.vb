' The program's own settings (the user section vellaLix.UI.My.MySettings of vellaLix.exe.config, which
' the data layers also read by name), with the settings the screens in the build use.
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' "Online" while the network database can be reached.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Mode() As String
            Get
                Return CType(Me("Mode"), String)
            End Get
            Set(ByVal value As String)
                Me("Mode") = value
            End Set
        End Property

        ''' <summary>
        ''' Hosted mode: the screens are drawn plainly (no skins, animations or shadows).
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property MPLiveHosted() As Boolean
            Get
                Return CType(Me("MPLiveHosted"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MPLiveHosted") = value
            End Set
        End Property

        ''' <summary>
        ''' The user who last logged in, offered first at the next login (network version). The audit log's
        ''' Logger.GetUserID reads it from the settings section of the .config, which holds only the saved
        ''' value (none under Mono): the section is given the logged-in user too.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LastUser() As Integer
            Get
                Return CType(Me("LastUser"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LastUser") = value
                Dim section = TryCast(Global.System.Configuration.ConfigurationManager.GetSection("userSettings/vellaLix.UI.My.MySettings"), Global.System.Configuration.ClientSettingsSection)
                If section IsNot Nothing AndAlso section.Settings.Get("LastUser") IsNot Nothing Then section.Settings.Get("LastUser").Value.ValueXml.InnerText = CStr(value)
            End Set
        End Property

        ''' <summary>
        ''' When the network database was last synced (shown in the status bar).
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastSyncDateTime() As String
            Get
                Return CType(Me("LastSyncDateTime"), String)
            End Get
            Set(ByVal value As String)
                Me("LastSyncDateTime") = value
            End Set
        End Property

        ''' <summary>
        ''' The size the new-client window was last left at.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("780, 618")> _
        Public Property ClientNewFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("ClientNewFormSize"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("ClientNewFormSize") = value
            End Set
        End Property

        ''' <summary>
        ''' The closing dialog's "Don't ask me this again." box.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DoNotPromptOnShutdown() As Boolean
            Get
                Return CType(Me("DoNotPromptOnShutdown"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DoNotPromptOnShutdown") = value
            End Set
        End Property

        ''' <summary>
        ''' The client statistics count the clients outside the top entries as "Other".
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property IncludeOtherInTopN() As Boolean
            Get
                Return CType(Me("IncludeOtherInTopN"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("IncludeOtherInTopN") = value
            End Set
        End Property

        ''' <summary>
        ''' The number of top entries each statistics chart shows (0: all).
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property ShowTopN() As Integer
            Get
                Return CType(Me("ShowTopN"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ShowTopN") = value
            End Set
        End Property

        ''' <summary>
        ''' The statistics charts show their legend.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowLegendInStatsCharts() As Boolean
            Get
                Return CType(Me("ShowLegendInStatsCharts"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ShowLegendInStatsCharts") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.vellaLix.UI.My.MySettings
            Get
                Return Global.vellaLix.UI.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
