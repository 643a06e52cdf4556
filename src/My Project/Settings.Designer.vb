Namespace My

    ''' <summary>
    ''' The library's settings. A caller overrides the service address in its own config file,
    ''' under applicationSettings/st.br.My.MySettings.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/Service.asmx")>  _
        Public ReadOnly Property TwitterVB_st_br_Service() As String
            Get
                Return CType(Me("TwitterVB_st_br_Service"),String)
            End Get
        End Property
    End Class
End Namespace
