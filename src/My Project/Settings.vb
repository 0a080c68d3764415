Namespace My

    ''' <summary>
    ''' My.Settings: the application settings of Properties/Settings.Designer.vb.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.EmailAddressFinder.Properties.Settings
            Get
                ' Returns the shared Default instance on every call, so values read or changed
                ' through My.Settings are the same ones seen through Properties.Settings.Default
                ' elsewhere in the program.
                Return Global.EmailAddressFinder.Properties.Settings.Default
            End Get
        End Property
    End Module
End Namespace
