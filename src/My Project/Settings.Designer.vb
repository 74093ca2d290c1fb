Namespace My
    ''' <summary>
    ''' User settings kept between runs by My.Settings.Save(), and the address of the protection
    ''' server asked by ModSeguridad.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        '--Puertos guardados: ADCP;velocidad:CTD;velocidad:CTDserial;velocidad
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Puertos() As String
            Get
                Return CType(Me("Puertos"), String)
            End Get
            Set(ByVal value As String)
                Me("Puertos") = value
            End Set
        End Property

        '--Retardo entre bytes de las respuestas del CTD (ms)
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("10")>
        Public Property RetardoRespuesta() As Integer
            Get
                Return CType(Me("RetardoRespuesta"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RetardoRespuesta") = value
            End Set
        End Property

        '--Servidor de protección por versión (ModSeguridad)
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8095/version")>
        Public ReadOnly Property URLProteccion() As String
            Get
                Return CType(Me("URLProteccion"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.Simulador_Oceanografica.My.MySettings
            Get
                Return Global.Simulador_Oceanografica.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
