Namespace My

    'La cuenta que se envía al servicio de timbrado en cada llamada; sus valores están en App.config,
    'y los predeterminados son los mismos.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("demo")> _
        Public ReadOnly Property usuario() As String
            Get
                Return CType(Me("usuario"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("demo")> _
        Public ReadOnly Property password() As String
            Get
                Return CType(Me("password"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.PruebaSAT_VB.My.MySettings
            Get
                Return Global.PruebaSAT_VB.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
