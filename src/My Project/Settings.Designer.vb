Namespace My

    ''' <summary>
    ''' The user settings of the dialog, kept in the user's configuration file.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>The width the dialog had when it was last closed; 0 until then.</summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property frmWidth() As Integer
            Get
                Return CType(Me("frmWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("frmWidth") = value
            End Set
        End Property
    End Class

    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.cwOptions.My.MySettings
            Get
                Return Global.cwOptions.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
