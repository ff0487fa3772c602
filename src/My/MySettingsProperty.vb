Namespace My

    ''' <summary>
    ''' The My.Settings accessor: every My.Settings in the program reads and writes the one shared
    ''' MySettings instance.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.SongListGenerator.My.MySettings
            Get
                Return Global.SongListGenerator.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
