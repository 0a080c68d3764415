Partial Public Class frmMain

    ''' <summary>
    ''' Fills the computer ID, the product name and version code and the licence paths that
    ''' RegisterNow and the transfer hand to their dialogs. dlgRegistration writes the licence to
    ''' MyEncryptedFileName (in CommonApplicationData) and a back-up copy to FullFilePathBackUpLicense
    ''' (in ApplicationDataFolder &amp; OurProductName, so ApplicationDataFolder ends with a separator).
    ''' </summary>
    Private Sub SetLicenseInfo()
        If ComputerID <> "" Then Exit Sub
        OurProductName = Application.ProductName
        ProductVersionCode = Application.ProductVersion
        CommonApplicationData = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), OurProductName)
        ApplicationDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & IO.Path.DirectorySeparatorChar
        FullFilePathBackUpLicense = IO.Path.Combine(ApplicationDataFolder & OurProductName, "License.bak")
        MyEncryptedFileName = IO.Path.Combine(CommonApplicationData, "License.lic")
        ComputerID = GetComputerID()
    End Sub

    ''' <summary>
    ''' The identity of this computer, sent to the activation service and named in the licence.
    ''' System.Management (WMI) is not implemented under Mono, so it is a hash of the machine name
    ''' and the processor count, e.g. "3F-A2-...-9C" (ten bytes).
    ''' </summary>
    Private Shared Function GetComputerID() As String
        Using sha As New System.Security.Cryptography.SHA1Managed
            Return BitConverter.ToString(sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Environment.MachineName.ToUpperInvariant & "|" & Environment.ProcessorCount)), 0, 10)
        End Using
    End Function

    ''' <summary>
    ''' Returns the licence text that dlgRegistration wrote (the back-up copy when the main file is
    ''' gone), or "" unless it holds a valid licence for this computer: decrypted with the private
    ''' key of the settings, it is &lt;License&gt; XML whose ComputerID is this computer's, whose
    ''' ProductCode is one of AppEditions and whose ExpirationDate (yyyy-MM-dd) has not passed.
    ''' With showError an existing but unusable licence is reported.
    ''' </summary>
    Private Function ReadLicenseFile(ByVal showError As Boolean) As String
        SetLicenseInfo()
        Dim licenseFile As String = If(IO.File.Exists(MyEncryptedFileName), MyEncryptedFileName, FullFilePathBackUpLicense)
        If Not IO.File.Exists(licenseFile) Then Return ""
        Try
            Dim licenseString As String = IO.File.ReadAllText(licenseFile).Trim()
            Dim licenseXml As Xml.XmlDocument = DecryptLicense(licenseString)
            Dim expires As Date
            If licenseXml.SelectSingleNode("/License/ComputerID").InnerText = ComputerID _
                AndAlso Array.IndexOf(Properties.Settings.Default.AppEditions.Split(","c), licenseXml.SelectSingleNode("/License/ProductCode").InnerText) >= 0 _
                AndAlso Date.TryParseExact(licenseXml.SelectSingleNode("/License/ExpirationDate").InnerText, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, expires) _
                AndAlso expires >= Date.Today Then
                Return licenseString
            End If
        Catch
        End Try
        If showError Then MessageBox.Show(Me, My.Resources.InvalidLicense, My.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return ""
    End Function

    ''' <summary>
    ''' The edition of a licence that ReadLicenseFile returned, from its ProductCode as
    ''' dlgRegistration.SetProductInfo reads it: 1 standard, 2 professional, else 0 (trial).
    ''' </summary>
    Private Function LicensedEdition(ByVal licenseString As String) As Integer
        Try
            Select Case DecryptLicense(licenseString).SelectSingleNode("/License/ProductCode").InnerText
                Case "MWSEAF-Stand1000" : Return 1
                Case "MWSEAF-Prof1000" : Return 2
            End Select
        Catch
        End Try
        Return 0
    End Function

    Private Shared Function DecryptLicense(ByVal licenseString As String) As Xml.XmlDocument
        Dim licenseXml As New Xml.XmlDocument
        licenseXml.XmlResolver = Nothing
        licenseXml.InnerXml = QUARITIX.Crypto.QUARITIXStringAndFileCrypto.Decrypt(licenseString, Properties.Settings.Default.SecretPrivateDescryptionKey)
        Return licenseXml
    End Function

End Class
