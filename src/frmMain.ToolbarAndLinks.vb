Imports System.Threading
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports EmailAddressFinder.Properties
Imports DevExpress.LookAndFeel

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Main Form of the project
    ''' it contains most of the properties and method to use in this application
    ''' </summary>
    ''' <remarks></remarks>
#Region " Windows Form Designer generated code "

#End Region

#Region " Feilds "

    Private jobTimeOut As Boolean

    Private totalJobToDo As Integer

    'to determine if job is pause

    Private foundEmail As List(Of String)

    Private runningJobTotal As Integer 'count how many running job and stop when its time out
    Private complitingJob As Boolean
    Public m_rxHref, m_rxFrame, m_rxIframe, m_rxBaseHref, m_rxArea As Regex

    Public strStartBase As String

#End Region

#Region " ToolBar stuff "

    'ask to save the current results before a new job is started
    'returns True when the user cancels
    Private Function SaveBeforeStartJobIsCancelled() As Boolean
        ' The save prompt appears only when AutoSave is on, APP_CURRENT_EDITION is not zero and no
        ' run is paused. In every other case the method returns False, so the caller starts or
        ' resumes without asking.
        If mySetting.AutoSave AndAlso APP_CURRENT_EDITION <> 0 AndAlso Not JobIsPaused Then
            Select Case MessageBox.Show(Me, Resources.AutoSaveIsEnableMSG, Application.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Case DialogResult.Cancel
                    Return True
                Case DialogResult.Yes
                    ' SaveFile receives True only when fileTitle is empty, meaning the results
                    ' have not yet been saved under a name. Choosing No skips saving and still
                    ' returns False, so the new run goes ahead.
                    If fileTitle = "" Then
                        SaveFile(True)
                    Else
                        SaveFile(False)
                    End If
                    Return False
            End Select
            Return False
        End If
        Return False
    End Function

    ''' <summary>
    ''' User agents are set up before the save prompt, so they are ready whether the click resumes a
    ''' paused run or starts a new one.
    ''' </summary>
    Private Sub btnstart_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        InitUserAgents()
        If SaveBeforeStartJobIsCancelled() Then Exit Sub

        ' Resuming only clears JobIsPaused and puts back the running state of the toolbar.
        ' StartJob is not called again, so the paused run carries on instead of starting over.
        ' SaveBeforeStartJobIsCancelled never prompts while JobIsPaused is set.
        If JobIsPaused = True Then

            btnstart.Enabled = False

            btnPause.Enabled = True

            btnstart.Caption = Resources.Start

            lblScanning.Text = Resources.JobIsRunningMSG
            pbar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Cursor = Cursors.WaitCursor

            JobIsPaused = False


            Exit Sub
        End If

        StartJob()

    End Sub

    Private Sub txtkeyword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            StartJobFromKeydown()
        End If
    End Sub

    ''' <summary>
    ''' The Enter key in either input box comes here. It runs the same save prompt as the Start
    ''' button but has no resume branch, so it always calls StartJob.
    ''' </summary>
    Private Sub StartJobFromKeydown()

        If SaveBeforeStartJobIsCancelled() Then Exit Sub

        StartJob()
    End Sub

    Private Sub cbStartURLSpecificPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            StartJobFromKeydown()
        End If
    End Sub

    Private Sub btnstop_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ' The three flags are passed to StopJobs exactly as the Stop button gives them.
        StopJobs(False, True, True)

    End Sub

    Private Sub btnPause_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' ReadUrls calls PauseJob on the UI thread before each link and on every pass of its final
        ' wait loop. This flag is what those calls see when a run is paused.
        JobIsPaused = True
        btnstart.Enabled = True

        btnPause.Enabled = False

        btnstart.Caption = Resources.Resume
        lblScanning.Text = Resources.JobPauseMSG
        pbar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Cursor = Cursors.Default
    End Sub

#End Region

#Region "Search Options"

    ''' <summary>
    ''' ReadUrls runs through Invoke on the form's thread with fixed arguments. An exception it
    ''' throws, such as a maximum URLs box that holds no number, is shown, and the job is ended as a
    ''' stopped one. A window closed during the crawl was closed inside ReadUrls' message loops,
    ''' which took the quit message that ends the program, so the program is ended here.
    ''' </summary>
    Private Sub WebCrawler()
        Try
            Invoke(New ReadURLsDeletage(AddressOf ReadUrls), iMaxDepth, 0, 5, 1)
        Catch ex As Exception
            If IsDisposed Then Application.Exit() : Return
            CancelJob = True
            Invoke(New ShowMessageOnlyDelegate(AddressOf ShowMessageOnly), If(ex.InnerException, ex).Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Invoke(New SingleTaskDelegate(AddressOf jobIsDone))
        End Try

    End Sub
    ''' <summary>
    ''' For each match, group 2 is the key and group 3, when the pattern has one, is the value. The
    ''' first occurrence of a key wins and later duplicates are ignored, so the dictionary holds
    ''' each link only once across all four patterns.
    ''' </summary>
    Protected Sub AddHrefMatches(ByVal matches As MatchCollection, ByRef dictHrefs As Dictionary(Of String, String))
        For Each match As Match In matches
            If dictHrefs.ContainsKey(match.Groups(2).Value) = False Then
                If match.Groups.Count > 3 Then
                    dictHrefs.Add(match.Groups(2).Value, match.Groups(3).Value)
                Else
                    dictHrefs.Add(match.Groups(2).Value, "")
                End If
            End If
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Determine whether the URL is an URL to a web page (HTTP or HTTPS)
    ''' </summary>
    ''' <param name="strUrl">String containing the URL in question.</param>
    ''' <returns>True if it is a web page URL, false otherwise.</returns>
    ''' <remarks></remarks>
    Protected Function IsHttpUrl(ByVal strUrl As String) As Boolean
        If strUrl.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then Return True
        If strUrl.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then Return True
        Return False
    End Function


    ''' <summary>
    ''' Determine whether the URL is an URL that can be accessed (HTTP, HTTPS, MAILTO, FTP, NEWS, JAVASCRIPT)
    ''' </summary>
    ''' <param name="strUrl">String containing the URL in question.</param>
    ''' <returns>True if it is an absolute URL, false otherwise.</returns>
    ''' <remarks></remarks>
    Protected Function IsAbsoluteUrl(ByVal strUrl As String) As Boolean
        If strUrl.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then Return True
        If strUrl.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then Return True
        If strUrl.StartsWith("mailto:", StringComparison.OrdinalIgnoreCase) Then Return True
        If strUrl.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then Return True
        If strUrl.StartsWith("news://", StringComparison.OrdinalIgnoreCase) Then Return True
        If strUrl.StartsWith("javascript:", StringComparison.OrdinalIgnoreCase) Then Return True
        Return False
    End Function

    Private Sub ShowProxyErrorMessage()
        Me.ShowMessageOnly(Resources.ProxyServerErrorMSG, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Protected Sub ReadUrls(ByVal startURL As String, ByVal e As System.ComponentModel.DoWorkEventArgs, ByRef referenceKeywordOrURL As String)
        Dim sleepCount As Integer = 0

        ' Turns off the cross-thread check for all controls, so this method can set control
        ' properties directly even though some updates go through Invoke.
        Control.CheckForIllegalCrossThreadCalls = False

        lblScanning.Visible = True

        iStatusTotalURLDone.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        ' The per-run counters are reset here, so linkcount and the status text count only links
        ' found in this run.
        runningJobTotal = 0
        linkcount = 0
        totalJobToDo = 0

        Dim debug As Integer = 0
        jobInProgress = True
        CancelJob = False

        foundEmail = New List(Of String)
        ' Integer.Parse throws if the max URL box holds text that is not a whole number.
        Dim iMaxLinks As Integer = Integer.Parse(comboBoxEditMaxURLStart.Text)

        Dim jobCount As Integer = 0

        'to identify how many link is grabbed in 1 crawl


        jobTimeOut = False
        Dim dict As New Dictionary(Of Integer, String)


        'determine if job is done or not
        complitingJob = False

        Dim currentPageSourceCode As String = ""
        Dim currentPageURL As String = ""


        Dim jobStartTime As DateTime = DateTime.Now

        ' The page source is fetched through Invoke on the UI thread. The result is needed before
        ' any links can be parsed.
        ' A site address without a path ("http://host") gets its "/", so base and host can be taken.
        Dim startUri As Uri = Nothing : If Uri.TryCreate(startURL, UriKind.Absolute, startUri) Then startURL = startUri.AbsoluteUri
        currentPageSourceCode = DirectCast(Invoke(New getsourceDelegate(AddressOf getsource), startURL), String)
        strBase = strStartBase

        ' With a proxy turned on, a page whose source is exactly an empty html/body skeleton is
        ' treated as a proxy failure. A warning is shown and the run ends before any links are
        ' read.
        If mySetting.UseProxyServer AndAlso currentPageSourceCode = "<html>" & vbCrLf + "<body>" & vbCrLf + "</body>" & vbCrLf + "</html>" & vbCrLf Then
            Invoke(New ShowMessageDelegate(AddressOf ShowProxyErrorMessage))
            CancelJob = True : Invoke(New SingleTaskDelegate(AddressOf jobIsDone))
            Exit Sub
        End If

        Dim index As Integer

        debug += 1


        ' An address that gives no base or host (such as "www.site.com", with no "://") ends the
        ' job here.
        strBase = startURL
        index = strBase.IndexOf("?"c)

        If index > (-1) Then strBase = strBase.Substring(0, index)
        If strBase.Chars(strBase.Length - 1) <> "/"c Then
            index = strBase.LastIndexOf("/"c)
            If index < 0 Then Invoke(New SingleTaskDelegate(AddressOf jobIsDone)) : Exit Sub
            strBase = strBase.Substring(0, index + 1)
        End If

        currentPageURL = startURL
        index = currentPageURL.IndexOf("://")
        If index < 0 Then Invoke(New SingleTaskDelegate(AddressOf jobIsDone)) : Exit Sub
        index = currentPageURL.IndexOf("/"c, index + 3)
        If index < 0 Then Invoke(New SingleTaskDelegate(AddressOf jobIsDone)) : Exit Sub

        Dim strHost As String = currentPageURL.Substring(0, index + 1)
        InititializeHtmlSourceRegex()

        ' A base href in the page replaces strBase. A value starting with "/" is joined to
        ' strHost; any other value is used as it is.
        Dim basehref As Match = m_rxBaseHref.Match(currentPageSourceCode)
        Dim baseHrefValue As String
        If basehref.Success Then
            baseHrefValue = basehref.Groups(2).Value.Trim()
            If baseHrefValue.StartsWith("/") Then
                Me.strBase = strHost & baseHrefValue.Substring(1)
            Else
                Me.strBase = baseHrefValue
            End If
        End If

        ' Links from href, frame, iframe and area patterns all go into one dictionary. Their order
        ' of discovery follows the order of these calls.
        Dim dictHref As New Dictionary(Of String, String)
        Dim matches As MatchCollection = m_rxHref.Matches(currentPageSourceCode)
        AddHrefMatches(matches, dictHref)

        matches = m_rxFrame.Matches(currentPageSourceCode)
        AddHrefMatches(matches, dictHref)

        matches = m_rxIframe.Matches(currentPageSourceCode)
        AddHrefMatches(matches, dictHref)

        matches = m_rxArea.Matches(currentPageSourceCode)
        AddHrefMatches(matches, dictHref)


        Dim key As String

        Dim count As Integer = dictHref.Keys.Count

        ' Holds every URL already counted in this run. A resolved URL that is already in it is
        ' sent to the rejected branch instead of being counted twice.
        Dim countedURLs As New List(Of String)
        For Each key In dictHref.Keys

            ' While a save is running, the crawl waits, checking every 250 ms and pumping
            ' messages. CancelJob breaks the wait early.
            Do While savingIsInProgress
                Threading.Thread.Sleep(250)
                Application.DoEvents()
                If CancelJob = True Then Exit Do
            Loop

            Invoke(New SingleTaskDelegate(AddressOf PauseJob))

            If key.Trim = String.Empty Then Continue For

            ' The crawl holds back while runningJobTotal is at or above MaxThreads, checking every
            ' 250 ms, with CancelJob as the only early exit.
            Do While runningJobTotal >= mySetting.MaxThreads
                Threading.Thread.Sleep(250)
                Application.DoEvents()
                If CancelJob = True Then Exit Do
            Loop

            Dim newURLString As String = ""

            IfDirty = True

            newURLString = key

            If Me.IsAbsoluteUrl(key) = False OrElse Me.IsHttpUrl(key) Then
                If Me.IsHttpUrl(key) Then
                ElseIf key.StartsWith("/"c) Then
                    newURLString = strHost & key.Substring(1)
                Else
                    newURLString = strBase & key
                End If

                index = newURLString.IndexOf("../")
                While index > (-1)
                    Dim start As Integer = newURLString.Substring(0, index).LastIndexOf("/"c)
                    start = newURLString.Substring(0, start).LastIndexOf("/"c)
                    newURLString = newURLString.Substring(0, start) + "/"c + newURLString.Substring(index + 3)
                    Application.DoEvents()
                    If CancelJob = True Then Exit While
                    index = newURLString.IndexOf("../")
                End While

                Application.DoEvents()

                ' A URL is counted only if it is new for this run, passes canAddTheURL and is not
                ' empty. The status bar then shows the updated linkcount through
                ' TotalNumberOfFoundLink.
                If countedURLs.Contains(newURLString) = False AndAlso canAddTheURL(newURLString) AndAlso newURLString <> "" Then
                    linkcount += 1
                    jobCount += 1

                    countedURLs.Add(newURLString)
                    Invoke(New UpdateUIDelegate(AddressOf UpdateControlText), iStatusTotalURL, String.Format(Me.TotalNumberOfFoundLink, linkcount))

                    debug += 1

                    If CancelJob Then Exit For

                    Dim OverTime As TimeSpan = DateTime.Now - jobStartTime
                    ' The elapsed time in minutes is compared with MaximunMinutes.
                    ' Reaching it sets both CancelJob and jobTimeOut and stops the loop.
                    If OverTime.TotalMinutes >= mySetting.MaximunMinutes Then
                        CancelJob = True
                        jobTimeOut = True
                        jobCount = 0
                        Exit For
                    End If
                Else

                    Application.DoEvents()

                    ' Every tenth rejected link causes a 2250 ms sleep, which slows the crawl
                    ' through pages full of duplicates.
                    sleepCount += 1
                    If sleepCount = 10 Then
                        Threading.Thread.Sleep(1000 + (250 * 5))
                        sleepCount = 0
                    End If

                    Dim OverTimeCHECK As TimeSpan = DateTime.Now - jobStartTime

                    If OverTimeCHECK.TotalMinutes >= mySetting.MaximunMinutes Then

                        CancelJob = True
                        jobTimeOut = True
                        jobCount = 0
                        Exit For
                    End If

                    If CancelJob Then Exit For
                End If
            End If
        Next

        ' The time limit is checked once more after the loop, so a run that ran out of time on its
        ' final link is still marked as timed out.
        Dim OverTimeBeforeLeaving As TimeSpan = DateTime.Now - jobStartTime
        If OverTimeBeforeLeaving.TotalMinutes >= mySetting.MaximunMinutes Then
            CancelJob = True
            jobTimeOut = True
        End If

        ' The loop keeps honouring pauses and checking the clock every 2 seconds until no worker is
        ' counted as running, a stop or the time limit sets CancelJob.
        Do While jobInProgress
            Invoke(New SingleTaskDelegate(AddressOf PauseJob))



            If CancelJob = True Then
                jobInProgress = False
                Threading.Thread.Sleep(2000)
            End If
            If runningJobTotal = 0 Then jobInProgress = False
            Dim OverTimeAgain As TimeSpan = DateTime.Now - jobStartTime
            If OverTimeAgain.TotalMinutes >= mySetting.MaximunMinutes Then
                CancelJob = True
                jobTimeOut = True
            Else
                Threading.Thread.Sleep(2000)
            End If

            Application.DoEvents()
        Loop

        countedURLs.Clear()
        countedURLs = Nothing

        ' A last pause check runs before jobIsDone, so a paused run does not finish until it is
        ' resumed.
        Invoke(New SingleTaskDelegate(AddressOf PauseJob))

        Invoke(New SingleTaskDelegate(AddressOf jobIsDone))

    End Sub

    Private Function GetMaxLink() As String
        Return comboBoxEditMaxURLStart.Text
    End Function
    ''' <summary>
    ''' Option 0 takes the single address from the combo box. Option 1 returns the whole memo text
    ''' as typed. Any other selection returns an empty string.
    ''' </summary>
    Private Function GetStartURL() As String

        Dim startURL As String = ""
        'check what search option is chosen

        Select Case radioGroupSearchOptions.SelectedIndex

            '' single page
            Case 0
                startURL = cbStartURLSpecificPage.Text
            Case 1
                startURL = memoEditURLList.Text
        End Select

        Return startURL
    End Function
#End Region

    Dim TotalNumberOfFoundLink As String

    ''' <summary>
    ''' Holds the base that relative links are resolved against. ReadUrls resets it for each start
    ''' URL, and a base href in the page can replace it.
    ''' </summary>
    Dim strBase As String
End Class
