Namespace My

    'Configuración de la aplicación (App.config): conexión, usuario, perfil y carpetas.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,14333;Initial Catalog=elravia;User ID=sa;Password=elravia;Encrypt=False")> _
        Public ReadOnly Property CadenaConexion() As String
            Get
                Return CType(Me("CadenaConexion"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("ADMIN")> _
        Public ReadOnly Property Usuario() As String
            Get
                Return CType(Me("Usuario"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("INCLUYENTE")> _
        Public ReadOnly Property Perfil() As String
            Get
                Return CType(Me("Perfil"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Reportes/")> _
        Public ReadOnly Property RutaReportes() As String
            Get
                Return CType(Me("RutaReportes"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("SAT/")> _
        Public ReadOnly Property RutaArchivosSAT() As String
            Get
                Return CType(Me("RutaArchivosSAT"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("BalanzaSAT/")> _
        Public ReadOnly Property RutaBalanzaSAT() As String
            Get
                Return CType(Me("RutaBalanzaSAT"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Exportados/")> _
        Public ReadOnly Property RutaExportar() As String
            Get
                Return CType(Me("RutaExportar"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.elraVia.My.MySettings
            Get
                Return Global.elraVia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
