Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Engine fields"

    ''' <summary>
    ''' An e-mail address: a local part, "@", and a dotted domain ending in letters.
    ''' </summary>
    Private Shared ReadOnly emailAddressRegex As New System.Text.RegularExpressions.Regex("[A-Za-z0-9][A-Za-z0-9._%+\-]*@[A-Za-z0-9][A-Za-z0-9\-]*(?:\.[A-Za-z0-9\-]+)*\.[A-Za-z]{2,}", System.Text.RegularExpressions.RegexOptions.Compiled)

    ''' <summary>
    ''' A telephone number: an optional "+" or area code in brackets, then groups of digits parted by
    ''' spaces, dots, dashes or slashes. exractmails keeps the ones with 7 to 15 digits.
    ''' </summary>
    Private Shared ReadOnly phoneNumberRegex As New System.Text.RegularExpressions.Regex("(?<![\w+])(?:\+\d{1,3}[\s.\-]?)?(?:\(\d{1,5}\)[\s.\-]?)?\d{1,5}(?:[\s.\-/]\d{2,5}){1,4}(?!\w)", System.Text.RegularExpressions.RegexOptions.Compiled)

    Private Shared ReadOnly pageTitleRegex As New System.Text.RegularExpressions.Regex("<title[^>]*>(.*?)</title>", System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Singleline Or System.Text.RegularExpressions.RegexOptions.Compiled)

    ''' <summary>
    ''' Guards foundEmail and the counters that the page workers raise at the same time.
    ''' </summary>
    Private ReadOnly engineLock As New Object

#End Region

