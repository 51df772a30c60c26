' Exposes the report viewer's settings through one shared instance, wrapped by Synchronized so
' that several threads can read it.
Namespace My

    ''' <summary>The settings of the report viewer: the address of the WSxml service (a local address).</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Created once when the class loads; Synchronized returns a wrapper whose members lock,
        ''' and every access through Default gets this same object.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Application-scoped, so read-only at run time: the value comes from the configuration
        ''' file, or from the default here when the file sets none.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8081/WS_EscribeXML/Service1.asmx")>
        Public ReadOnly Property ReportesX_WSxml_ServicioEscribeXML() As String
            Get
                Return CType(Me("ReportesX_WSxml_ServicioEscribeXML"), String)
            End Get
        End Property
    End Class
End Namespace
