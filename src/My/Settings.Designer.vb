Namespace My

    ' The project's settings: RegCode, the registration code, saved per user.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property RegCode() As String
            Get
                Return CType(Me("RegCode"), String)
            End Get
            Set(ByVal value As String)
                Me("RegCode") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.DocHighlightTool.My.MySettings
            Get
                Return Global.DocHighlightTool.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
