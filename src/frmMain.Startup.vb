Partial Public Class frmMain

    ''' <summary>
    ''' Set while the window starts and while LoadProfile fills the controls; ShowDemoMessage stays
    ''' silent then.
    ''' </summary>
    Private appIsOpening As Boolean
    ''' <summary>
    ''' The unsaved-changes flag behind IfDirty.
    ''' </summary>
    Private _ifModified As Boolean

    ''' <summary>
    ''' Texts of the prompts and the status bar, read by SetMessage in the interface language.
    ''' </summary>
    Private Untitled1 As String
    Private UnsaveDataWillBeLost As String
    Private FeatureNotAvailalbeTitle As String
    Private SaveBeforeExit As String
    Private SaveBeforeExitTitle As String
    Private TotalURLsDone As String

    ''' <summary>
    ''' Start-up (New has read the settings and the interface language): the language item and the
    ''' texts, download helpers, recent profiles, licence and edition, the starting state of the
    ''' boxes and the auto-save timer. The window opens as an untitled profile with no unsaved
    ''' changes.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs)
        appIsOpening = True
        Select Case mySetting.ProgramUILanguage
            Case "fr" : iToolLanguageFrench.Checked = True
            Case "es" : iToolLanguageSpanish.Checked = True
            Case "zh-CN" : iToolLanguageChinese.Checked = True
            Case Else : iToolLanguageEnglish.Checked = True
        End Select
        SetMessage()

        rand = New Random()
        useragents = New List(Of String)

        mrfFileName = Properties.Settings.Default.RecetFileName
        InitMostRecentFiles(liMostRecentFiles)

        ' Without a valid licence the program is the trial edition (0).
        Dim licenseString As String = ReadLicenseFile(True)
        APP_CURRENT_EDITION = If(licenseString = "", EnumAppEdition.DEMO_EDITION, LicensedEdition(licenseString))
        Select Case APP_CURRENT_EDITION
            Case EnumAppEdition.STANDARD_EDITION
                mOldFormTitle = Properties.Resources.ProductEditionStandard
            Case EnumAppEdition.PROFESSIONAL_EDITION
                mOldFormTitle = Properties.Resources.ProductEditionProfesional
            Case Else
                mOldFormTitle = Properties.Resources.ProductEditionTrial
        End Select
        If APP_CURRENT_EDITION = EnumAppEdition.DEMO_EDITION Then
            iHelpBuyNow.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            iHelpRegister.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            iHelpTransferLicense.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            iHelpBuyNow.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            iHelpTransferLicense.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            If APP_CURRENT_EDITION = EnumAppEdition.STANDARD_EDITION Then
                iHelpRegister.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                iHelpRegister.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
        End If

        ' The lists start on their first item, and the boxes take the enabled states that their
        ' change handlers keep.
        SearchEngineList.SelectedIndex = 0
        comboBoxEditLanguageList.SelectedIndex = 0
        comboBoxEditCountryListForGoogle.SelectedIndex = 0
        radioGroupSearchOptions.SelectedIndex = 0
        radioGroupUrlType.SelectedIndex = 0
        EnableNumberedURLFields(radioGroupUrlType.SelectedIndex <> 0)
        cbStartURLSpecificPage.Enabled = (radioGroupSearchOptions.SelectedIndex = 0)
        memoEditURLList.Enabled = Not cbStartURLSpecificPage.Enabled
        memoKeywordList.Enabled = checkEditSearchUsingKeywordList.Checked
        txtkeyword.Enabled = Not checkEditSearchUsingKeywordList.Checked
        Me.textEdit1.Text = GenerateTheLinkForNumberedURl(Me.txtFirstNumber.Text, 0)

        ' Auto-save runs only in a licensed edition with auto-save on.
        If mySetting.AutoSave AndAlso APP_CURRENT_EDITION <> 0 AndAlso AutoSaveMilliSeconds() > 0 Then
            timerAutoSave.Interval = AutoSaveMilliSeconds()
            timerAutoSave.Enabled = True
            timerAutoSave.Start()
        End If

        iStatusTotalURL.Caption = Properties.Resources.Ready
        fileTitle = ""
        IfDirty = False
        appIsOpening = False
    End Sub

    ''' <summary>
    ''' Runs before the window's controls are made, so that they take the texts of the saved
    ''' interface language. It is applied without the save and the message of
    ''' ApplyUISelectedLanguage; Deutsch, Magyar and Polski are saved as "en".
    ''' </summary>
    Private Sub LoadSettingsAndUILanguage()
        LoadSettings()
        Try
            System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(mySetting.ProgramUILanguage)
        Catch
        End Try
        culture = Globalization.CultureInfo.CurrentUICulture
        Properties.Resources.Culture = culture
    End Sub

    ''' <summary>
    ''' Reads the settings that SaveSettings writes into mySetting. A first start, or a file that
    ''' cannot be read, gives the default settings.
    ''' </summary>
    Private Sub LoadSettings()
        Dim loaded As AppSettings = Nothing
        Dim path As String = Application.UserAppDataPath & Properties.Settings.Default.AppLocalSettingsXMLFileName
        If IO.File.Exists(path) Then
            Try
                Using file As New IO.StreamReader(path)
                    Dim xmlReader As New Xml.XmlTextReader(file)
                    xmlReader.XmlResolver = Nothing
                    loaded = DirectCast(New Xml.Serialization.XmlSerializer(GetType(AppSettings)).Deserialize(xmlReader), AppSettings)
                End Using
            Catch
            End Try
        End If
        mySetting = If(loaded, New AppSettings)
    End Sub

    ''' <summary>
    ''' Reads the texts of the jobs, the prompts and the title from the resources of the current
    ''' interface language, and fills the leading-zeros list again in that language.
    ''' </summary>
    Private Sub SetMessage()
        ContactFound1 = Properties.Resources.ContactFound1
        TotalNumberOfFoundLink = Properties.Resources.TotalNumberOfFoundLink
        TotalURLsDone = Properties.Resources.TotalURLsDone
        Start1 = Properties.Resources.Start
        JobCompletedMSG = Properties.Resources.JobCompletedMSG
        JobCompletedMSGMax = Properties.Resources.JobCompletedMSGMax
        Success = Properties.Resources.Success
        Untitled1 = Properties.Resources.Untitled
        UnsaveDataWillBeLost = Properties.Resources.UnsaveDataWillBeLost
        FeatureNotAvailalbeTitle = Properties.Resources.FeatureNotAvailalbeTitle
        SaveBeforeExit = Properties.Resources.SaveBeforeExit
        SaveBeforeExitTitle = Properties.Resources.SaveBeforeExitTitle

        Dim leadingZeros As Integer = Math.Max(cbLeadingZeros.SelectedIndex, 0)
        changeLeadingZerosListLang()
        cbLeadingZeros.SelectedIndex = leadingZeros
    End Sub

End Class
