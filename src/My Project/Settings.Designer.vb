Namespace My

    ' The program's settings (App.config). AdminServer is the host of the registration's admin
    ' database (welrotixo_admin) that Frmacceso reads; DbUser and DbPassword are the login form's
    ' default user and password of the program's database.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>
        Public ReadOnly Property AdminServer() As String
            Get
                Return CType(Me("AdminServer"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("root")>
        Public ReadOnly Property DbUser() As String
            Get
                Return CType(Me("DbUser"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("CHANGE_ME")>
        Public ReadOnly Property DbPassword() As String
            Get
                Return CType(Me("DbPassword"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.WELROTIX.My.MySettings
            Get
                Return Global.WELROTIX.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
