Namespace My

    ' The user-scoped settings that SiteDLs_Load reads and fncSaveSettingsData writes.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property savedWindowLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("savedWindowLocation"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("savedWindowLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property savedUser() As String
            Get
                Return CType(Me("savedUser"), String)
            End Get
            Set(ByVal value As String)
                Me("savedUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property savedPassword() As String
            Get
                Return CType(Me("savedPassword"), String)
            End Get
            Set(ByVal value As String)
                Me("savedPassword") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property savedPasswordHidden() As Boolean
            Get
                Return CType(Me("savedPasswordHidden"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("savedPasswordHidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property savedOutputDir() As String
            Get
                Return CType(Me("savedOutputDir"), String)
            End Get
            Set(ByVal value As String)
                Me("savedOutputDir") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property savedSearchString() As String
            Get
                Return CType(Me("savedSearchString"), String)
            End Get
            Set(ByVal value As String)
                Me("savedSearchString") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.SiteDLs.My.MySettings
            Get
                Return Global.SiteDLs.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
