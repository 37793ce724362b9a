Namespace My

    ''' <summary>
    ''' Gives My.Settings, which MySettings' auto-save on shutdown calls.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ThousandSunsTest.My.MySettings
            Get
                Return Global.ThousandSunsTest.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
