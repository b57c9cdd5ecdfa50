Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The application settings of Settings.settings; the values live in app.config.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Address of the licence web service (WellaNorWebService).
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:6580/services/WellaNorWebService")>
        Public ReadOnly Property ScanTX_biz_telmedor_srv_WellaNorWebService() As String
            Get
                Return CType(Me("ScanTX_biz_telmedor_srv_WellaNorWebService"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.ScanTX.My.MySettings
            Get
                Return Global.ScanTX.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
