Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property audio_login() As String
            Get
                Return CType(Me("audio_login"), String)
            End Get
            Set
                Me("audio_login") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property audio_logout() As String
            Get
                Return CType(Me("audio_logout"), String)
            End Get
            Set
                Me("audio_logout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property audio_ambientWindows() As String
            Get
                Return CType(Me("audio_ambientWindows"), String)
            End Get
            Set
                Me("audio_ambientWindows") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property audio_ambientLockScreen() As String
            Get
                Return CType(Me("audio_ambientLockScreen"), String)
            End Get
            Set
                Me("audio_ambientLockScreen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property audio_ambientIdle() As String
            Get
                Return CType(Me("audio_ambientIdle"), String)
            End Get
            Set
                Me("audio_ambientIdle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("native")> _
        Public Property player() As String
            Get
                Return CType(Me("player"), String)
            End Get
            Set
                Me("player") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.LockScreen_Music.My.MySettings
            Get
                Return Global.LockScreen_Music.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
