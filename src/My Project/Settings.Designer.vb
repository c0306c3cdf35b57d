Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserName() As String
            Get
                Return CType(Me("UserName"), String)
            End Get
            Set(ByVal value As String)
                Me("UserName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserName1() As String
            Get
                Return CType(Me("UserName1"), String)
            End Get
            Set(ByVal value As String)
                Me("UserName1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserName2() As String
            Get
                Return CType(Me("UserName2"), String)
            End Get
            Set(ByVal value As String)
                Me("UserName2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserName3() As String
            Get
                Return CType(Me("UserName3"), String)
            End Get
            Set(ByVal value As String)
                Me("UserName3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserName4() As String
            Get
                Return CType(Me("UserName4"), String)
            End Get
            Set(ByVal value As String)
                Me("UserName4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserName5() As String
            Get
                Return CType(Me("UserName5"), String)
            End Get
            Set(ByVal value As String)
                Me("UserName5") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.dykzq.My.MySettings
            Get
                Return Global.dykzq.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
