Imports System.Xml.Serialization
Imports QUARITIXEmailAddressFinderLoading.AppSettings
Imports QUARITIXEmailAddressFinderLoading.GlobalRoutines
Imports QUARITIX.Crypto

Public Class dlgTransferingLicense
    ''' <summary>
    ''' Path of the licence backup file, deleted when the server reply takes the branch that returns
    ''' OK.
    ''' </summary>
    Private _fullFilePathBackUpLicense As String = ""
    Private _myEncryptedFileName As String = ""
    ''' <summary>
    ''' Sent to the server as the first unactivation argument, together with the licence string.
    ''' </summary>
    Private ComputerID As String = ""
    Private _licenseString As String = ""
    ''' <summary>
    ''' Filled from the cancellation, from the call's error or from the second element of the server
    ''' reply; the caller reads it through ErrorMessage after the dialog closes.
    ''' </summary>
    Private _errorMessage As String = ""
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return _errorMessage
        End Get
    End Property
    ''' <summary>
    ''' Only stores the values; the server call starts later, in the Load handler.
    ''' </summary>
    Public Sub New(ByVal pcUniqueID As String, ByVal fullFilePathBackUpLicense As String, ByVal myEncryptedFileName As String, ByVal licenseString As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ComputerID = pcUniqueID
        _fullFilePathBackUpLicense = fullFilePathBackUpLicense
        _myEncryptedFileName = myEncryptedFileName
        _licenseString = licenseString
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private mySetting As AppSettings

    ''' <summary>
    ''' Falls back to default AppSettings when the file is missing or deserializes to Nothing; on an
    ''' exception the message is shown and mySetting keeps its earlier value, or the defaults when it
    ''' had none.
    ''' </summary>
    Private Sub LoadSettings()
        Try
            ' Open the XmlTextReader file. 

            Dim tmpfi As String = System.Windows.Forms.Application.UserAppDataPath + Global.EmailAddressFinder.Properties.Settings.Default.AppLocalSettingsXMLFileName
            If System.IO.File.Exists(tmpfi) Then
                Dim reader As XmlSerializer = New XmlSerializer(GetType(AppSettings))

                ' Create a TextReader to read the file.
                Using file As New System.IO.StreamReader(tmpfi)
                    ' Call the Deserialize method and cast to the object type.
                    Dim settingsReader As New Xml.XmlTextReader(file)
                    ' Keeps the reader from resolving external resources referenced in the settings
                    ' XML.
                    settingsReader.XmlResolver = Nothing
                    mySetting = CType(reader.Deserialize(settingsReader), AppSettings)
                End Using

            Else
                mySetting = New AppSettings
            End If

            If mySetting Is Nothing Then mySetting = New AppSettings

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            If mySetting Is Nothing Then mySetting = New AppSettings
        End Try
    End Sub
    Private Sub dlgTransferingLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadSettings()
        Dim quaritixEmailActivationServer As New QUARITIXActivationServerInfo
        ' The code reads elements 0 to 2 as candidate service URLs and element 3 as the index of
        ' the one to use.
        Dim result As Array = quaritixEmailActivationServer.GetActivationServerURL(mySetting, mySetting.UseProxyServer)
        'check if service web url was returned or else return error to call
        If result.GetValue(0) Is Nothing AndAlso result.GetValue(1) Is Nothing AndAlso result.GetValue(2) Is Nothing Then
            ' If all three candidates are empty, no server is known, so the dialog ends with
            ' Cancel before any request is sent.
            MessageBox.Show(Me, Global.EmailAddressFinder.Properties.Resources.TransferLicenseServerError, Global.EmailAddressFinder.Properties.Resources.JobCancelled, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Return
        End If
        Dim act As New EmailAddressFinder.QUARITIXActivationServerService.QUARITIXSoftwareActService
        Try
            Dim urlIndex As Integer = 0
            ' If element 3 does not parse, urlIndex stays 0 and the first candidate is used; for
            ' example "2" selects element 2.
            Integer.TryParse(result.GetValue(3).ToString, urlIndex)
            act.Url = result.GetValue(urlIndex).ToString
        Catch ex As Exception
            MessageBox.Show(Me, Global.EmailAddressFinder.Properties.Resources.TransferLicenseServerError, Global.EmailAddressFinder.Properties.Resources.JobCancelled, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


        If mySetting.UseProxyServer = True Then
            ' When a user name is configured, explicit credentials with the decrypted password go
            ' to the proxy; otherwise the current Windows credentials are used.
            If mySetting.ProxySertverUserName Is Nothing = False AndAlso mySetting.ProxySertverUserName <> "" Then
                Dim myEncriptedFile As String = Global.EmailAddressFinder.Properties.Settings.Default.SettingsPasswordPass
                Dim myPassword As String = QUARITIXStringAndFileCrypto.Decrypt(mySetting.ProxySertverPassword, myEncriptedFile)
                act.Proxy.Credentials = New System.Net.NetworkCredential(mySetting.ProxySertverUserName, myPassword)
            Else
                act.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
            End If
        End If
        ' Completion is raised through the UI synchronization context, so the handler may update
        ' controls and close the form; until then the dialog stays open with its wait animation.
        AddHandler act.QUARITIXSoftwareUnActivationCompleted, AddressOf act_QUARITIXSoftwareUnActivatationCompleted
        act.QUARITIXSoftwareUnActivationAsync(ComputerID, _licenseString, "en")
    End Sub
    ''' <summary>
    ''' Ends the dialog in one of four ways: Abort when cancelled, Cancel on a call error, Cancel
    ''' when the reply flag is "True", and otherwise OK after deleting both licence files.
    ''' </summary>
    Private Sub act_QUARITIXSoftwareUnActivatationCompleted(ByVal sender As Object, ByVal e As EmailAddressFinder.QUARITIXActivationServerService.QUARITIXSoftwareUnActivationCompletedEventArgs)
        pictureBox1.Visible = False
        lblScanning.Visible = False
        If e.Cancelled Then
            If (True) Then
                _errorMessage = "Abort"
            End If
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        ElseIf Not (e.Error Is Nothing) Then
            _errorMessage = e.Error.Message
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Else
            Dim RegResult As New Xml.XmlDocument
            RegResult.XmlResolver = Nothing
            ' The reply is parsed as XML; the root's first child holds the flag text and the
            ' second holds a message, which is kept as ErrorMessage in both branches.
            RegResult.InnerXml = e.Result
            Dim RegSuccess As String
            RegSuccess = RegResult.DocumentElement.ChildNodes(0).InnerText
            _errorMessage = RegResult.DocumentElement.ChildNodes(1).InnerText
            If RegSuccess = "True" Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Else
                Try

                    ' Each file is deleted only if it exists, so a missing one does not stop the
                    ' other from being removed.
                    If IO.File.Exists(_fullFilePathBackUpLicense) = True Then
                        IO.File.Delete(_fullFilePathBackUpLicense)
                    End If
                    If IO.File.Exists(_myEncryptedFileName) = True Then
                        IO.File.Delete(_myEncryptedFileName)
                    End If
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Catch ex As Exception

                End Try

            End If
        End If

    End Sub

End Class