#Region "Search engine results"

    ''' <summary>
    ''' Reads the result pages of searchLinks in key order and starts one page worker for each link
    ''' they hold, leaving out the engine's own host and what canAddTheURL refuses. With the follow
    ''' box of the search tab checked, the links of each found page are taken too, one level deep.
    ''' It stops once linkcount reaches totalLinks, on a cancel or when the time limit passes, and
    ''' returns when its workers are done. searchEngine and keyword only name the search; each page
    ''' worker gets the page it was found on as its reference.
    ''' </summary>
    Private Sub link(ByVal searchEngine As String, ByVal totalLinks As Integer, ByVal keyword As String)

        If searchLinks Is Nothing Then Exit Sub
        jobTimeOut = False
        complitingJob = False
        Dim startTime As DateTime = DateTime.Now

        ' The href patterns are built before any page is read, as ReadUrls does.
        InititializeHtmlSourceRegex()

        Dim followFoundURLs As Boolean = checkEditSearchEngineFollowFoundURLs.Checked
        Dim keys As New List(Of Integer)(searchLinks.Keys)
        keys.Sort()
        ' Every link handed to a worker in this call, so no page is read twice.
        Dim visited As New List(Of String)

        For Each key As Integer In keys
            If CancelJob OrElse linkcount >= totalLinks Then Exit For

            WaitWhileSavingAndPaused()
            If CancelJob Then Exit For

            Dim resultPage As String = searchLinks(key)
            Dim html As String = getsource(resultPage)
            If String.IsNullOrEmpty(html) Then Continue For

            ' With a proxy, an empty html/body skeleton is the proxy's failure, as in ReadUrls.
            If mySetting.UseProxyServer AndAlso html = "<html>" & vbCrLf + "<body>" & vbCrLf + "</body>" & vbCrLf + "</html>" & vbCrLf Then
                Invoke(New ShowMessageDelegate(AddressOf ShowProxyErrorMessage))
                CancelJob = True
                Exit For
            End If

            Dim engineHost As String = HostWithoutWWW(resultPage)

            For Each foundURL As String In GetLinksOfPage(resultPage, html)
                If CancelJob OrElse linkcount >= totalLinks Then Exit For
                If Not IsNewLinkToRead(foundURL, engineHost, visited) Then Continue For

                StartPageWorker(resultPage, foundURL, visited)

                ' One level further: the links of the found page get their own workers.
                If followFoundURLs AndAlso Not CancelJob AndAlso linkcount < totalLinks Then
                    Dim foundPageHtml As String = getsource(foundURL)
                    If Not String.IsNullOrEmpty(foundPageHtml) Then
                        For Each nextURL As String In GetLinksOfPage(foundURL, foundPageHtml)
                            If CancelJob OrElse linkcount >= totalLinks Then Exit For
                            If Not IsNewLinkToRead(nextURL, engineHost, visited) Then Continue For
                            StartPageWorker(foundURL, nextURL, visited)
                            If JobTimeIsOver(startTime) Then Exit For
                        Next
                    End If
                End If

                If JobTimeIsOver(startTime) Then Exit For
            Next

            If JobTimeIsOver(startTime) Then Exit For
        Next

        If linkcount >= totalLinks Then
            maximunSetExtractionReached = True
        End If

        ' The workers of this batch finish before the next batch or the end of the job.
        Do While runningJobTotal > 0 AndAlso Not CancelJob
            Invoke(New SingleTaskDelegate(AddressOf PauseJob))
            Threading.Thread.Sleep(250)
            If JobTimeIsOver(startTime) Then Exit Do
        Loop

    End Sub

    ''' <summary>
    ''' A link that link hands to a worker: not of the engine's own host, not read yet in this call,
    ''' and let through by the URL filter.
    ''' </summary>
    Private Function IsNewLinkToRead(ByVal url As String, ByVal engineHost As String, ByVal visited As List(Of String)) As Boolean
        Return HostWithoutWWW(url) <> engineHost AndAlso Not visited.Contains(url) AndAlso canAddTheURL(url)
    End Function

    ''' <summary>
    ''' Waits while a profile is being saved, then runs PauseJob on the form's thread, then waits for a
    ''' free worker slot (fewer than MaxThreads running). A cancel ends each wait.
    ''' </summary>
    Private Sub WaitWhileSavingAndPaused()
        Do While savingIsInProgress AndAlso Not CancelJob
            Threading.Thread.Sleep(250)
        Loop
        Invoke(New SingleTaskDelegate(AddressOf PauseJob))
        Do While runningJobTotal >= mySetting.MaxThreads AndAlso Not CancelJob
            Threading.Thread.Sleep(250)
        Loop
    End Sub

    ''' <summary>
    ''' Starts a getEmailsFromWebSitesSimpleMode_DoWork worker on "page;url" once a slot is free,
    ''' and counts the link in linkcount (the batch's cap) and processedURLs (the status text).
    ''' </summary>
    Private Sub StartPageWorker(ByVal page As String, ByVal url As String, ByVal visited As List(Of String))
        WaitWhileSavingAndPaused()
        If CancelJob Then Exit Sub

        visited.Add(url)
        linkcount += 1
        processedURLs += 1
        Invoke(New UpdateUIDelegate(AddressOf UpdateControlText), iStatusTotalURL, String.Format(Me.TotalNumberOfFoundLink, processedURLs))

        Dim bw As New System.ComponentModel.BackgroundWorker()
        AddHandler bw.DoWork, AddressOf Me.getEmailsFromWebSitesSimpleMode_DoWork
        bw.WorkerSupportsCancellation = True
        Threading.Interlocked.Increment(runningJobTotal)
        bw.RunWorkerAsync(page + ";" + url)
    End Sub

    ''' <summary>
    ''' True once MaximunMinutes have passed since startTime; it then sets CancelJob and jobTimeOut,
    ''' as the crawls of ReadUrls do.
    ''' </summary>
    Private Function JobTimeIsOver(ByVal startTime As DateTime) As Boolean
        If (DateTime.Now - startTime).TotalMinutes >= mySetting.MaximunMinutes Then
            CancelJob = True
            jobTimeOut = True
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The lower-case host of an address without a leading "www.", or "" when it is no address.
    ''' </summary>
    Private Function HostWithoutWWW(ByVal url As String) As String
        Dim u As Uri = Nothing
        If Not Uri.TryCreate(url, UriKind.Absolute, u) Then Return ""
        Dim host As String = u.Host.ToLowerInvariant()
        If host.StartsWith("www.") Then host = host.Substring(4)
        Return host
    End Function

    ''' <summary>
    ''' The web page links (http and https) of a page: href, frame, iframe and area patterns, each
    ''' made absolute against the page address or its base href, in the order found and without the
    ''' part after "#".
    ''' </summary>
    Private Function GetLinksOfPage(ByVal pageURL As String, ByVal html As String) As List(Of String)
        Dim links As New List(Of String)
        Dim baseUri As Uri = Nothing
        If Not Uri.TryCreate(pageURL, UriKind.Absolute, baseUri) Then Return links

        Dim baseHref As System.Text.RegularExpressions.Match = m_rxBaseHref.Match(html)
        If baseHref.Success Then
            Dim newBase As Uri = Nothing
            If Uri.TryCreate(baseUri, baseHref.Groups(2).Value.Trim(), newBase) Then baseUri = newBase
        End If

        Dim dictHref As New Dictionary(Of String, String)
        AddHrefMatches(m_rxHref.Matches(html), dictHref)
        AddHrefMatches(m_rxFrame.Matches(html), dictHref)
        AddHrefMatches(m_rxIframe.Matches(html), dictHref)
        AddHrefMatches(m_rxArea.Matches(html), dictHref)

        For Each key As String In dictHref.Keys
            Dim href As String = key.Trim()
            If href = String.Empty OrElse (IsAbsoluteUrl(href) AndAlso Not IsHttpUrl(href)) Then Continue For
            Dim target As Uri = Nothing
            If Uri.TryCreate(baseUri, href, target) AndAlso (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
                Dim absoluteURL As String = target.GetLeftPart(UriPartial.Query)
                If Not links.Contains(absoluteURL) Then links.Add(absoluteURL)
            End If
        Next
        Return links
    End Function

#End Region

#Region "Reading one page"

    ''' <summary>
    ''' DoWork of the page workers started by link and ReadUrls. The argument is "page;url": the
    ''' page where the link was found (the reference of the addresses) and the link to read. The
    ''' worker slot is always given back and the page counted as done, whatever happens.
    ''' </summary>
    Private Sub getEmailsFromWebSitesSimpleMode_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim argument As String = e.Argument.ToString()
            Dim separator As Integer = argument.IndexOf(";"c)
            Dim page As String = argument.Substring(0, separator)
            Dim url As String = argument.Substring(separator + 1)

            Dim html As String = getsource(url)
            If Not String.IsNullOrEmpty(html) Then
                html = GetTheCleanHtmlSource(html)
                exractmails(html, url, CurrentSearchType(), page)
            End If
        Finally
            Threading.Interlocked.Decrement(runningJobTotal)
            Threading.Interlocked.Increment(procount)
            Try
                Invoke(New SingleTaskDelegate(AddressOf ShowTheURLsDone))
            Catch
                ' The form may be closing.
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' The count of pages done in the status bar, read on the form's thread so the last one shown is
    ''' the highest.
    ''' </summary>
    Private Sub ShowTheURLsDone()
        iStatusTotalURLDone.Caption = String.Format(Me.TotalURLsDone, procount)
    End Sub

    ''' <summary>
    ''' The kind of job the search options describe: the search-engine tab, or on the start-URL tab
    ''' a single page, numbered pages or the URL list.
    ''' </summary>
    Private Function CurrentSearchType() As ENUMSEARCHTYPE
        If xtraTabControlSearchOption.SelectedTabPageIndex = 0 Then Return ENUMSEARCHTYPE.SearchEngine
        If radioGroupSearchOptions.SelectedIndex = 1 Then Return ENUMSEARCHTYPE.URLList
        If radioGroupUrlType.SelectedIndex = 0 Then Return ENUMSEARCHTYPE.SpecificWebPage
        Return ENUMSEARCHTYPE.NumberedURL
    End Function

    ''' <summary>
    ''' Applies the active find-and-replace rules of the settings, then joins strings split by a plus
    ''' sign ("name" + "@" + "site.com") when CombinePlusSign is set, then adds the decoded text of
    ''' base 64 blocks that hold an "@" when Translate64Bits is set.
    ''' </summary>
    Private Function GetTheCleanHtmlSource(ByVal htmlSource As String) As String
        If String.IsNullOrEmpty(htmlSource) Then Return htmlSource

        For Each rule As HTMLSourceToReplace In mySetting.HTMLSourceListToReplacesList
            If rule.ItemIsActive AndAlso Not String.IsNullOrEmpty(rule.TheHtmlSource) Then
                htmlSource = htmlSource.Replace(rule.TheHtmlSource, If(rule.ReplaceHTMLBy, ""))
            End If
        Next

        If mySetting.CombinePlusSign Then
            htmlSource = System.Text.RegularExpressions.Regex.Replace(htmlSource, "([""'])\s*\+\s*\1", "")
        End If

        If mySetting.Translate64Bits Then
            Dim decodedText As New System.Text.StringBuilder
            For Each block As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(htmlSource, "(?:[A-Za-z0-9+/]{4}\s*){4,}(?:[A-Za-z0-9+/]{2}==|[A-Za-z0-9+/]{3}=)?")
                Try
                    Dim decoded As String = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(System.Text.RegularExpressions.Regex.Replace(block.Value, "\s", "")))
                    If decoded.Contains("@") Then decodedText.Append(" ").Append(decoded)
                Catch
                    ' Not base 64 after all.
                End Try
            Next
            htmlSource &= decodedText.ToString()
        End If

        Return htmlSource
    End Function

    ''' <summary>
    ''' URL filter of the settings (when UseURLFilter is set): with UseContainOnlyURL only addresses
    ''' holding a word of ContainOnlyURLList pass, otherwise addresses holding a word of
    ''' DoNotContainURLList are refused. Words are compared without case; an empty list lets all pass.
    ''' </summary>
    Private Function canAddTheURL(ByVal url As String) As Boolean
        If Not mySetting.UseURLFilter Then Return True
        Dim lowerURL As String = url.ToLowerInvariant()

        If mySetting.UseContainOnlyURL Then
            Dim anyWord As Boolean = False
            For Each word As String In mySetting.ContainOnlyURLList
                If String.IsNullOrEmpty(word) OrElse word.Trim() = "" Then Continue For
                anyWord = True
                If lowerURL.Contains(word.Trim().ToLowerInvariant()) Then Return True
            Next
            Return Not anyWord
        End If

        For Each word As String In mySetting.DoNotContainURLList
            If String.IsNullOrEmpty(word) OrElse word.Trim() = "" Then Continue For
            If lowerURL.Contains(word.Trim().ToLowerInvariant()) Then Return False
        Next
        Return True
    End Function

#End Region

#Region "Extracting the addresses"

    ''' <summary>
    ''' Finds the e-mail addresses of a page or file text. Each address is taken once per run
    ''' (foundEmail) and left out when it holds a phrase to exclude (settings). Each new one becomes a
    ''' grid row with the URL, the page title, the source (host or folder), the group (kind of job),
    ''' the phone numbers of the page when the phone box of the active tab is checked, and the
    ''' reference; it is counted and written to the log.
    ''' </summary>
    Private Sub exractmails(ByRef htmlCode As String, ByRef URL As String, ByVal searchType As ENUMSEARCHTYPE, ByRef referenceKeywordOrURL As String)
        If String.IsNullOrEmpty(htmlCode) Then Exit Sub

        Dim matches As System.Text.RegularExpressions.MatchCollection = emailAddressRegex.Matches(htmlCode)
        If matches.Count = 0 Then Exit Sub

        Dim pageTitle As String = ""
        Dim title As System.Text.RegularExpressions.Match = pageTitleRegex.Match(htmlCode)
        If title.Success Then pageTitle = System.Web.HttpUtility.HtmlDecode(title.Groups(1).Value).Trim()

        Dim phone As String = ""
        Dim phoneBoxIsChecked As Boolean
        If xtraTabControlSearchOption.SelectedTabPageIndex = 1 Then
            phoneBoxIsChecked = checkEditPhone2.Checked
        Else
            phoneBoxIsChecked = checkEditSearchEngineFollowFoundURLs.Checked
        End If
        If phoneBoxIsChecked Then phone = GetPhoneNumbers(htmlCode)

        Dim source As String
        If searchType = ENUMSEARCHTYPE.ExtractFromFiles Then
            source = IO.Path.GetDirectoryName(URL)
        Else
            source = HostWithoutWWW(URL)
        End If
        Dim group As String = searchType.ToString()

        For Each found As System.Text.RegularExpressions.Match In matches
            Dim address As String = found.Value.Trim("."c, "-"c)
            Dim key As String = address.ToLowerInvariant()

            If mySetting.UseEmailAddressPhrases AndAlso HoldsAPhraseToExclude(key) Then Continue For

            SyncLock engineLock
                If foundEmail.Contains(key) Then Continue For
                foundEmail.Add(key)
                idcount += 1
                If searchType = ENUMSEARCHTYPE.ExtractFromFiles Then totalImportItems += 1
            End SyncLock

            Try
                Invoke(New AddNewEmailDelegaite(AddressOf AddNewEmail), address, URL, pageTitle, source, group, phone, referenceKeywordOrURL)
                Invoke(New WriteLogLineDelagate(AddressOf WriteLogLine), address & " - " & URL)
            Catch
                ' The form may be closing.
            End Try
        Next
    End Sub

    Private Function HoldsAPhraseToExclude(ByVal address As String) As Boolean
        For Each phrase As String In mySetting.EmailAddressPhraseList
            If Not String.IsNullOrEmpty(phrase) AndAlso phrase.Trim() <> "" AndAlso address.Contains(phrase.Trim().ToLowerInvariant()) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The distinct telephone numbers (7 to 15 digits, no dates) of the text without its tags,
    ''' joined by ", ".
    ''' </summary>
    Private Function GetPhoneNumbers(ByVal htmlCode As String) As String
        Dim text As String = System.Text.RegularExpressions.Regex.Replace(htmlCode, "<[^>]*>", " ")
        Dim numbers As New List(Of String)
        For Each found As System.Text.RegularExpressions.Match In phoneNumberRegex.Matches(text)
            Dim digits As Integer = found.Value.Count(Function(c) Char.IsDigit(c))
            If digits < 7 OrElse digits > 15 Then Continue For
            If System.Text.RegularExpressions.Regex.IsMatch(found.Value, "^(\d{4}[./\-]\d{1,2}[./\-]\d{1,2}|\d{1,2}[./\-]\d{1,2}[./\-]\d{4})$") Then Continue For
            If Not numbers.Contains(found.Value.Trim()) Then numbers.Add(found.Value.Trim())
        Next
        Return String.Join(", ", numbers.ToArray())
    End Function

    ''' <summary>
    ''' Target of AddNewEmailDelegaite: a new row of EmailAddressTable (0 email, 1 URL, 2 page
    ''' title, 3 date added, 4 source, 5 group, 6 reference, 7 phone), the count of addresses in the
    ''' status bar, and the profile marked changed. Runs on the form's thread.
    ''' </summary>
    Private Sub AddNewEmail(ByVal emailAddress As String, ByVal URL As String, ByVal pageTitle As String, ByVal source As String, ByVal group As String, ByVal telephoneNumber As String, ByVal referenceKeywordOrURL As String)
        Dim newRow As DataRow = dataSetEmailList.Tables("EmailAddressTable").NewRow()
        newRow(0) = emailAddress
        newRow(1) = URL
        newRow(2) = pageTitle
        newRow(3) = DateTime.Now
        newRow(4) = source
        newRow(5) = group
        newRow(6) = referenceKeywordOrURL
        newRow(7) = telephoneNumber
        dataSetEmailList.Tables("EmailAddressTable").Rows.Add(newRow)
        iStatusTotalExtractedEmail.Caption = String.Format(Me.ContactFound1, idcount)
        IfDirty = True
    End Sub

    ''' <summary>
    ''' Target of WriteLogLineDelagate: one line added to the log. Runs on the form's thread.
    ''' </summary>
    Private Sub WriteLogLine(ByVal str As String)
        imageListBoxControlLog.Items.Add(str)
    End Sub

#End Region

#Region "Pause and stop"

    ''' <summary>
    ''' Runs on the form's thread: while the job is paused it keeps the window answering, and returns
    ''' once Resume (btnstart) clears JobIsPaused or a stop sets CancelJob.
    ''' </summary>
    Private Sub PauseJob()
        Do While JobIsPaused AndAlso Not CancelJob
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Ends the running job: CancelJob makes every job loop leave, and a paused job is released.
    ''' waitForRunningPages: wait (the window still answering) until the page workers have given
    ''' their slots back. restoreToolbar: Stop and Pause off, the Start caption back, no progress bar
    ''' or wait cursor; Start itself comes back with the job's own end (jobIsDone), so no new job
    ''' starts before the stopped one has left. tellTheUser: say that the job was stopped.
    ''' </summary>
    Private Sub StopJobs(ByVal waitForRunningPages As Boolean, ByVal restoreToolbar As Boolean, ByVal tellTheUser As Boolean)
        CancelJob = True
        JobIsPaused = False

        If waitForRunningPages Then
            Do While runningJobTotal > 0
                Threading.Thread.Sleep(100)
                Application.DoEvents()
            Loop
        End If

        If restoreToolbar Then
            btnstop.Enabled = False
            btnPause.Enabled = False
            btnstart.Caption = Start1
            pbar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.Cursor = Cursors.Default
        End If

        If tellTheUser Then
            ShowMessageOnly(Properties.Resources.JobCancelled, Properties.Resources.JobStopedTile, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

#End Region

End Class
