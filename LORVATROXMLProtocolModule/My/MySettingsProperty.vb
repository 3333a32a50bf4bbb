Namespace My

    ''' <summary>
    ''' The My.Settings entry that MySettings.Designer.vb reads for its auto-save.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.LORVATRO.XMLProtocolModule.My.MySettings
            Get
                Return Global.LORVATRO.XMLProtocolModule.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
