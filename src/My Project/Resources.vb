Namespace My

    ''' <summary>
    ''' My.Resources: the same resources as Properties.Resources (Properties/Resources.resx and its
    ''' French and Spanish cultures); the shared members are inherited, so each text exists once.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Class Resources
        Inherits Global.EmailAddressFinder.Properties.Resources
    End Class
End Namespace
