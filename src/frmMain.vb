Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports System.Web
Imports System.Xml.Serialization
Imports DevExpress.XtraEditors


Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs one contact search and saves its setup to a profile file. StartJob checks the inputs
    ''' for the selected tab, resets the counters and flags, and then starts either a
    ''' BackgroundWorker that calls operation or a background thread that runs WebCrawler from a
    ''' start page. The profile is saved in steps: NewProfile asks whether to keep unsaved changes,
    ''' SaveFile picks the path and updates the recent-files list, and SaveFilePart2 copies the
    ''' controls and grid rows into a ClassFile and writes it as XML. The savingIsInProgress flag
    ''' and the auto-save timer keep two saves from overlapping. GenerateSearchQuery builds the
    ''' query string.
    ''' </summary>
    Dim crawlerThread As Thread
    ''' <summary>
    ''' idcount, linkcount and procount are set to zero at the start of each job in StartJob.
    ''' </summary>
    Dim idcount As Integer
    Dim linkcount As Integer
    Dim procount As Integer

    Dim jobInProgress As Boolean
    ''' <summary>
    ''' Set to False in StartJob before any worker starts, so a cancel left over from an earlier job
    ''' does not stop the new one.
    ''' </summary>
    Dim CancelJob As Boolean
    Dim mySetting As AppSettings
    Dim JobIsPaused As Boolean
    Dim APP_CURRENT_EDITION As Integer
    ''' <summary>
    ''' Set while a profile is being written. SaveFile returns at once while it is set, and
    ''' SaveFilePart2 clears it in its Finally block, so it never stays set after a failed write.
    ''' </summary>
    Dim savingIsInProgress As Boolean


    ''' <summary>
    ''' Both lists are created fresh for each start-page crawl in StartJob, so the crawler's record
    ''' of added and followed URLs starts empty every run.
    ''' </summary>
    Public m_strListUrlsAdded As List(Of String)
    Public m_strListUrlsFollowed As List(Of String)
    ''' <summary>
    ''' the current URL which is followed
    ''' </summary>
    Public strUrl As String
    ''' <summary>
    ''' how many levels of pages will be followed (x levels = starting page + x - 1 links followed 
    ''' </summary>
    Public iMaxDepth As Integer

    Friend SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private pbar As DevExpress.XtraBars.BarEditItem
    Private iSaveProfile As DevExpress.XtraBars.BarLargeButtonItem
    Private btnstart As DevExpress.XtraBars.BarLargeButtonItem
    Private btnPause As DevExpress.XtraBars.BarLargeButtonItem
    Private btnstop As DevExpress.XtraBars.BarLargeButtonItem
    Private xtraTabControlSearchOption As DevExpress.XtraTab.XtraTabControl
    Private iStatusTotalURL As DevExpress.XtraBars.BarStaticItem
    Private iStatusTotalURLDone As DevExpress.XtraBars.BarStaticItem
    Private iStatusTotalExtractedEmail As DevExpress.XtraBars.BarStaticItem
    Private splitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Private gridControlEmailList As DevExpress.XtraGrid.GridControl
    Private SearchEngineList As DevExpress.XtraEditors.ImageComboBoxEdit
    Private txtkeyword As DevExpress.XtraEditors.TextEdit
    Private dataSetEmailList As System.Data.DataSet
    Private cbStartURLSpecificPage As DevExpress.XtraEditors.ComboBoxEdit
    Private lblScanning As System.Windows.Forms.Label
    Private pictureBox1 As System.Windows.Forms.PictureBox
    Private radioGroupSearchOptions As DevExpress.XtraEditors.RadioGroup
    Private memoEditURLList As DevExpress.XtraEditors.MemoEdit
    Private memoKeywordList As DevExpress.XtraEditors.MemoEdit
    Private checkEditSearchUsingKeywordList As DevExpress.XtraEditors.CheckEdit
    Private liMostRecentFiles As DevExpress.XtraBars.BarListItem
    Private comboBoxEditLanguageList As DevExpress.XtraEditors.ComboBoxEdit
    Private checkEditSearchEngineFollowFoundURLs As DevExpress.XtraEditors.CheckEdit
    Private checkEditFollowFoundURLsSpecificPage As DevExpress.XtraEditors.CheckEdit
    Private checkEditPhone2 As DevExpress.XtraEditors.CheckEdit
    Private radioGroupUrlType As DevExpress.XtraEditors.RadioGroup
    Private txtFirstNumber As DevExpress.XtraEditors.TextEdit
    Private txtTotalPages As DevExpress.XtraEditors.TextEdit
    Private txtStepSize As DevExpress.XtraEditors.TextEdit
    Private cbLeadingZeros As DevExpress.XtraEditors.ImageComboBoxEdit
    Private txtKeywordWithAtLeast As DevExpress.XtraEditors.TextEdit
    Private txtKeywordExactPhrase As DevExpress.XtraEditors.TextEdit
    Private txtKeywordWithoutWords As DevExpress.XtraEditors.TextEdit
    Private timerAutoSave As System.Windows.Forms.Timer
    Private cmbmaxnooflinks As DevExpress.XtraEditors.SpinEdit
    Private comboBoxEditMaxURLStart As DevExpress.XtraEditors.SpinEdit
    Private panelControl1 As DevExpress.XtraEditors.PanelControl

    Private fileTitle As String
    ''' <summary>
    ''' Used as a format string by StartJob with the extracted-contact count as argument {0}.
    ''' </summary>
    Private ContactFound1 As String
    ''' <summary>
    ''' File name of the recent-files list, which sits in the parent folder of
    ''' Application.UserAppDataPath.
    ''' </summary>
    Private mrfFileName As String


    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    'this function remove the previous language list and put a new one based on user selected language (English, french or italian...)
    Private Sub changeLeadingZerosListLang()
        ' The list is cleared first, so calling this again does not add a second set of items.
        cbLeadingZeros.Properties.Items.Clear()
        ' Each item's value (0 to 9) matches its position, so cbLeadingZeros.SelectedIndex, which
        ' is saved as NumberedURLLeadingZeros, also equals the item value. The -1 means the items
        ' have no image.
        cbLeadingZeros.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.NoZeros, 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits02, 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits03, 2, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits04, 3, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits05, 4, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits06, 5, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits07, 6, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits08, 7, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits09, 8, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(Properties.Resources.Digits10, 9, -1)})

    End Sub


    ''' <summary>
    ''' Turns the stored auto-save setting into a timer interval. For example, setting 2 gives 15 ×
    ''' 60000 = 900000 ms. Setting 4 gives 25 minutes and setting 5 gives 30 minutes. Any value with
    ''' no case leaves the result at Integer's default of 0.
    ''' </summary>
    Private Function AutoSaveMilliSeconds() As Integer
        Select Case mySetting.AutoSaveFreqency
            Case 0
                AutoSaveMilliSeconds = 5 * 60000
            Case 1
                AutoSaveMilliSeconds = 10 * 60000
            Case 2
                AutoSaveMilliSeconds = 15 * 60000
            Case 3
                AutoSaveMilliSeconds = 20 * 60000
            Case 4
                AutoSaveMilliSeconds = 25 * 60000
            Case 5
                AutoSaveMilliSeconds = 30 * 60000

        End Select
    End Function


    ''' <summary>
    ''' Returns True when the caller may go on and replace the current profile. It returns False
    ''' when the user cancels or when a requested save returns False.
    ''' </summary>
    Private Function NewProfile() As Boolean

        Dim msg As DialogResult

        If IfDirty Then
            ' save changes to email list
            msg = MessageBox.Show(Properties.Resources.SaveChangeToProfile, Properties.Resources.SaveChanges, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            Select Case msg
                Case DialogResult.Cancel
                    Return False
                Case DialogResult.No
                    'does nothing
                Case DialogResult.Yes

                    ' A profile that was never saved has no fileTitle, so SaveFile(True) is called
                    ' to ask for a path.
                    If fileTitle = "" Then
                        If Not SaveFile(True) Then
                            Return False
                        End If
                    Else
                        If Not SaveFile(False) Then
                            Return False
                        End If
                    End If
            End Select
        End If
        ' no changes detected => create new profile
        Return True
    End Function

    ''' <summary>
    ''' Returns True if a save already in progress is skipped, and False if the dialog is cancelled,
    ''' the write fails or an exception is caught. A new path is stored in fileTitle and put at the
    ''' top of the recent-files list before anything is written.
    ''' </summary>
    Private Function SaveFile(ByVal saveAS As Boolean) As Boolean

        If savingIsInProgress Then Return True

        Try
            Cursor.Current = Cursors.WaitCursor
            ' The dialog opens when there is no path yet or when Save As is asked for. Otherwise
            ' the existing fileTitle is reused.
            If fileTitle = "" OrElse saveAS Then
                SaveFileDialog1.FileName = ""
                SaveFileDialog1.Filter = Properties.Resources.SaveAndOpenFileFilter
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    'Update the windows form title to have the opened title
                    fileTitle = SaveFileDialog1.FileName
                    AddToMostRecentFiles(SaveFileDialog1.FileName, liMostRecentFiles)

                Else
                    Return False
                End If

            End If

            ' The flag is set here before the write, and SaveFilePart2 clears it again in its
            ' Finally block.
            savingIsInProgress = True
            If Not SaveFilePart2(fileTitle) Then Return False

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Properties.Resources.SavingMailingListErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' CInt takes a boxed Integer or Decimal, such as a spin edit's value, or a numeric string.
    ''' Anything else throws and gives False, so such an edit value leaves the matching profile
    ''' field unset.
    ''' </summary>
    Private Function IsInteger(ByVal value As Object) As Boolean
        Try
            Dim number As Integer = CInt(value)

            Return True
        Catch
            Return False
        End Try
    End Function


    'Save regular (or backup file)
    Private Function SaveFilePart2(ByVal fileName As String) As Boolean

        savingIsInProgress = True
        Dim writer As TextWriter = Nothing

        Try
            ' The auto-save timer is stopped during the write so a tick cannot start a second save
            ' of the same profile.
            If mySetting.AutoSave Then
                timerAutoSave.Enabled = False
                timerAutoSave.Stop()
            End If

            Dim cF As ClassFile = New ClassFile()
            cF.KeuwordList = memoKeywordList.Text

            If IsInteger(cmbmaxnooflinks.EditValue) Then _
                cF.maxLinks = CInt(cmbmaxnooflinks.EditValue)

            cF.SearchWithKeyWordList = checkEditSearchUsingKeywordList.Checked

            cF.SelectedSearchEngine = SearchEngineList.SelectedIndex

            cF.StartURL = cbStartURLSpecificPage.Text
            If IsInteger(comboBoxEditMaxURLStart.EditValue) Then _
                cF.StartURLMaxLinkToGet = CInt(comboBoxEditMaxURLStart.EditValue)

            cF.StartURLOption = radioGroupSearchOptions.SelectedIndex

            cF.URLListFilter = memoEditURLList.Text

            cF.FollowFoundURLsSearchEngine = checkEditSearchEngineFollowFoundURLs.Checked

            cF.FollowFoundURLsStartURL = checkEditFollowFoundURLsSpecificPage.Checked
            cF.NumberedURLFirstPage = txtFirstNumber.Text

            cF.NumberedURLLeadingZeros = cbLeadingZeros.SelectedIndex

            cF.NumberedURLStepPages = txtStepSize.Text

            cF.NumberedURLTotalPages = txtTotalPages.Text

            cF.URLType = radioGroupUrlType.SelectedIndex

            cF.WithExactPhrase = txtKeywordExactPhrase.Text

            cF.WithoutKeyword = txtKeywordWithoutWords.Text

            cF.ContainOneOfKeyword = txtKeywordWithAtLeast.Text
            cF.SearchEngineKeyword = txtkeyword.Text
            ' GetPhoneNumber is read from the same check box as FollowFoundURLsSearchEngine above.
            cF.GetPhoneNumber = checkEditSearchEngineFollowFoundURLs.Checked
            cF.GetPhoneNumberSpecificWebPage = checkEditPhone2.Checked

            Dim contact As Address
            Dim emailAddress As String = ""
            Dim url As String = ""
            Dim dateAdded As String = ""
            Dim source As String = ""
            Dim group As String = ""

            'Export the dataset
            dataSetEmailList.AcceptChanges()
            Dim i As Integer
            'Saving the dataset
            For i = 0 To dataSetEmailList.Tables(0).Rows.Count - 1
                ' Columns are read by position: 0 e-mail address, 1 URL, 3 date added, 4 source, 5
                ' group and 7 phone. Columns 2 and 6 are not read. Changing the grid's column order
                ' changes what is saved.
                emailAddress = dataSetEmailList.Tables(0).Rows(i).Item(0).ToString
                url = dataSetEmailList.Tables(0).Rows(i).Item(1).ToString
                dateAdded = dataSetEmailList.Tables(0).Rows(i).Item(3).ToString
                source = dataSetEmailList.Tables(0).Rows(i).Item(4).ToString
                group = dataSetEmailList.Tables(0).Rows(i).Item(5).ToString
                Dim phone As String = dataSetEmailList.Tables(0).Rows(i).Item(7).ToString

                ' The Address constructor takes its arguments in this order: e-mail address,
                ' source, page title (here the URL), group, date added, phone.
                contact = New Address(emailAddress, source, url, group, dateAdded, phone)
                cF.AddAddress(contact)
            Next

            Dim ser As New XmlSerializer(GetType(ClassFile))
            ' The stream is opened on fileTitle. writer is closed after Serialize and again in
            ' Finally, so a failed Serialize still releases the file.
            writer = New StreamWriter(fileTitle)
            ser.Serialize(writer, cF)
            writer.Close()
            ' The dirty flag is cleared only after serialization has fully succeeded.
            IfDirty = False
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        Finally
            If writer IsNot Nothing Then writer.Close()

            savingIsInProgress = False
            'turn back on autosave if enabled
            If mySetting.AutoSave AndAlso APP_CURRENT_EDITION <> 0 Then
                timerAutoSave.Interval = AutoSaveMilliSeconds()
                timerAutoSave.Enabled = True
                timerAutoSave.Start()
            End If
            Cursor.Current = Cursors.Default
        End Try

    End Function

    ' Adds a string to the most recently used list to the string, as well as updating
    '  the bound menu items.
    Private Sub AddToMostRecentFiles(ByVal name As String, ByVal list As DevExpress.XtraBars.BarListItem)

        For Each item As String In list.Strings
            If item = name Then
                ' The loop is left right after the removal, because the collection being looped
                ' over has just changed.
                list.Strings.Remove(name)
                Exit For
            End If

        Next

        If (list.Strings.Count >= 10) Then
            list.Strings.RemoveAt(list.Strings.Count - 1)
        End If

        list.Strings.Insert(0, name)

    End Sub

    ' Initialize the MRF list from the isolate storage file.  The first line contains
    '  the most recently used file.  The file is a simple text list of file names.
    Private Sub InitMostRecentFiles(ByVal list As DevExpress.XtraBars.BarListItem)
        Try

            Dim mrfFullFileName As String = Application.UserAppDataPath & "\..\" & Me.mrfFileName
            If Not File.Exists(mrfFullFileName) Then
                Return
            End If
            Dim fromFile As StreamReader = File.OpenText(mrfFullFileName)
            Dim currentLine As String = fromFile.ReadLine()

            While Not (currentLine Is Nothing)

                Me.AddToMostRecentFiles(currentLine, list)
                currentLine = fromFile.ReadLine()
            End While

            fromFile.Close()
        Catch
        End Try
    End Sub

    ' Save the list of most recently used files to the user application data
    '  directory.
    Private Sub SaveMostRecentFiles(ByVal list As DevExpress.XtraBars.BarListItem)
        Try

            Dim toFile As StreamWriter = File.CreateText(Application.UserAppDataPath & "\..\" & Me.mrfFileName)
            ' The list is written from last to first, so the newest entry is the last line. When
            ' InitMostRecentFiles reads the file back, it restores the same order.
            For i As Integer = list.Strings.Count - 1 To 0 Step -1
                toFile.WriteLine(list.Strings(i))
            Next

            toFile.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The status text is updated through Invoke with the UpdateControlText delegate. Each failed
    ''' check shows a message, moves focus to the missing field, calls StopJobs(False, True, False)
    ''' and returns before any counters or workers are touched.
    ''' </summary>
    Public Sub StartJob()

        Dim countExtractEmail As Integer = 0
        Dim d As New UpdateUIDelegate(AddressOf UpdateControlText)
        Dim values(1) As Object

        values(0) = iStatusTotalExtractedEmail
        values(1) = String.Format(Me.ContactFound1, countExtractEmail)
        Me.Invoke(d, values)

        ' On the search-engine tab (index 0), a keyword is needed unless the keyword list option
        ' is checked.
        If txtkeyword.Text = "" AndAlso Not checkEditSearchUsingKeywordList.Checked AndAlso xtraTabControlSearchOption.SelectedTabPageIndex = 0 Then

            Me.ShowMessageOnly(Properties.Resources.EnterAKeyword, Properties.Resources.Validation, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Me.xtraTabControlSearchOption.SelectedTabPageIndex = 0
            Me.txtkeyword.Focus()
            Me.StopJobs(False, True, False)

            Return
        End If

        ' On the start-URL tab (index 1), option 0 needs a start page and option 1 needs a URL
        ' list.
        If Me.cbStartURLSpecificPage.Text.Trim = "" AndAlso Me.xtraTabControlSearchOption.SelectedTabPageIndex = 1 AndAlso Me.radioGroupSearchOptions.SelectedIndex = 0 Then

            Me.ShowMessageOnly(Properties.Resources.EnterAStartURL, Properties.Resources.Validation, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Me.xtraTabControlSearchOption.SelectedTabPageIndex = 1
            Me.cbStartURLSpecificPage.Focus()
            Me.StopJobs(False, True, False)

            Return
        End If

        If Me.memoEditURLList.Text.Trim = "" AndAlso Me.xtraTabControlSearchOption.SelectedTabPageIndex = 1 AndAlso Me.radioGroupSearchOptions.SelectedIndex = 1 Then

            Me.ShowMessageOnly(Properties.Resources.EnterAStartURL, Properties.Resources.Validation, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Me.xtraTabControlSearchOption.SelectedTabPageIndex = 1
            Me.memoEditURLList.Focus()
            Me.StopJobs(False, True, False)

            Return
        End If

        ' From here on the job is committed: the counters, the cancel and pause flags, and the
        ' toolbar buttons are set for a running job.
        UnEnableAllMenuItemsBridge()

        Me.lblScanning.Text = Properties.Resources.JobIsRunningMSG
        splitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        Me.idcount = 0
        Me.linkcount = 0
        Me.procount = 0
        lblScanning.Visible = True
        pictureBox1.Visible = True
        Me.jobInProgress = True
        JobIsPaused = False
        Me.panelControl1.Visible = True

        ' Adding and removing grid rows is turned off while the job runs.
        gridControlEmailList.EmbeddedNavigator.Buttons.Append.Enabled = False
        gridControlEmailList.EmbeddedNavigator.Buttons.Remove.Enabled = False

        Me.iStatusTotalExtractedEmail.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Me.iStatusTotalURL.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Me.iStatusTotalURLDone.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        Me.CancelJob = False

        iStatusTotalURL.Caption = Properties.Resources.Processing
        btnstart.Enabled = False
        btnstop.Enabled = True
        btnPause.Enabled = True
        Me.pbar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Me.iStatusTotalURLDone.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        Me.iSaveProfile.Enabled = True

        Me.Cursor = Cursors.WaitCursor

        'Search for links based on search engine (ie google)
        If xtraTabControlSearchOption.SelectedTabPageIndex = 0 Then
            ' DoWork calls operation on a thread-pool thread. The RunWorkerCompleted handler has
            ' no body, so nothing is run when the search finishes.
            Dim bgSearchFromSearchEngine As BackgroundWorker = New BackgroundWorker()
            bgSearchFromSearchEngine.WorkerSupportsCancellation = True
            AddHandler bgSearchFromSearchEngine.DoWork, AddressOf Me.bgSearchFromSearchEngine_DoWork
            AddHandler bgSearchFromSearchEngine.RunWorkerCompleted, AddressOf Me.bgSearchFromSearchEngine_RunWorkerCompleted
            bgSearchFromSearchEngine.RunWorkerAsync()

            'Find url based on a specific URL (single page or follow found links)
        ElseIf xtraTabControlSearchOption.SelectedTabPageIndex = 1 Then
            m_strListUrlsAdded = New List(Of String)()
            m_strListUrlsFollowed = New List(Of String)()

            ' The crawler reads strUrl and iMaxDepth. The field comment gives depth 2 as the start
            ' page plus one level of followed links.
            strUrl = cbStartURLSpecificPage.Text
            iMaxDepth = 2
            ' The regular expressions are set up before the thread starts, so WebCrawler has them
            ' ready from its first page.
            Me.InititializeHtmlSourceRegex()
            crawlerThread = New Thread(New ThreadStart(AddressOf Me.WebCrawler))
            crawlerThread.Name = "single"
            ' A background thread does not keep the process alive after the form closes.
            crawlerThread.IsBackground = True
            crawlerThread.Start()

        End If
    End Sub


    Private Sub bgSearchFromSearchEngine_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)

    End Sub

    Private Sub bgSearchFromSearchEngine_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            operation()
        Finally
            ' A window closed while the search was paused was closed inside PauseJob's message
            ' loop, which took the quit message that ends the program, so it is ended here.
            If IsDisposed Then Application.Exit()
        End Try
    End Sub
    Private Function GetSelectedLanguage() As String

        Dim language As String = String.Empty

        ' Indexes 0 to 4 map to fixed two-letter codes. Any other index, including -1 when nothing
        ' is selected, uses the combo's typed text as it is.
        Select Case Me.comboBoxEditLanguageList.SelectedIndex
            Case 0
                language = "en"
            Case 1
                language = "fr"
            Case 2
                language = "de"
            Case 3
                language = "it"
            Case 4
                language = "es"
            Case Else
                language = Me.comboBoxEditLanguageList.Text

        End Select

        Return language
    End Function

    'This method will compute and return the total search to perform based on the maximum number of links entered in cmbmaxnooflinks
    Private Function TotalSearchToDO() As Integer

        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 100 Then
            Return 1
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 200 Then
            Return 2
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 300 Then
            Return 3
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 400 Then
            Return 4
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 500 Then
            Return 5
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 600 Then
            Return 6
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 700 Then
            Return 7
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 800 Then
            Return 8
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 900 Then
            Return 9
        End If
        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) <= 1000 Then
            Return 10
        End If

        If Integer.Parse(cmbmaxnooflinks.Text.Replace(",", "")) > 1000 Then
            Return 10
        End If

        Return 1

    End Function

    ''' <summary>
    ''' Engines 5 and 6 get only the URL-encoded main keyword, and the three extra keyword boxes are
    ''' ignored. For the other engines the main keyword is not encoded, commas are dropped, and
    ''' spaces become + joins. Example: main "plumber", at-least "london paris", exact "contact us"
    ''' and without "jobs ads" give "plumber+london+OR+paris+%22contact+us%22+-jobs+-ads". %22 is
    ''' the encoded double quote.
    ''' </summary>
    Private Function GenerateSearchQuery(ByVal mainKeyword As String) As String

        Dim finalSearchQuery As String = mainKeyword
        If SearchEngineList.SelectedIndex = EnumSearchEngine.Baidu OrElse SearchEngineList.SelectedIndex = EnumSearchEngine.Dmoz Then
            Return HttpUtility.UrlEncode(finalSearchQuery)
        End If
        Dim keywordExactPhrase As String = ""

        If txtKeywordExactPhrase.Text.Trim() <> String.Empty Then
            keywordExactPhrase = String.Concat("%22", txtKeywordExactPhrase.Text.Trim().Replace(",", "").Replace(" ", "+"), "%22")
        End If

        Dim keywordWithAtLeast As String = ""
        If txtKeywordWithAtLeast.Text.Trim() <> String.Empty Then
            ' The words are joined by "+OR+" among themselves only, so the phrase and the words
            ' that follow stay required.
            keywordWithAtLeast = txtKeywordWithAtLeast.Text.Trim().Replace(",", "").Replace(" ", "+OR+")
        End If

        Dim keywordwithoutword As String = ""
        If txtKeywordWithoutWords.Text.Trim() <> String.Empty Then
            keywordwithoutword = "-" & txtKeywordWithoutWords.Text.Trim().Replace(",", "").Replace(" ", "+-")
        End If


        If keywordWithAtLeast <> String.Empty Then
            finalSearchQuery = finalSearchQuery & "+" & keywordWithAtLeast
        End If

        If keywordExactPhrase <> String.Empty Then
            finalSearchQuery = finalSearchQuery & "+" & keywordExactPhrase
        End If

        If keywordwithoutword <> String.Empty Then
            finalSearchQuery = finalSearchQuery & "+" & keywordwithoutword
        End If

        ' A query whose last word is OR loses it. Example: "plumber+london+OR+paris+OR" becomes
        ' "plumber+london+OR+paris".
        If finalSearchQuery.EndsWith("+OR") Then
            finalSearchQuery = finalSearchQuery.Substring(0, finalSearchQuery.Length - 3)

        End If
        Return finalSearchQuery

    End Function

End Class
