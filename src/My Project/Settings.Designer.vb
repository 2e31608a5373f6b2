Namespace My

    ' The user's settings: the database server and campus that the login screen shows and saves;
    ' the application's setting: the address of the university's sign-in service.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")> _
        Public Property ip() As String
            Get
                Return CType(Me("ip"), String)
            End Get
            Set(ByVal value As String)
                Me("ip") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property campus_id() As Integer
            Get
                Return CType(Me("campus_id"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("campus_id") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://auth.university.example/verify.php")> _
        Public ReadOnly Property verify_url() As String
            Get
                Return CType(Me("verify_url"), String)
            End Get
        End Property

        ' Mono writes a setting that still holds its default as an empty value, so each value is
        ' set again before the save.
        Public Overrides Sub Save()
            For Each value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
            MyBase.Save()
        End Sub
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ZalviVo.My.MySettings
            Get
                Return Global.ZalviVo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
