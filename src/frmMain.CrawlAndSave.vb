Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Stream
Imports System.Text
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.String
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports System.Threading
Imports System.Threading.Thread
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraGrid.Layout
Imports DevExpress.XtraBars
Imports System.ComponentModel.ByteConverter
Partial Public Class frmMain
    Inherits XtraForm

#Region "Searching for Email"

    ' START SEARCHING FOR USING THE REGEX MODE
    Protected Sub ReadUrls(ByVal iMaximumDepth As Integer, _
        ByVal iCurrentDepth As Integer, _
        ByVal maxLevelToScan As Integer, _
        ByVal currenURLLevel As Integer)

        ' Clears the cap flag from any earlier run. Every wait loop and exit test below checks it,
        ' so a stale True would end the new run at its first check.
        maximunSetExtractionReached = False

        ' Counts links in crawl mode that were already known or were refused; every tenth one
        ' pauses the reading thread for 2.25 seconds.
        Dim sleepCount As Integer = 0
        lblScanning.Visible = True

        'keep track of runing jobs
        'used to limit the use of thread
        runningJobTotal = 0
        ' runningJobTotal is raised just before each BackgroundWorker starts. The throttle loops
        ' compare it with mySetting.MaxThreads, and the final wait loop ends when it reads zero,
        ' so each run must start it at zero.
        processedURLs = 0
        linkcount = 0
        totalJobToDo = 0

        Dim numOfLink As Integer
        ' Keeps the final wait loop at the end of this method going until the workers are done, a
        ' cancel comes in or the time limit passes.
        jobInProgress = True

        ' USED TO CONTROL THE NUMBER OF PAGES PER WEBSITE
        numOfLink = 0

        ' Starts a fresh list for each run, so addresses from an earlier run are not carried into
        ' this one.
        foundEmail = New List(Of String)

        ' Reads the page cap through the UI thread, bounded by the settings' maximum of URLs to
        ' visit. Integer.Parse throws if the text is not a number. Once linkcount reaches this
        ' value, maximunSetExtractionReached is set and crawling stops.
        Dim linkLimit As Integer = Math.Min(Integer.Parse(Me.Invoke(New GetTextdelegate(AddressOf GetMaxLink)).ToString()), mySetting.MaxinumURLToFound)
        Dim iNumber As Integer = 0
        Dim linkCounter As Integer = 0

        'RESET THE NON RESPONDING SEARCH
        jobTimeOut = False

        ' Keys are positions that the main Do loop visits in order: 0, 1, 2 and so on. A missing
        ' key is skipped there, not treated as the end.
        searchLinks = New Dictionary(Of Integer, String)

        Select Case radioGroupSearchOptions.SelectedIndex

            Case 0 ' DEFAULT SEARCH MODE
                'add the original one
                If radioGroupUrlType.SelectedIndex = 0 Then
                    ' A single start URL is stored under key 0, because iNumber is still 0 here.
                    strStartBase = Me.Invoke(New GetTextdelegate(AddressOf GetStartURL)).ToString
                    searchLinks.Add(iNumber, strStartBase)
                Else
                    Dim startPage As Integer = 1
                    ' If the box text is not a whole number, TryParse sets startPage to 0 and the
                    ' initial value of 1 is lost; the same holds for the total and step boxes
                    ' below.
                    Integer.TryParse(txtFirstNumber.Text, startPage)

                    Dim totalPages As Integer = 1

                    Integer.TryParse(txtTotalPages.Text, totalPages)

                    Dim itep As Integer = 1
                    Integer.TryParse(txtStepSize.Text, itep)

                    Dim NextLink As String

                    ' Builds one link per page under keys 0 to n-1. For example, a first number of
                    ' 10, total pages of 3 and step of 5 pass 10, 15 and 20 to
                    ' GenerateTheLinkForNumberedURl.
                    For i As Integer = 0 To totalPages - 1
                        NextLink = GenerateTheLinkForNumberedURl(startPage.ToString(), 0)

                        searchLinks.Add(i, NextLink)
                        startPage = startPage + itep

                        'wait here if saving
                        While savingIsInProgress = True
                            ' Waits while an auto-save runs, sleeping 250 ms and pumping messages
                            ' on each pass. A cancel breaks out of this wait and then out of the
                            ' For loop.
                            System.Threading.Thread.Sleep(250)
                            Application.DoEvents()
                            If CancelJob = True Then
                                Exit While
                            End If
                        End While

                        If CancelJob = True Then
                            Exit For
                        End If
                    Next

                End If

            Case 1 ' SPECIFIC URL
                ' Splits only on line feeds, so lines typed with CRLF keep a trailing carriage
                ' return; the main loop strips it with Replace(vbCr).
                Dim arReturns As Char() = New Char() {ControlChars.Lf}
                Dim arlist As String() = Me.Invoke(New GetTextdelegate(AddressOf GetStartURL)).ToString.Split(arReturns)

                ' This prefix is joined in front of the page number wherever <N> or <n> appears in
                ' a list line.
                Dim zeroPrefix As String = GetLeadingZeros()

                Dim startPage As Integer = 1
                Integer.TryParse(txtFirstNumber.Text, startPage)

                Dim totalPages As Integer = 1

                Integer.TryParse(txtTotalPages.Text, totalPages)

                Dim itep As Integer = 1
                Integer.TryParse(txtStepSize.Text, itep)

                For Each lstr As String In arlist

                    If radioGroupUrlType.SelectedIndex = 0 Then
                        ' add the base url
                        Try
                            ' A line is kept only if it has a dot, parses as a Uri and has a dot
                            ' in its host. Invalid text makes the Uri constructor throw, and the
                            ' empty Catch drops the line. Kept lines take the next free key, so
                            ' the main loop, which runs up to the count, reaches every one.
                            If lstr.Contains(".") Then

                                Dim u As New Uri(lstr)

                                If u.Host.Contains(".") Then
                                    searchLinks.Add(searchLinks.Count, lstr)
                                End If
                            End If
                        Catch
                        End Try

                    Else

                        Dim url As String = lstr
                        If lstr.Contains("<N>") OrElse lstr.Contains("<n>") Then
                            ' If the prefix were "00" and startPage were 7, "page<N>.html" would
                            ' become "page007.html". The number advances by the step once per list
                            ' line, not once per page.
                            url = url.Replace("<N>", String.Concat(zeroPrefix, startPage)).Replace("<n>", String.Concat(zeroPrefix, startPage))
                        End If
                        searchLinks.Add(iNumber, url)

                        startPage = startPage + itep

                    End If

                    iNumber = iNumber + 1
                    ' Runs the auto-save handler directly after each list line, then waits below
                    ' until any save that is in progress has finished.
                    timerAutoSave_Tick(Nothing, Nothing)

                    While savingIsInProgress = True
                        System.Threading.Thread.Sleep(250)
                        Application.DoEvents()
                        If CancelJob = True Then
                            Exit While
                        End If
                    End While

                    If CancelJob = True Then
                        Exit For
                    End If

                Next

        End Select

        complitingJob = False
        ' The pages given by the user (keys below this one) are read for addresses themselves when
        ' their links are followed; the pages found later get a worker when found.
        Dim startPages As Integer = If(searchLinks.Count = 0, 0, searchLinks.Keys.Max() + 1)
        Dim html As String = ""
        Dim urlToscan As String = ""
        ' All time-limit checks measure from this moment, so list building above does not count
        ' toward the limit.
        Dim startTime As DateTime = DateTime.Now

        iNumber = 0
        ' Count is read again on every pass, and the crawl branch adds newly found pages to
        ' searchLinks during the loop, so this loop keeps walking into pages discovered on earlier
        ' pages.
        Do While iNumber < searchLinks.Values.Count
            If complitingJob OrElse CancelJob OrElse maximunSetExtractionReached Then
                Exit Do
            End If
            ' For a key that is not present, TryGetValue sets urlToscan to Nothing, and the page
            ' is skipped by the empty test below.
            searchLinks.TryGetValue(iNumber, urlToscan)

            If Not String.IsNullOrEmpty(urlToscan) Then
                urlToscan = urlToscan.Replace(vbCr, "")
            End If

            ' Runs PauseJob on the UI thread before each page is handled.
            Me.Invoke(New SingleTaskDelegate(AddressOf PauseJob))

            If urlToscan IsNot Nothing AndAlso urlToscan <> "" Then
                'an easy way to track progress 
                strStartBase = urlToscan.Replace(vbCr, "")
                numOfLink = numOfLink + 1

                'UNLIMITED PAGE SCAN MODE

                If checkEditFollowFoundURLsSpecificPage.Checked = False AndAlso Me.xtraTabControlSearchOption.SelectedTabPageIndex = 1 AndAlso radioGroupSearchOptions.SelectedIndex = 0 Then
                    linkcount = linkcount + 1
                    'trackers 
                    linkCounter = linkCounter + 1
                    processedURLs = processedURLs + 1
                    Dim myFunc As New UpdateUIDelegate(AddressOf UpdateControlText)
                    ' Status text goes through Me.Invoke, and TotalNumberOfFoundLink is a format
                    ' string filled in with the running count of dispatched URLs.
                    Dim pars As Object() = {iStatusTotalURL, String.Format(TotalNumberOfFoundLink, processedURLs)}
                    Me.Invoke(myFunc, pars)

                    Dim bw As New BackgroundWorker()
                    AddHandler bw.DoWork, AddressOf Me.getEmailsFromWebSitesSimpleMode_DoWork
                    bw.WorkerReportsProgress = True
                    bw.WorkerSupportsCancellation = True

                    ' Raised before the worker starts, so the throttle below already counts it.
                    Me.runningJobTotal = runningJobTotal + 1

                    'BACKGROUND WORKER EXTRACTION
                    bw.RunWorkerAsync(urlToscan + ";" + urlToscan)

                    'AVOID RUNNING TOO MANY THREADS
                    While runningJobTotal >= mySetting.MaxThreads
                        System.Threading.Thread.Sleep(250)
                        If CancelJob = True OrElse maximunSetExtractionReached Then
                            Exit While
                        End If

                        Application.DoEvents()
                    End While

                    If CancelJob = True OrElse maximunSetExtractionReached Then
                        Exit Do
                    End If

                    If linkcount >= linkLimit Then
                        maximunSetExtractionReached = True
                        If numOfLink > 0 Then
                            numOfLink = 0
                            Exit Do
                        End If
                    End If
                    ' With a single start URL, this branch dispatches one page and then leaves the
                    ' Do loop; in numbered mode it goes on to the next generated page.
                    If radioGroupUrlType.SelectedIndex = 0 Then
                        numOfLink = 0
                        Exit Do
                    End If

                    numOfLink = 0

                ElseIf checkEditFollowFoundURLsSpecificPage.Checked = False AndAlso Me.xtraTabControlSearchOption.SelectedTabPageIndex = 1 AndAlso radioGroupSearchOptions.SelectedIndex = 1 Then
                    linkcount = linkcount + 1
                    'trackers 
                    linkCounter = linkCounter + 1
                    processedURLs = processedURLs + 1
                    Dim myFunc As New UpdateUIDelegate(AddressOf UpdateControlText)
                    Dim pars As Object() = {iStatusTotalURL, String.Format(TotalNumberOfFoundLink, processedURLs)}
                    Me.Invoke(myFunc, pars)

                    Dim bw As New BackgroundWorker()
                    AddHandler bw.DoWork, AddressOf Me.getEmailsFromWebSitesSimpleMode_DoWork
                    bw.WorkerReportsProgress = True
                    bw.WorkerSupportsCancellation = True

                    Me.runningJobTotal = runningJobTotal + 1

                    'BACKGROUND WORKER EXTRACTION
                    bw.RunWorkerAsync(urlToscan + ";" + urlToscan)

                    'AVOID RUNNING TOO MANY THREADS
                    While runningJobTotal >= mySetting.MaxThreads
                        System.Threading.Thread.Sleep(250)
                        If CancelJob = True OrElse maximunSetExtractionReached Then
                            Exit While
                        End If

                        Application.DoEvents()
                    End While

                    If CancelJob = True OrElse maximunSetExtractionReached Then
                        Exit Do
                    End If

                    numOfLink = 0

                Else
                    ' Crawl branch: fetches the page, gathers its links and dispatches a worker
                    ' for each new link on it.
                    If CancelJob = True OrElse maximunSetExtractionReached Then
                        Exit Do
                    End If
                    Try

                        ' DO A SIMPLE VALIDATION TO SEE IF A VALID URL IS PASSED
                        If Not urlToscan.Contains(".") Then
                            html = ""
                        End If

                        ' Text that Uri cannot parse throws and is caught below, leaving html
                        ' empty so the page is skipped. A host without a dot also gives empty
                        ' html. Only a host with a dot has its source fetched, through getsource
                        ' on the UI thread.
                        Dim u As New Uri(urlToscan)
                        ' A site address without a path ("http://host") gets its "/", so the base and
                        ' host below can be taken from it.
                        urlToscan = u.AbsoluteUri : strStartBase = urlToscan

                        If Not u.Host.Contains(".") Then
                            html = ""
                        Else
                            html = DirectCast(Me.Invoke(New getsourceDelegate(AddressOf getsource), urlToscan), String)
                        End If

                    Catch
                        html = ""
                    End Try

                    If Not String.IsNullOrEmpty(html) Then

                        strBase = strStartBase
                        ' With a proxy set, an empty html/body document is taken as a proxy
                        ' failure: a message is shown and the whole crawl ends.
                        If mySetting.UseProxyServer = True AndAlso html = "<html>" + vbCrLf + "<body>" + vbCrLf + "</body>" + vbCrLf + "</html>" + vbCrLf Then

                            ' SHOW MESSAGE 
                            ShowMessageOnly(Properties.Resources.ProxyServerErrorMSG, Properties.Resources.[Error], MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Do

                        End If

                        If iNumber < startPages Then exractmails(GetTheCleanHtmlSource(html), urlToscan, CurrentSearchType(), urlToscan)

                        'stop here if required
                        While savingIsInProgress = True
                            System.Threading.Thread.Sleep(250)
                            Application.DoEvents()
                            If CancelJob = True OrElse maximunSetExtractionReached Then
                                Exit While
                            End If
                        End While

                        If CancelJob = True OrElse maximunSetExtractionReached Then
                            Exit Do
                        End If

                        Dim iIndex As Integer = urlToscan.IndexOf("?"C)
                        If iIndex > -1 Then
                            strBase = urlToscan.Substring(0, iIndex)
                        End If
                        If strBase(strBase.Length - 1) <> "/"C Then
                            iIndex = strBase.LastIndexOf("/"C)
                            If iIndex < 0 Then
                                ' An address that gives no base or host ends the crawl here, and
                                ' the final wait loop and jobIsDone still run; the same applies to
                                ' the two exits below.
                                Exit Do
                            End If
                            strBase = strBase.Substring(0, iIndex + 1)

                        End If

                        iIndex = urlToscan.IndexOf("://")
                        If iIndex < 0 Then
                            Exit Do
                        End If

                        iIndex = urlToscan.IndexOf("/"C, iIndex + 3)
                        If iIndex < 0 Then
                            Exit Do
                        End If

                        Dim strHostName As String = urlToscan.Substring(0, iIndex + 1)

                        ' Now that regex's have been defined, check for a BASE HREF in the
                        ' returned HTML and reset the base URL accordingly.
                        Dim m As Match = m_rxBaseHref.Match(html)
                        Dim strUrlPart As String

                        If m.Success Then
                            ' Group 2 is the quoted href value. A value starting with "/" is
                            ' joined to the host name; any other value replaces strBase as it
                            ' stands.
                            strUrlPart = m.Groups(2).Value.Trim()

                            If strUrlPart.StartsWith("/") Then
                                strBase = strHostName + strUrlPart.Substring(1)
                            Else
                                strBase = strUrlPart
                            End If
                        End If

                        ' Build a non-repeating collection of all links on the target page.
                        Dim htmlLinks As New Dictionary(Of String, String)
                        ' The keys of htmlLinks are the collected link values, so a link that
                        ' appears several times on a page is handled once.
                        AddHrefMatches(m_rxHref.Matches(html), htmlLinks)
                        AddHrefMatches(m_rxFrame.Matches(html), htmlLinks)
                        AddHrefMatches(m_rxIframe.Matches(html), htmlLinks)
                        AddHrefMatches(m_rxArea.Matches(html), htmlLinks)

                        ' Step through the collection and process those links hosted by the same
                        ' machine as the original URL.

                        Dim iLinks As Integer = htmlLinks.Keys.Count

                        For Each newUrl As String In htmlLinks.Keys
                            'just wait 
                            While savingIsInProgress = True
                                System.Threading.Thread.Sleep(250)
                                Application.DoEvents()
                                If CancelJob = True OrElse maximunSetExtractionReached Then
                                    Exit While
                                End If
                            End While

                            If CancelJob = True OrElse maximunSetExtractionReached Then
                                Exit For
                            End If

                            ' PauseJob runs again before each found link, not only once per page.
                            Me.Invoke(New SingleTaskDelegate(AddressOf PauseJob))

                            If newUrl.Trim() = String.Empty Then
                                Continue For
                            End If
                            ' Unlike the other throttles, this wait has no cancel check, so it
                            ' lasts until a worker slot is free.
                            While runningJobTotal >= mySetting.MaxThreads
                                System.Threading.Thread.Sleep(250)
                                Application.DoEvents()

                            End While

                            Dim absoluteURL As String = ""
                            IfDirty = True

                            ' Is this an absolute link to an external domain

                            If Not IsAbsoluteUrl(newUrl) OrElse IsHttpUrl(newUrl) Then
                                ' Turn root relative links into absolute ones.
                                If Not IsHttpUrl(newUrl) Then
                                    If newUrl.StartsWith("/") Then
                                        absoluteURL = strHostName + newUrl.Substring(1)
                                    Else
                                        absoluteURL = strBase + newUrl
                                    End If
                                Else
                                    absoluteURL = newUrl

                                End If

                                ' Build a full path minus any file name, and sift out redundant
                                ' "../" upward links

                                iIndex = absoluteURL.IndexOf("../")
                                While iIndex > -1

                                    Dim ipos As Integer = absoluteURL.Substring(0, iIndex).LastIndexOf("/"C)

                                    ipos = absoluteURL.Substring(0, ipos).LastIndexOf("/"C)
                                    absoluteURL = absoluteURL.Substring(0, ipos) + "/" + absoluteURL.Substring(iIndex + 3)

                                    If CancelJob Then
                                        Exit While
                                    End If

                                    Application.DoEvents()
                                    iIndex = absoluteURL.IndexOf("../")
                                End While

                                ' A link is taken only if it is not already stored, canAddTheURL
                                ' accepts it and it is not empty. ContainsValue scans every value;
                                ' the list holds no more than the start pages and the linkLimit
                                ' links dispatched.
                                If Not (searchLinks.ContainsValue(absoluteURL)) AndAlso canAddTheURL(absoluteURL) AndAlso absoluteURL <> "" Then
                                    linkcount = linkcount + 1
                                    linkCounter = linkCounter + 1

                                    processedURLs = processedURLs + 1
                                    Dim myFunc As New UpdateUIDelegate(AddressOf UpdateControlText)
                                    Dim pars As Object() = {iStatusTotalURL, String.Format(TotalNumberOfFoundLink, processedURLs)}
                                    Me.Invoke(myFunc, pars)

                                    If Not (searchLinks.ContainsValue(absoluteURL)) Then

                                        Try

                                            If absoluteURL.Contains(".") Then

                                                Dim u As New Uri(absoluteURL)

                                                If u.Host.Contains(".") Then

                                                    'AVOID DUPLICATE ENTRIES
                                                    searchLinks.Add(searchLinks.Count, absoluteURL)

                                                End If
                                            End If

                                        Catch
                                        End Try
                                    End If

                                    numOfLink = numOfLink + 1

                                    numOfLink = 0

                                    Dim bw As New BackgroundWorker()
                                    AddHandler bw.DoWork, AddressOf Me.getEmailsFromWebSitesSimpleMode_DoWork
                                    bw.WorkerReportsProgress = True
                                    bw.WorkerSupportsCancellation = True

                                    Me.runningJobTotal = runningJobTotal + 1

                                    ' Pairs the page where the link was found with the link
                                    ' itself. The worker is started even when the Uri check above
                                    ' kept the link out of searchLinks.
                                    bw.RunWorkerAsync(urlToscan + ";" + absoluteURL)

                                    While runningJobTotal >= mySetting.MaxThreads
                                        System.Threading.Thread.Sleep(250)

                                        If CancelJob = True OrElse maximunSetExtractionReached Then
                                            Exit While
                                        End If
                                        Application.DoEvents()

                                    End While

                                    If CancelJob = True OrElse maximunSetExtractionReached Then
                                        Exit For
                                    End If

                                    ' linkcount counts every URL dispatched in the run, so with
                                    ' linkLimit at 100 the 100th dispatch leaves this For loop,
                                    ' and the set flag then ends the Do loop.
                                    If linkcount >= linkLimit Then
                                        maximunSetExtractionReached = True
                                        If numOfLink > 0 Then
                                            numOfLink = 0
                                        End If
                                        Exit For
                                    End If

                                    ' Check the time and exit 
                                    Dim elapsed As TimeSpan = DateTime.Now - startTime
                                    ' The whole elapsed time in minutes is compared, so 1 hour 5
                                    ' minutes compares as 65.
                                    If elapsed.TotalMinutes >= mySetting.MaximunMinutes Then ' if enough time
                                        ' markup the app as unresponsive

                                        CancelJob = True
                                        ' CancelJob ends every wait loop, and jobTimeOut records
                                        ' that the stop came from the time limit and not from the
                                        ' user.
                                        jobTimeOut = True

                                        linkCounter = 0
                                        Exit For
                                    End If

                                Else

                                    System.Windows.Forms.Application.DoEvents()
                                    ' This path is for links that were already stored or were
                                    ' refused. After every tenth one, the thread sleeps 2.25
                                    ' seconds and the counter resets.
                                    sleepCount += 1
                                    If sleepCount = 10 Then
                                        System.Threading.Thread.Sleep(2250)
                                        sleepCount = 0
                                    End If

                                    ' Check the time and exit 
                                    Dim elapsed As TimeSpan = DateTime.Now - startTime
                                    If elapsed.TotalMinutes >= mySetting.MaximunMinutes Then ' if enough time
                                        ' markup the app as unresponsive

                                        CancelJob = True
                                        jobTimeOut = True

                                        linkCounter = 0
                                        Exit For
                                    End If

                                    If CancelJob = True Then
                                        Exit For
                                    End If

                                End If ' End If of searchl links

                            End If
                        Next

                        ' We are done with this page
                        htmlLinks = Nothing
                    End If
                End If

            End If

            iNumber = iNumber + 1
        Loop

        'all jobs done or stopped
        ' so do a final check 
        Dim totalElapsed As TimeSpan = DateTime.Now - startTime

        ' Runs the time check once more after the loop, because the loop may have ended for
        ' another reason after the limit had passed.
        If totalElapsed.TotalMinutes >= mySetting.MaximunMinutes Then ' if enough time
            ' markup the app as unresponsive

            CancelJob = True
            jobTimeOut = True

        End If

        ' Polls every 2 seconds until no workers are counted as running. A cancel ends the loop
        ' after a 2 second grace sleep, and reaching the time limit sets CancelJob so the next
        ' pass ends.
        While jobInProgress = True
            Me.Invoke(New SingleTaskDelegate(AddressOf PauseJob))
            If CancelJob = True Then

                jobInProgress = False
                System.Threading.Thread.Sleep(2000)

            End If

            If runningJobTotal = 0 Then
                jobInProgress = False

            End If
            Dim timeDif As TimeSpan = DateTime.Now - startTime

            If timeDif.TotalMinutes >= mySetting.MaximunMinutes Then
                CancelJob = True
                jobTimeOut = True
            Else
                System.Threading.Thread.Sleep(2000)

            End If

            Application.DoEvents()
        End While

        ' Releases the link list, then calls PauseJob and jobIsDone on the UI thread to finish the
        ' run.
        searchLinks = Nothing

        Me.Invoke(New SingleTaskDelegate(AddressOf PauseJob))
        Me.Invoke(New SingleTaskDelegate(AddressOf Me.jobIsDone))

    End Sub

    ''' <summary>
    ''' ReadUrls uses these fields for every fetched page, so they must be built before a crawl.
    ''' Singleline lets .*? span line breaks, \1 requires the closing quote to match the opening
    ''' one, and group 2 lazily captures the URL; unquoted attribute values are not matched.
    ''' </summary>
    Private Sub InititializeHtmlSourceRegex()
        Dim options As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Compiled Or RegexOptions.Singleline
        m_rxHref = New Regex("<a[^>]*href=(""|')(.*?)\1[^>]*>(.*?)</a>", options)
        m_rxFrame = New Regex("<frame[^>]*src=(""|')(.*?)\1[^>]*>", options)
        m_rxIframe = New Regex("<iframe[^>]*src=(""|')(.*?)\1[^>]*>", options)
        m_rxArea = New Regex("<area[^>]*href=(""|')(.*?)\1[^>]*>", options)
        ' Requires a space before href, so a base tag with href written directly after another
        ' attribute's quote is not found.
        m_rxBaseHref = New Regex("<base[^>]* href=(""|')(.*?)\1[^>]*>", options)
    End Sub

#End Region


#Region "Saving The Email Address's"

    ''' <summary>
    ''' Demo editions stop here. Otherwise this method sets the file filter and a preferred entry,
    ''' and GetTheFileNameToSave does the writing based on the entry the user leaves selected.
    ''' </summary>
    Private Sub SaveEmailAddresses(ByVal format As EnumSavingFormats, ByVal options As EnumSavingOption, ByVal onlyEmails As Boolean)
        'option types
        If APP_CURRENT_EDITION = EnumAppEdition.DEMO_EDITION Then
            ShowDemoMessage(True, Nothing)
            Return

        End If
        iStatusProgressBar.EditValue = 0
        SaveFileDialog1.Filter = Properties.Resources.SaveFilters

        Select Case format
            Case EnumSavingFormats.CSV
                ' FilterIndex is 1-based. The numbers here (CSV 1, XML 2, HTML 3, PDF 4, RTF 5,
                ' XLS 6) must follow the order of the SaveFilters resource, because the writer
                ' chooses the format by this index.
                SaveFileDialog1.FilterIndex = 1

            Case EnumSavingFormats.HTML
                'HTML
                SaveFileDialog1.FilterIndex = 3

            Case EnumSavingFormats.PDF
                '  PDF
                SaveFileDialog1.FilterIndex = 4

            Case EnumSavingFormats.RTF
                '      RTF
                SaveFileDialog1.FilterIndex = 5

            Case EnumSavingFormats.XML
                '       XML
                SaveFileDialog1.FilterIndex = 2

            Case EnumSavingFormats.XLS
                'XLS
                SaveFileDialog1.FilterIndex = 6
            Case EnumSavingFormats.TXT
                ' Text export switches to the email-only filter and leaves FilterIndex unchanged.
                SaveFileDialog1.Filter = Properties.Resources.SaveFiltersEmailOnly
            Case Else
                SaveFileDialog1.Filter = Properties.Resources.SaveFiltersEmailOnly

        End Select
        'check onlyEmails Only
        GetTheFileNameToSave(options, onlyEmails)
    End Sub


    Private Sub GetTheFileNameToSave(ByVal options As EnumSavingOption, ByVal onlyEmails As Boolean)

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Dim rowsSinceUpdate As Integer = 0

            If File.Exists(SaveFileDialog1.FileName) Then
                ' The StreamWriter below opens in append mode, so deleting the file first keeps
                ' new output from being added to old contents.
                File.Delete(SaveFileDialog1.FileName)
            End If

            iStatusProgressBar.Visibility = BarItemVisibility.Always
            If onlyEmails = True Then
                SaveFileDialog1.AddExtension = True
                Dim fInfo As New FileInfo(SaveFileDialog1.FileName)

                ' FileInfo.Extension returns "" if the file name has no extension, doesn't end with a '.' character, or has a period as the first char 
                ' of the actual file name
                If fInfo.Extension = "" Then
                    ' A name without an extension gets ".txt" added; a name that already has any
                    ' extension is kept as it is.
                    SaveFileDialog1.FileName = SaveFileDialog1.FileName + ".txt"
                End If

                Using sw As New StreamWriter(SaveFileDialog1.FileName, True, System.Text.Encoding.UTF8)
                    If options = EnumSavingOption.AllAddresses Then
                        Dim line As String = ""
                        For i As Integer = 0 To gridViewEmailList.RowCount - 1

                            line = gridViewEmailList.GetRowCellDisplayText(i, colColumnEmailAddress)
                            ' Rows with blank display text are not written, but they still count
                            ' toward the progress interval.
                            If line = "" Then
                                rowsSinceUpdate = rowsSinceUpdate + 1
                                Continue For

                            End If

                            sw.WriteLine(line)

                            'progress here
                            Dim value As Integer = i * 100 \ gridViewEmailList.RowCount
                            rowsSinceUpdate = rowsSinceUpdate + 1

                            If rowsSinceUpdate = 200 OrElse gridViewEmailList.RowCount - i <= 199 Then
                                Dim myFunc As New UpdateBarEditItemDelegate(AddressOf UpdateBarEditItemObject)
                                Dim pars As Object() = {iStatusProgressBar, value}
                                Me.Invoke(myFunc, pars)

                                ' update totalstatus
                                Dim myFunc2 As New UpdateUIDelegate(AddressOf UpdateControlText)
                                Dim pars2 As Object() = {iStatusTotalURL, String.Format(Properties.Resources.TotalEmailExported, i + 1, gridViewEmailList.RowCount)}
                                Me.Invoke(myFunc2, pars2)
                                rowsSinceUpdate = 0
                            End If

                        Next

                    ElseIf options = EnumSavingOption.SelectedAddress Then

                        ' GetSelectedRows returns row handles, and every selected row is written,
                        ' including blank ones.
                        Dim selectedRows As Integer() = gridViewEmailList.GetSelectedRows()
                        For i As Integer = 0 To gridViewEmailList.SelectedRowsCount - 1

                            sw.WriteLine(gridViewEmailList.GetRowCellDisplayText(selectedRows(i), colColumnEmailAddress))
                            'progress here
                            Dim value As Integer = i * 100 \ gridViewEmailList.SelectedRowsCount
                            rowsSinceUpdate = rowsSinceUpdate + 1

                            If rowsSinceUpdate = 200 OrElse gridViewEmailList.SelectedRowsCount - i <= 199 Then
                                Dim myFunc As New UpdateBarEditItemDelegate(AddressOf UpdateBarEditItemObject)
                                Dim pars As Object() = {iStatusProgressBar, value}
                                Me.Invoke(myFunc, pars)

                                ' update totalstatus
                                Dim myFunc2 As New UpdateUIDelegate(AddressOf UpdateControlText)
                                Dim pars2 As Object() = {iStatusTotalURL, String.Format(Properties.Resources.TotalEmailExported, i + 1, gridViewEmailList.SelectedRowsCount)}
                                Me.Invoke(myFunc2, pars2)
                                rowsSinceUpdate = 0
                            End If

                        Next
                    End If

                    iStatusProgressBar.Visibility = BarItemVisibility.Never

                    ShowMessageOnly(String.Format(Properties.Resources.FileSavedTo, SaveFileDialog1.FileName), Success, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The Using block would also close the writer. The success message is shown
                    ' before the file is closed.
                    sw.Close()
                End Using

            Else
                Dim isSuccess As Boolean = False

                ' This uses the filter entry the user left selected, so picking a different file
                ' type in the dialog changes the export format.
                Select Case SaveFileDialog1.FilterIndex
                    Case 1
                        ' ";" is kept if the separator dialog is cancelled. A spliter value of 0
                        ' gives ",", 1 gives ";" and 2 gives "|", and any other value falls back
                        ' to ";".
                        Dim separator As String = ";"
                        Dim dlg As dlgCSVSeparatorOptions = New dlgCSVSeparatorOptions
                        If dlg.ShowDialog() = DialogResult.OK Then

                            Application.DoEvents()

                            'RETURN SELECTED OPTION
                            If dlg.spliter = 0 Then
                                separator = ","
                            ElseIf dlg.spliter = 1 Then
                                separator = ";"
                            ElseIf dlg.spliter = 2 Then
                                separator = "|"

                            Else
                                separator = ";"
                            End If

                        End If

                        If options = EnumSavingOption.AllAddresses Then
                            DoDelimitedExport(SaveFileDialog1.FileName, separator, EnumSavingOption.AllAddresses)
                        ElseIf EnumSavingOption.SelectedAddress = options Then
                            DoDelimitedExport(SaveFileDialog1.FileName, separator, EnumSavingOption.SelectedAddress)

                        End If
                        ' isSuccess stays False for delimited export, so no saved-file message is
                        ' shown on this path.
                        isSuccess = False
                    Case 2
                        If options = EnumSavingOption.AllAddresses Then
                            ' Writes the whole data set, not only the grid's visible rows, and
                            ' leaves out the schema. For XML, HTML, PDF, RTF and XLS, a
                            ' selected-addresses save writes nothing and shows no message.
                            dataSetEmailList.WriteXml(SaveFileDialog1.FileName, XmlWriteMode.IgnoreSchema)

                            isSuccess = True
                        ElseIf EnumSavingOption.SelectedAddress = options Then

                        End If
                    Case 3
                        If options = EnumSavingOption.AllAddresses Then
                            Dim exportOps As New HtmlExportOptions("UTF-8", SaveFileDialog1.FileName)

                            gridViewEmailList.ExportToHtml(SaveFileDialog1.FileName, exportOps)
                            isSuccess = True
                        ElseIf EnumSavingOption.SelectedAddress = options Then

                        End If
                    Case 4
                        If options = EnumSavingOption.AllAddresses Then

                            gridViewEmailList.ExportToPdf(SaveFileDialog1.FileName)
                            isSuccess = True
                        ElseIf EnumSavingOption.SelectedAddress = options Then

                        End If
                    Case 5
                        If options = EnumSavingOption.AllAddresses Then
                            gridViewEmailList.ExportToRtf(SaveFileDialog1.FileName)
                            isSuccess = True
                        ElseIf EnumSavingOption.SelectedAddress = options Then

                        End If
                    Case 6
                        If options = EnumSavingOption.AllAddresses Then
                            ' Exports cells as text and gives the worksheet a fixed name.
                            Dim exportOpss As New DevExpress.XtraPrinting.XlsExportOptions(TextExportMode.Text, True)
                            exportOpss.SheetName = "Email Address Finder List"
                            gridViewEmailList.ExportToXls(SaveFileDialog1.FileName, exportOpss)
                            isSuccess = True
                        Else

                        End If
                End Select

                iStatusProgressBar.Visibility = BarItemVisibility.Never
                If isSuccess = True Then
                    ShowMessageOnly(String.Format(Properties.Resources.FileSavedTo, SaveFileDialog1.FileName), Success, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        End If
        ' Reached on every path, including a cancelled dialog, so the wait cursor never stays on.
        Me.Cursor = Cursors.Default
    End Sub


#End Region

End Class
