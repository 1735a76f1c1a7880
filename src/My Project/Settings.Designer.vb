Namespace My

    'Ajustes de usuario de la aplicación (My Project/Settings.settings).
    <Global.System.Configuration.SettingsProvider(GetType(Global.System.Configuration.LocalFileSettingsProvider))>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PuertoConexion() As String
            Get
                Return CType(Me("PuertoConexion"), String)
            End Get
            Set
                Me("PuertoConexion") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CadenaConexionTCP() As String
            Get
                Return CType(Me("CadenaConexionTCP"), String)
            End Get
            Set
                Me("CadenaConexionTCP") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property TipoUsuario() As Integer
            Get
                Return CType(Me("TipoUsuario"), Integer)
            End Get
            Set
                Me("TipoUsuario") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.StationCoast.My.MySettings
            Get
                Return Global.StationCoast.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
