Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' ライブラリのアプリケーション設定
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' 元号Webサービス(WSSetting.asmx)のURL
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/WSSetting.asmx")>
        Public ReadOnly Property Valnemex_Common_WSSetting_WSSetting() As String
            Get
                Return CType(Me("Valnemex_Common_WSSetting_WSSetting"), String)
            End Get
        End Property
    End Class
End Namespace
