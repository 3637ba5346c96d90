Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)
        Private Shared addedHandler As Boolean

        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then My.Settings.Save()
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    addedHandler = True
                    AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property sLanguage() As String
            Get
                Return CType(Me("sLanguage"), String)
            End Get
            Set(value As String)
                Me("sLanguage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property sMainTargetPath() As String
            Get
                Return CType(Me("sMainTargetPath"), String)
            End Get
            Set(value As String)
                Me("sMainTargetPath") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.SaveSession.My.MySettings
            Get
                Return Global.SaveSession.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
