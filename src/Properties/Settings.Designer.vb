Namespace Properties
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0")>  _
    Friend NotInheritable Class Settings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings),Settings)
        
        Public Shared ReadOnly Property [Default]() As Settings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PRIVATE_KEY_PLACEHOLDER")>  _
        Public ReadOnly Property SecretPrivateDescryptionKey() As String
            Get
                Return CType(Me("SecretPrivateDescryptionKey"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("EmailAddressFinderMostRecentFiles.ini")>  _
        Public ReadOnly Property RecetFileName() As String
            Get
                Return CType(Me("RecetFileName"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\..\EmailAddressFinderSettings.xml")>  _
        Public ReadOnly Property AppLocalSettingsXMLFileName() As String
            Get
                Return CType(Me("AppLocalSettingsXMLFileName"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SETTINGS_PASSWORD_PLACEHOLDER")>  _
        Public ReadOnly Property SettingsPasswordPass() As String
            Get
                Return CType(Me("SettingsPasswordPass"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MWSEAF-Stand1000,MWSEAF-Prof1000")>  _
        Public ReadOnly Property AppEditions() As String
            Get
                Return CType(Me("AppEditions"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://activation-service.example/SoftwareValService.asmx"),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>  _
        Public ReadOnly Property EmailAddressFinder_com_mwsnetwork_quaritix_app_activation_service_QUARITIXSoftwareActService() As String
            Get
                Return CType(Me("EmailAddressFinder_com_mwsnetwork_quaritix_app_activation_service_QUARITIXSoftwareActService"),String)
            End Get
        End Property
    End Class
End Namespace
