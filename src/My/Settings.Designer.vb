Namespace My

    'The user settings that frmBanPlayer reads through My.Settings.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("ADMIN")> _
        Public Property AdminName() As String
            Get
                Return CType(Me("AdminName"), String)
            End Get
            Set(ByVal value As String)
                Me("AdminName") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.BF2_Rcon.My.MySettings
            Get
                Return Global.BF2_Rcon.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
