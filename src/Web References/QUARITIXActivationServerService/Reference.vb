'------------------------------------------------------------------------------
' Client of the activation web service (SOAP 1.1, document/literal, namespace http://tempuri.org/),
' in the form of a web reference. Both operations answer an XML text (<XMLReturns>...</XMLReturns>)
' that dlgRegistration and dlgTransferingLicense parse.
'------------------------------------------------------------------------------

Namespace QUARITIXActivationServerService

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="QUARITIXSoftwareActServiceSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class QUARITIXSoftwareActService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Created on the first QUARITIXSoftwareActivationAsync call and reused for later calls, so
        ''' every asynchronous activation reports back through the same completion method.
        ''' </summary>
        Private QUARITIXSoftwareActivationOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Created lazily by QUARITIXSoftwareUnActivationAsync in the same way as the activation
        ''' callback.
        ''' </summary>
        Private QUARITIXSoftwareUnActivationOperationCompleted As System.Threading.SendOrPostCallback

        '''<remarks>The address comes from the settings; the proxy is the program's own proxy setting
        '''(Settings, proxy tab), to which the callers add the credentials.</remarks>
        Public Sub New()
            MyBase.New()
            Me.Url = Global.EmailAddressFinder.Properties.Settings.Default.EmailAddressFinder_com_mwsnetwork_quaritix_app_activation_service_QUARITIXSoftwareActService
            ' Set once here. A later change to the proxy settings does not reach an instance that
            ' already exists; it needs a new instance.
            Me.Proxy = ProgramProxy()
        End Sub

        ''' <summary>
        ''' Builds the settings path by joining the two strings directly, so the file name setting
        ''' must carry its own leading separator. Any failure, such as a missing file or XML that
        ''' does not deserialize, is swallowed, and an empty WebProxy is returned.
        ''' </summary>
        Private Shared Function ProgramProxy() As System.Net.WebProxy
            Try
                Dim settingsFile As String = System.Windows.Forms.Application.UserAppDataPath + Global.EmailAddressFinder.Properties.Settings.Default.AppLocalSettingsXMLFileName
                Using reader As New System.Xml.XmlTextReader(New System.IO.StreamReader(settingsFile))
                    ' Keeps the reader from resolving external entities or DTDs named in the
                    ' settings file while it is deserialized.
                    reader.XmlResolver = Nothing
                    Dim mySetting As AppSettings = DirectCast(New System.Xml.Serialization.XmlSerializer(GetType(AppSettings)).Deserialize(reader), AppSettings)
                    ' Only the host name and port are used here. With the proxy option off,
                    ' execution falls through to the empty proxy below.
                    If mySetting.UseProxyServer Then Return New System.Net.WebProxy(mySetting.ProxyServerName, mySetting.ProxyServerPort)
                End Using
            Catch
            End Try
            ' A WebProxy with no address bypasses every destination, so requests go straight to
            ' the server.
            Return New System.Net.WebProxy()
        End Function

        ''' <summary>
        ''' Raised from the completion callback of InvokeAsync, which runs on the synchronization
        ''' context captured when the call started, so a form that starts the call gets this event
        ''' on its UI thread.
        ''' </summary>
        Public Event QUARITIXSoftwareActivationCompleted As QUARITIXSoftwareActivationCompletedEventHandler

        Public Event QUARITIXSoftwareUnActivationCompleted As QUARITIXSoftwareUnActivationCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/QUARITIXSoftwareActivation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function QUARITIXSoftwareActivation(ByVal computerID As String, ByVal serialNumber As String, ByVal productVersionCode As String, ByVal culture As String, ByVal location As String, ByVal userInfo As String, ByVal productCodes As String) As String
            ' The argument array must follow the order of the method's parameters, because the
            ' SOAP request elements are matched to them by position. results(0) holds the text
            ' answer. A SOAP fault from the server surfaces here as an exception.
            Dim results() As Object = Me.Invoke("QUARITIXSoftwareActivation", New Object() {computerID, serialNumber, productVersionCode, culture, location, userInfo, productCodes})
            Return CType(results(0), String)
        End Function

        Public Sub QUARITIXSoftwareActivationAsync(ByVal computerID As String, ByVal serialNumber As String, ByVal productVersionCode As String, ByVal culture As String, ByVal location As String, ByVal userInfo As String, ByVal productCodes As String, Optional ByVal userState As Object = Nothing)
            If (Me.QUARITIXSoftwareActivationOperationCompleted Is Nothing) Then
                Me.QUARITIXSoftwareActivationOperationCompleted = AddressOf Me.OnQUARITIXSoftwareActivationOperationCompleted
            End If
            ' userState tells simultaneous calls apart in the completed event and is the key that
            ' CancelAsync uses. Two pending calls cannot share a non-Nothing state.
            Me.InvokeAsync("QUARITIXSoftwareActivation", New Object() {computerID, serialNumber, productVersionCode, culture, location, userInfo, productCodes}, Me.QUARITIXSoftwareActivationOperationCompleted, userState)
        End Sub

        Private Sub OnQUARITIXSoftwareActivationOperationCompleted(ByVal arg As Object)
            ' Copies the result array, error, cancel flag and state into the typed arguments, so
            ' handlers read Result instead of the raw array.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent QUARITIXSoftwareActivationCompleted(Me, New QUARITIXSoftwareActivationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/QUARITIXSoftwareUnActivation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function QUARITIXSoftwareUnActivation(ByVal computerID As String, ByVal licenseString As String, ByVal culture As String) As String
            Dim results() As Object = Me.Invoke("QUARITIXSoftwareUnActivation", New Object() {computerID, licenseString, culture})
            Return CType(results(0), String)
        End Function

        Public Sub QUARITIXSoftwareUnActivationAsync(ByVal computerID As String, ByVal licenseString As String, ByVal culture As String, Optional ByVal userState As Object = Nothing)
            If (Me.QUARITIXSoftwareUnActivationOperationCompleted Is Nothing) Then
                Me.QUARITIXSoftwareUnActivationOperationCompleted = AddressOf Me.OnQUARITIXSoftwareUnActivationOperationCompleted
            End If
            Me.InvokeAsync("QUARITIXSoftwareUnActivation", New Object() {computerID, licenseString, culture}, Me.QUARITIXSoftwareUnActivationOperationCompleted, userState)
        End Sub

        Private Sub OnQUARITIXSoftwareUnActivationOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent QUARITIXSoftwareUnActivationCompleted(Me, New QUARITIXSoftwareUnActivationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub

        ''' <summary>
        ''' Only forwards to the base method; pass the same userState that was given to the Async
        ''' call to cancel it.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    Public Delegate Sub QUARITIXSoftwareActivationCompletedEventHandler(ByVal sender As Object, ByVal e As QUARITIXSoftwareActivationCompletedEventArgs)

    <System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class QUARITIXSoftwareActivationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Throws the stored error, wrapped, if the call failed, and throws if it was
                ' cancelled, so check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary()
                ' Assumes a successful answer carries one string at position 0.
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    Public Delegate Sub QUARITIXSoftwareUnActivationCompletedEventHandler(ByVal sender As Object, ByVal e As QUARITIXSoftwareUnActivationCompletedEventArgs)

    <System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class QUARITIXSoftwareUnActivationCompletedEventArgs
        Inherits QUARITIXSoftwareActivationCompletedEventArgs

        ''' <summary>
        ''' Inherits the activation arguments unchanged, so an unactivation answer is read through
        ''' the same Result property.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class
End Namespace
