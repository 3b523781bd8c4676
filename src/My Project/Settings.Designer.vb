Option Strict On
Option Explicit On

Namespace My

    ''' <summary>The program's settings, read from App.config (VoiceKeyer.exe.config).</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>Address of the PAD file whose Program_Version tag holds the newest release.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://software.example/VoiceKeyer.xml")> _
        Public ReadOnly Property PADfileURL() As String
            Get
                Return CType(Me("PADfileURL"), String)
            End Get
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.VoiceKeyer.My.MySettings
            Get
                Return Global.VoiceKeyer.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
