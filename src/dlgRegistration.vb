Imports System.Xml.Serialization
Imports System.Xml

''' <summary>
''' Lets the user activate a licence online through the activation web service or offline from a
''' registration file, then writes the returned registration code to two licence files. After OK,
''' the caller can read the registered edition through the two read-only properties.
''' </summary>
Public Class dlgRegistration
    ''' <summary>
    ''' Loaded when the form loads. Online activation reads the proxy choices from it, and the proxy
    ''' checkbox warns when no proxy is configured in it.
    ''' </summary>
    Private mySetting As AppSettings
    Private mPCUniqueID As String = ""
    Private mOurProductName As String = ""
    Private mFullFilePathBackUpLicense As String = ""
    Private mCommonApplicationData As String = ""
    Private mApplicationDataFolder As String = ""
    Private mMyEncryptedFileName As String = ""
    Private mProductVersionCode As String = ""
    Private mRegisteredProductEditionName As String = ""
    ''' <summary>
    ''' Chooses both the culture string sent to the activation service and which help file and topic
    ''' the licence link opens.
    ''' </summary>
    Private mLanguageToShowErrors As ENUMLanguageList
    ''' <summary>
    ''' Kept as a field so that btnCancel_Click can cancel a request that is still in flight. It
    ''' stays Nothing until the first online attempt.
    ''' </summary>
    Private act As EmailAddressFinder.QUARITIXActivationServerService.QUARITIXSoftwareActService

    ''' <summary>
    ''' Empty until SetProductInfo recognises a product code, so a caller reading it after an
    ''' unrecognised code gets an empty string.
    ''' </summary>
    Public ReadOnly Property RegisteredProductEditionName() As String
        Get
            Return mRegisteredProductEditionName
        End Get

    End Property

    ''' <summary>
    ''' Stays 0 unless SetProductInfo matches a known product code, which sets it to 1 or 2.
    ''' </summary>
    Private mRegisteredProductEditionID As Integer

    Public ReadOnly Property RegisteredProductEditionID() As Integer
        Get
            Return mRegisteredProductEditionID
        End Get

    End Property

    Private Sub LoadSettings()
        Try

            ' The folder and file name are joined by plain concatenation, so any path separator
            ' has to come from the setting value itself.
            Dim FullFolderFilePath As String = Application.UserAppDataPath + Global.EmailAddressFinder.Properties.Settings.Default.AppLocalSettingsXMLFileName

            If System.IO.File.Exists(FullFolderFilePath) Then
                Dim reader As XmlSerializer = New XmlSerializer(GetType(AppSettings))
                Dim file As System.IO.TextReader = New System.IO.StreamReader(FullFolderFilePath)
                Dim xmlReader As New XmlTextReader(file)
                ' With no resolver, external references inside the settings XML are not fetched
                ' while deserializing.
                xmlReader.XmlResolver = Nothing
                mySetting = DirectCast(reader.Deserialize(xmlReader), AppSettings)
                file.Close()
            Else
                mySetting = New AppSettings
            End If

            ' Deserialize can yield Nothing, for example from an empty element, so a default
            ' settings object is substituted to keep later reads of mySetting working.
            If mySetting Is Nothing Then mySetting = New AppSettings

        Catch ex As Exception
            ' Any read or parse failure is only shown to the user and the dialog carries on.
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Only stores the paths and identity values. Settings are not read until the Load event fires.
    ''' </summary>
    Public Sub New(ByVal pcUniqueID As String, ByVal productVersionCode As String, ByVal commonApplicationData As String, _
                   ByVal applicationDataFolder As String, ByVal fullFilePathBackUpLicense As String, ByVal ourProductName As String, _
                   ByVal myEncryptedFileName As String, ByVal languageToShowErrors As ENUMLanguageList)
        InitializeComponent()
        mPCUniqueID = pcUniqueID
        mLanguageToShowErrors = languageToShowErrors
        mOurProductName = ourProductName
        mFullFilePathBackUpLicense = fullFilePathBackUpLicense
        mCommonApplicationData = commonApplicationData
        mApplicationDataFolder = applicationDataFolder
        mMyEncryptedFileName = myEncryptedFileName
        mProductVersionCode = productVersionCode

    End Sub

    Private Sub linkBuyNow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkBuyNow.LinkClicked
        Try
            ' Opens the purchase page with the shell's default handler. Any failure is swallowed,
            ' so the click just does nothing.
            System.Diagnostics.Process.Start(Global.EmailAddressFinder.Properties.Resources.ProductOnlineBuyPage)
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub CheckEditAcceptContract_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditAcceptContract.CheckedChanged
        ' OK is usable only while the contract box is ticked.
        btnOK.Enabled = CheckEditAcceptContract.Checked
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Aqui detectar se tem conexão com a Internet
        Dim results As Array


        ' Index 0 is online activation through the web service. Any other index takes the manual
        ' file path.
        If radioGroupActivationMethod.SelectedIndex = 0 Then

            Dim interNetStatus As New QUARITIXActivationServerInfo

            ' The code treats entries 0 to 2 of the returned array as candidate server addresses
            ' and entry 3 as the index of the one to use. When all three addresses are Nothing, no
            ' server was reachable.
            results = interNetStatus.GetActivationServerURL(mySetting, checkEditProxy.Checked)
            'Test Url Connectivity
            If results.GetValue(0) Is Nothing AndAlso results.GetValue(1) Is Nothing AndAlso results.GetValue(2) Is Nothing Then
                Dim msg1 As String = Global.EmailAddressFinder.Properties.Resources.ActivationServerError
                Dim msg2 As String = Global.EmailAddressFinder.Properties.Resources.JobCancelled
                MessageBox.Show(Me, msg1, msg2, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            pictureBox2.Visible = True
            lblScanning.Visible = True
            pictureBox2.Enabled = True
            lblScanning.Enabled = True
            linkLabel1.Visible = False
            ' Disabled so a second click cannot start a second request while this one runs. The
            ' completion handler enables it again.
            btnOK.Enabled = False

            ' Maps the error language to a culture code for the service, for example FRENCH gives
            ' "fr". Any unlisted language falls back to "en".
            Dim selectedCulture As String = "en"

            Select Case mLanguageToShowErrors
                Case ENUMLanguageList.ENGLISH
                    selectedCulture = "en"
                Case ENUMLanguageList.FRENCH
                    selectedCulture = "fr"
                Case ENUMLanguageList.ESPAGNOL
                    selectedCulture = "es"
                Case Else
                    selectedCulture = "en"
            End Select

            act = New EmailAddressFinder.QUARITIXActivationServerService.QUARITIXSoftwareActService

            'tenta definir um endereço valido
            Try
                Dim i As Integer = 0
                ' If entry 3 is not a number, TryParse leaves i at 0, so entry 0 is used. If entry
                ' 3 is "2", the URL comes from entry 2.
                Integer.TryParse(results.GetValue(3).ToString, i)
                act.Url = results.GetValue(i).ToString
            Catch
                ' Reached when entry 3 or the chosen entry is missing. Only the message is shown
                ' here, and execution continues to the proxy setup and the request.
                Dim msg1 As String = Global.EmailAddressFinder.Properties.Resources.ActivationServerError
                Dim msg2 As String = Global.EmailAddressFinder.Properties.Resources.JobCancelled
                MessageBox.Show(Me, msg1, msg2, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            ' Proxy credentials are applied only when the user ticked the box and the saved
            ' settings also enable a proxy.
            If checkEditProxy.Checked AndAlso mySetting.UseProxyServer Then
                If mySetting.ProxySertverUserName IsNot Nothing AndAlso mySetting.ProxySertverUserName <> "" Then
                    ' The stored proxy password is decrypted with the password held in application
                    ' settings before being passed to the credential.
                    Dim myPassword = QUARITIX.Crypto.QUARITIXStringAndFileCrypto.Decrypt(mySetting.ProxySertverPassword, Global.EmailAddressFinder.Properties.Settings.Default.SettingsPasswordPass)
                    act.Proxy.Credentials = New System.Net.NetworkCredential(mySetting.ProxySertverUserName, myPassword)
                Else
                    ' Without a saved user name, the logged-on user's default credentials are
                    ' given to the proxy.
                    act.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
                End If
            End If

            ' A new service object is created on each click, so this handler is attached once per
            ' object.
            AddHandler act.QUARITIXSoftwareActivationCompleted, AddressOf act_QUARITIXSoftwareActivationCompleted
            ' Returns at once. The trimmed serial, product version, culture and edition list are
            ' sent, and the result arrives in act_QUARITIXSoftwareActivationCompleted.
            act.QUARITIXSoftwareActivationAsync(mPCUniqueID, txtSerial.Text.Trim, mProductVersionCode, selectedCulture, "", "", Global.EmailAddressFinder.Properties.Settings.Default.AppEditions)

        Else
            'use the manual file
            Dim mer As New EmailAddressFinder.dlgManualActivation(mPCUniqueID)

            If mer.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' A dialog confirmed without an existing file ends the whole registration with
                ' Abort.
                If Not System.IO.File.Exists(mer.RegistrationFile) Then
                    Me.DialogResult = DialogResult.Abort
                    Me.Close()
                    Exit Sub
                End If

                Dim strReader As System.IO.StreamReader
                Dim fileContent As String
                strReader = New System.IO.StreamReader(mer.RegistrationFile)
                Try
                    'Read the File
                    fileContent = strReader.ReadToEnd

                Finally
                    ' Disposing in Finally closes the file even when reading it fails.
                    If Not strReader Is Nothing Then CType(strReader, System.IDisposable).Dispose()
                End Try

                'parse the file
                Dim xmlDoc As New XmlDocument
                Dim registrationCode As String
                Dim TerminateApp As String
                Dim ProductCode As String
                Dim Notes As String
                Dim valid As String
                Dim invalidReason As String
                xmlDoc.XmlResolver = Nothing
                ' Children of the root are read by position further down, not by name, so the
                ' elements must appear in the order listed below.
                xmlDoc.InnerXml = fileContent

                'Response will have: 
                '[0] - TerminateApp - if the app was marked as terminated, blocked, 
                '[1] - Notes - the reason why this app was marked as blocked or terminated
                '[2] - RegistrationCode - a new registration code created with a future expiration date, and location and computerID are empty
                '[3] - Valid - (True or False) to identify if the license requested are avalable for use.
                '[4] - Invalid Reason - the reason why the license is not avalable.
                '[5] - ProductCode<XMLReturns>
                '<XMLReturns>
                '<TerminateApp>XXXXX</TerminateApp>
                '<Notes>XXXXX</Notes>
                '<RegistrationCode>XXXXX</RegistrationCode>
                '<Valid>True or False</Valid>
                '<InvalidReason>Invalid Reason</InvalidReason>
                '<ProductCode>MWSEAF-Stand1000</ProductCode>
                '</XMLReturns>
                TerminateApp = xmlDoc.DocumentElement.ChildNodes(0).InnerText
                Notes = xmlDoc.DocumentElement.ChildNodes(1).InnerText
                registrationCode = xmlDoc.DocumentElement.ChildNodes(2).InnerText
                valid = xmlDoc.DocumentElement.ChildNodes(3).InnerText
                invalidReason = xmlDoc.DocumentElement.ChildNodes(4).InnerText
                ProductCode = xmlDoc.DocumentElement.ChildNodes(5).InnerText
                ' Only the registration code and product code from the file are used on this path.
                SaveRegistrationFile(registrationCode, ProductCode)

            Else
                ' Cancelling the manual dialog also closes this dialog with Abort.
                Me.DialogResult = DialogResult.Abort
                Me.Close()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Runs when the asynchronous activation call finishes. It hides the progress indicator,
    ''' handles cancel and error, parses the XML reply and saves the licence.
    ''' </summary>
    Private Sub act_QUARITIXSoftwareActivationCompleted(ByVal sender As Object, ByVal e As EmailAddressFinder.QUARITIXActivationServerService.QUARITIXSoftwareActivationCompletedEventArgs)
        pictureBox2.Visible = False
        lblScanning.Visible = False

        ' Re-enabled first, so that after an error the user can try again without reopening the
        ' dialog.
        btnOK.Enabled = True
        If e.Cancelled Then
            MessageBox.Show(Me, "Abort")
            ' A cancelled call ends the dialog with Abort rather than leaving it open.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
            Exit Sub
        End If

        If Not e.Error Is Nothing Then
            MessageBox.Show(Me, e.Error.Message)
            ' On error the dialog stays open. Reading e.Result at this point would throw instead
            ' of returning a value.
            Exit Sub
        End If
        ' Read only after the error check, because Result throws when the call failed.
        Dim results As String = e.Result

        'parse the result
        Dim xmlDoc As New XmlDocument
        Dim registrationCode As String
        Dim TerminateApp As String
        Dim ProductCode As String
        Dim Notes As String
        Dim valid As String
        Dim invalidReason As String
        xmlDoc.XmlResolver = Nothing
        ' The reply uses the same element order as the manual file, and each field is taken by
        ' child index.
        xmlDoc.InnerXml = results

        '                  '[0] - TerminateApp - if the app was marked as terminated, blocked, 
        '[1] - Notes - the reason why this app was marked as blocked or terminated
        '[2] - RegistrationCode - a new registration code created with a future expiration date, and location and computerID are empty
        '[3] - Valid - (True or False) to identify if the license requested are avalable for use.
        '[4] - Invalid Reason - the reason why the license is not avalable.
        '[5] - ProductCode <XMLReturns><TerminateApp>X</TerminateApp><Notes>XXXX</Notes><RegistrationCode>Y</RegistrationCode><Valid>True or False</Valid><InvalidReason>XX</InvalidReason><ProductCode>MWSEAF-Stand100</ProductCode></XMLReturns>
        TerminateApp = xmlDoc.DocumentElement.ChildNodes(0).InnerText
        Notes = xmlDoc.DocumentElement.ChildNodes(1).InnerText
        registrationCode = xmlDoc.DocumentElement.ChildNodes(2).InnerText
        valid = xmlDoc.DocumentElement.ChildNodes(3).InnerText
        invalidReason = xmlDoc.DocumentElement.ChildNodes(4).InnerText
        ProductCode = xmlDoc.DocumentElement.ChildNodes(5).InnerText

        ' True only while the main licence file is being written. If that write throws, the flag
        ' stays True and the extra saving-licence message is shown.
        Dim hasChangedSomething As Boolean = False

        ' An exact string comparison, so only "True" stops activation. "true" or any other text
        ' goes on to save the code.
        If TerminateApp = "True" Then
            MessageBox.Show(Me, Notes, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A terminated licence shows the server's notes, and the dialog stays open with
            ' nothing written.
            Exit Sub
        Else
            Try
                Dim CommonAppFolder As String = System.Environment.SystemDirectory

                If Not System.IO.Directory.Exists(mCommonApplicationData) Then
                    System.IO.Directory.CreateDirectory(mCommonApplicationData)
                End If

                ' Both licence files are deleted before writing. Because the writers append, this
                ' leaves each file holding only the new code on one line.
                If System.IO.File.Exists(mMyEncryptedFileName) Then
                    System.IO.File.Delete(mMyEncryptedFileName)
                End If

                If System.IO.File.Exists(mFullFilePathBackUpLicense) Then
                    System.IO.File.Delete(mFullFilePathBackUpLicense)
                End If

                If Not System.IO.Directory.Exists(mApplicationDataFolder) Then
                    System.IO.Directory.CreateDirectory(mApplicationDataFolder)
                End If

                ' The product folder path is the data folder and product name joined directly, so
                ' any separator must already end mApplicationDataFolder.
                If Not System.IO.Directory.Exists(mApplicationDataFolder & mOurProductName) Then
                    System.IO.Directory.CreateDirectory(mApplicationDataFolder & mOurProductName)
                End If

                ' The backup copy is written before the main file, so a failure on the main file
                ' still leaves the backup in place.
                Using writer As System.IO.StreamWriter = New System.IO.StreamWriter(mFullFilePathBackUpLicense, True)
                    writer.WriteLine(registrationCode)
                End Using

                Using writer As System.IO.StreamWriter = New System.IO.StreamWriter(mMyEncryptedFileName, True)
                    hasChangedSomething = True
                    writer.WriteLine(registrationCode)
                    hasChangedSomething = False
                End Using

                ' Must run before RegistrationSuccess, which shows the edition name that this call
                ' sets.
                SetProductInfo(ProductCode)
                RegistrationSuccess(mRegisteredProductEditionName)

                ' OK is set only after both files are written and the success message has been
                ' shown.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Catch ex As Exception
                ' Any failure in deleting, creating or writing is reported, and the dialog is left
                ' open.
                MessageBox.Show(ex.Message)
                If hasChangedSomething Then
                    MessageBox.Show(Me, Global.EmailAddressFinder.Properties.Resources.SavingLicenseError, Global.EmailAddressFinder.Properties.Resources.SavingErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves a licence on the manual path with the same steps as the online completion handler:
    ''' clear the old files, make the folders, write the backup and then the main file, record the
    ''' edition, report success and close with OK.
    ''' </summary>
    Private Sub SaveRegistrationFile(ByVal registrationCode As String, ByVal productCode As String)

        Dim hasChangedSomething As Boolean = False

        Try
            Dim CommonAppFolder As String = System.Environment.SystemDirectory

            If Not System.IO.Directory.Exists(mCommonApplicationData) Then
                System.IO.Directory.CreateDirectory(mCommonApplicationData)
            End If


            ' Deleting first means the append writers below start from empty files.
            If System.IO.File.Exists(mMyEncryptedFileName) Then
                System.IO.File.Delete(mMyEncryptedFileName)
            End If


            If System.IO.File.Exists(mFullFilePathBackUpLicense) Then
                System.IO.File.Delete(mFullFilePathBackUpLicense)
            End If

            If Not System.IO.Directory.Exists(mApplicationDataFolder) Then
                System.IO.Directory.CreateDirectory(mApplicationDataFolder)
            End If

            If Not System.IO.Directory.Exists(mApplicationDataFolder & mOurProductName) Then
                System.IO.Directory.CreateDirectory(mApplicationDataFolder & mOurProductName)
            End If

            Using writer As System.IO.StreamWriter = New System.IO.StreamWriter(mFullFilePathBackUpLicense, True)
                writer.WriteLine(registrationCode)
            End Using

            ' The flag brackets this write alone, so the extra saving error appears only when
            ' writing the main licence file fails.
            Using writer As System.IO.StreamWriter = New System.IO.StreamWriter(mMyEncryptedFileName, True)
                hasChangedSomething = True
                writer.WriteLine(registrationCode)
                hasChangedSomething = False
            End Using

            ' An unrecognised product code leaves the edition name and ID as they were, so the
            ' success message may show an empty edition.
            SetProductInfo(productCode)

            RegistrationSuccess(mRegisteredProductEditionName)
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            If hasChangedSomething Then
                MessageBox.Show(Me, Global.EmailAddressFinder.Properties.Resources.SavingLicenseError, Global.EmailAddressFinder.Properties.Resources.SavingErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try

    End Sub

    Private Sub RegistrationSuccess(ByVal registrationEdition As String)
        ' The edition name is placed into the resource's format placeholder. For an unrecognised
        ' product code it is empty.
        Dim msg1 As String = String.Format(Global.EmailAddressFinder.Properties.Resources.RegistrationSuccess, registrationEdition)
        Dim msg2 As String = Global.EmailAddressFinder.Properties.Resources.RegistrationSuccessTitle
        MessageBox.Show(Me, msg1, msg2, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Maps a product code from the server or file to an edition. "MWSEAF-Stand1000" gives ID 1 and
    ''' "MWSEAF-Prof1000" gives ID 2. No other codes are handled, and they change nothing.
    ''' </summary>
    Private Sub SetProductInfo(ByVal productCode As String)
        Select Case productCode
            Case "MWSEAF-Stand1000"
                mRegisteredProductEditionName = Global.EmailAddressFinder.Properties.Resources.ProductEditionStandard
                mRegisteredProductEditionID = 1
            Case "MWSEAF-Prof1000"
                mRegisteredProductEditionName = Global.EmailAddressFinder.Properties.Resources.ProductEditionProfesional
                mRegisteredProductEditionID = 2
        End Select

    End Sub

    Private Sub linkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel1.LinkClicked
        Try
            Dim hn As HelpNavigator = HelpNavigator.Topic
            Select Case mLanguageToShowErrors
                Case ENUMLanguageList.ENGLISH
                    ' Each language opens its own compiled help file from the Help folder beside
                    ' the executable. The French file uses a different topic name.
                    Help.ShowHelp(Me, Application.StartupPath + "\Help\QUARITIXEmailAddressFinder.chm", hn, "license.htm")
                Case ENUMLanguageList.FRENCH
                    Help.ShowHelp(Me, Application.StartupPath + "\Help\QUARITIXEmailAddressFinder_fr.chm", hn, "contrat_dutilisation_du_logici.htm")
                Case ENUMLanguageList.ESPAGNOL
                    Help.ShowHelp(Me, Application.StartupPath + "\Help\QUARITIXEmailAddressFinder_es.chm", hn, "license.htm")
                Case Else
                    Help.ShowHelp(Me, Application.StartupPath + "\Help\QUARITIXEmailAddressFinder.chm", hn, "license.htm")
            End Select
        Catch helpEX As Exception
            ' Shows a missing or unreadable help file as a message instead of letting it escape
            ' the click handler.
            MessageBox.Show(Me, helpEX.Message, ProductName)
        End Try
    End Sub

    Private Sub simpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles simpleButton3.Click
        ' Reuses the buy-link handler. That handler never reads its arguments, so passing Nothing
        ' is harmless.
        Me.linkBuyNow_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' act exists only after an online attempt has started, so there is nothing to cancel
        ' before that.
        If act Is Nothing Then
        Else
            act.CancelAsync(Nothing)
        End If
        ' Cancel closes the dialog whether or not a request was pending.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub checkEditProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkEditProxy.CheckedChanged
        ' The warning appears on every toggle, checking and unchecking alike, while the saved
        ' settings have no proxy enabled.
        If Not mySetting.UseProxyServer Then
            MessageBox.Show(Me, Global.EmailAddressFinder.Properties.Resources.ProxySettingsMSG, Global.EmailAddressFinder.Properties.Resources.ProxySettingsTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub dlgRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Settings are loaded here rather than in the constructor, after the form's controls
        ' exist.
        LoadSettings()
    End Sub
    Private Sub radioGroupActivationMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioGroupActivationMethod.SelectedIndexChanged
        ' The manual file path takes no serial, so the box is disabled for index 1.
        If radioGroupActivationMethod.SelectedIndex = 1 Then
            txtSerial.Enabled = False
        Else
            txtSerial.Enabled = True
        End If

    End Sub


    Private Sub txtSerial_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial.EditValueChanged
        ' Strips single quotes, double quotes and slashes from the serial, so "AB'C/D" becomes
        ' "ABCD". If the assignment raises this event again, the second pass finds nothing to
        ' strip.
        txtSerial.Text = txtSerial.Text.Replace("'", "").Replace("""", "").Replace("/", "")
    End Sub
End Class
