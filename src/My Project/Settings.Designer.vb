Namespace My

    'ユーザー設定 (Drive: 了承したドライブの値, Type: 電卓の形式文字列、既定は起動時の既定と同じ A00D100)
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared ReadOnly defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Drive() As String
            Get
                Return CType(Me("Drive"), String)
            End Get
            Set(value As String)
                Me("Drive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("A00D100")>
        Public Property Type() As String
            Get
                Return CType(Me("Type"), String)
            End Get
            Set(value As String)
                Me("Type") = value
            End Set
        End Property
    End Class

    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.dBigCalculator_VBNET.My.MySettings
            Get
                Return Global.dBigCalculator_VBNET.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
