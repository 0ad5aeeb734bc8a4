Namespace My

    ''' <summary>
    ''' The program's settings, read from SelviDor.exe.config (app.config).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("Data Source=127.0.0.1,14330;Initial Catalog=SELVIDOR;User ID=sa;Password=sa;Pooling=false")>
        Public ReadOnly Property ConnectionString As String
            Get
                Return CStr(Me("ConnectionString"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("SELVIDOR")>
        Public ReadOnly Property SirketName As String
            Get
                Return CStr(Me("SirketName"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("SELVIMASTER")>
        Public ReadOnly Property MasterName As String
            Get
                Return CStr(Me("MasterName"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("ADMIN")>
        Public ReadOnly Property KulKod As String
            Get
                Return CStr(Me("KulKod"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("Yönetici")>
        Public ReadOnly Property KulAdi As String
            Get
                Return CStr(Me("KulAdi"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public ReadOnly Property geceliRoot As String
            Get
                Return CStr(Me("geceliRoot"))
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public ReadOnly Property LayoutPath As String
            Get
                Return CStr(Me("LayoutPath"))
            End Get
        End Property
    End Class

    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace
