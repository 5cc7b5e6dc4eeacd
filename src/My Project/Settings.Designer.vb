Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ' Mono saves a setting that still holds its default value as empty, so each is set first.
        Public Overrides Sub Save()
            For Each setting As Global.System.Configuration.SettingsProperty In Me.Properties
                Me.Item(setting.Name) = Me.Item(setting.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property User() As String
            Get
                Return CType(Me("User"), String)
            End Get
            Set(ByVal value As String)
                Me("User") = value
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

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SaveUserData() As Boolean
            Get
                Return CType(Me("SaveUserData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SaveUserData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Z:")> _
        Public Property DriverLetter() As String
            Get
                Return CType(Me("DriverLetter"), String)
            End Get
            Set(ByVal value As String)
                Me("DriverLetter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ExNodePath() As String
            Get
                Return CType(Me("ExNodePath"), String)
            End Get
            Set(ByVal value As String)
                Me("ExNodePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Language() As String
            Get
                Return CType(Me("Language"), String)
            End Get
            Set(ByVal value As String)
                Me("Language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DebugWindow() As String
            Get
                Return CType(Me("DebugWindow"), String)
            End Get
            Set(ByVal value As String)
                Me("DebugWindow") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.SylaVo.My.MySettings
            Get
                Return Global.SylaVo.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
