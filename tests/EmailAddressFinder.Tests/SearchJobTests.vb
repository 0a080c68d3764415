' Jobs 1, 2 and 6: the search engine search (one keyword with the advanced boxes; the keyword list); pause, resume, stop and closing the window while it runs.
Public Class SearchJobTests
    ''' <summary>
    ''' The six pages are served instead of the real sites. The pipes and plumbers pages hold
    ''' "plumber", "london" or "paris", "contact us" and no "jobs". The other three each miss one of
    ''' these, and none of their addresses appears in the expected rows.
    ''' </summary>
    <Fact>
    Public Sub OneKeywordSearchFillsTheGridFromTheSitesOfTheResultPages()
        ' These are filled inside the UI run and checked only after it returns, so a failed
        ' assertion cannot leave the window open.
        Dim rows As String() = Nothing, found = "", done = "", links = "", seen As String() = Nothing, maxMsg = "", doneMsg = "", resultPages = 0
        Using web As New Web()
            web.Page("http://www.nophrase.example/p.html", Page("No phrase", "plumber paris x@nophrase.example"))
            ' The relative link to /staff.html is followed because "follow found URLs" is checked.
            ' That is why the staff row's reference column holds team.html rather than the search
            ' URL.
            web.Page("http://www.pipes.example/team.html", Page("Pipes", "plumber paris contact us team@pipes.example <a href=""/staff.html"">staff</a>"))
            web.Page("http://www.pipes.example/staff.html", Page("Staff", "boss@pipes.example call +33 1 45 67 89 10"))
            web.Page("http://www.plumbers.example/contact.html", Page("Plumbers", "plumber london contact us info@plumbers.example Tel +44 20 7946 0958"))
            web.Page("http://www.jobs.example/ads.html", Page("Jobs", "plumber london contact us jobs hr@jobs.example"))
            web.Page("http://www.berlin.example/x.html", Page("Berlin", "plumber berlin hello@berlin.example"))
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main, Sub(s) s.MaxThreads = 2)
                       ' Index 1 is the language that shows up as hl=fr in the expected query.
                       Ctl(main, "comboBoxEditLanguageList").SelectedIndex = 1
                       ' The advanced boxes end up in one query: "plumber" plus "london OR paris",
                       ' the quoted phrase as %22contact+us%22, and the excluded word as -jobs.
                       Ctl(main, "txtKeywordWithAtLeast").Text = "london paris"
                       Ctl(main, "txtKeywordExactPhrase").Text = "contact us"
                       Ctl(main, "txtKeywordWithoutWords").Text = "jobs"
                       Ctl(main, "checkEditSearchEngineFollowFoundURLs").Checked = True
                       ' A maximum of 3 links makes the first run end by reaching the maximum, so
                       ' its message is JobCompletedMSGMax.
                       Ctl(main, "cmbmaxnooflinks").Text = "3"
                       Ctl(main, "txtkeyword").Text = "plumber"
                       ' Enter in the keyword box starts the job just as btnstart does on the
                       ' second run.
                       PressKey(Ctl(main, "txtkeyword"), Keys.Enter)
                       Assert.True(WaitForJobEnd(main))
                       ' Both messages are built from the main window's own resource texts, so
                       ' they match whatever language it runs in.
                       rows = GridRows(main) : maxMsg = Ctl(main, "Success") & ": " & Ctl(main, "JobCompletedMSGMax") : doneMsg = Ctl(main, "Success") & ": " & Ctl(main, "JobCompletedMSG")
                       found = Caption(main, "iStatusTotalExtractedEmail") : links = Caption(main, "iStatusTotalURL") : done = Caption(main, "iStatusTotalURLDone")
                       ' Fewer sites than the maximum: as many result pages are read as the maximum asks for.
                       Ctl(main, "cmbmaxnooflinks").Text = "5"
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main))
                       ' Seen holds the messages of both runs. Only GET requests to the search URL
                       ' are counted as result pages.
                       seen = Modals.Seen.ToArray() : resultPages = web.Requests.Count(Function(r) r.StartsWith("GET http://www.google.com/search"))
                   End Sub)
        End Using
        ' This is the expected reference for addresses found directly on a result site: the search
        ' page with num=100 and start=0.
        Dim result = "http://www.google.com/search?q=plumber+london+OR+paris+%22contact+us%22+-jobs&hl=fr&num=100&start=0"
        Assert.Equal(String.Join(vbLf, {"boss@pipes.example|http://www.pipes.example/staff.html|Staff|pipes.example|SearchEngine|http://www.pipes.example/team.html|+33 1 45 67 89 10",
                      "info@plumbers.example|http://www.plumbers.example/contact.html|Plumbers|plumbers.example|SearchEngine|" & result & "|+44 20 7946 0958",
                      "team@pipes.example|http://www.pipes.example/team.html|Pipes|pipes.example|SearchEngine|" & result & "|"}), String.Join(vbLf, rows))
        ' The three URLs are team.html, staff.html and contact.html; the pages that do not match
        ' are not counted.
        Assert.Equal({"3 e-mail addresses found", "3 URLs found", "3 URLs done"}, {found, links, done})
        ' The first run ends at the maximum and the second ends because it runs out of sites.
        Assert.Equal({maxMsg, doneMsg}, seen)
        ' The first run reads one result page; the second, with a maximum of 5 and fewer sites
        ' than that, reads five.
        Assert.Equal(1 + 5, resultPages)
    End Sub

    <Fact>
    Public Sub KeywordListSearchesEachLine()
        Dim rows As String() = Nothing, memoOn As Boolean, keywordOff As Boolean
        Using web As New Web()
            web.Page("http://roof.example/a.html", Page("Roof", "roofer a@roof.example"))
            web.Page("http://bake.example/b.html", Page("Bake", "baker b@bake.example"))
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main)
                       ' Index 3 is the engine whose results URL appears in the expected
                       ' references.
                       Ctl(main, "SearchEngineList").SelectedIndex = 3
                       Ctl(main, "checkEditSearchUsingKeywordList").Checked = True
                       ' Read before typing: checking the list option must enable the memo and
                       ' disable the single keyword box.
                       memoOn = Ctl(main, "memoKeywordList").Enabled : keywordOff = Not Ctl(main, "txtkeyword").Enabled
                       ' Each line is searched on its own, so each row's reference carries its own
                       ' keyword.
                       Ctl(main, "memoKeywordList").Text = "roofer" & vbCrLf & "baker"
                       Ctl(main, "cmbmaxnooflinks").Text = "2"
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main))
                       rows = GridRows(main)
                   End Sub)
        End Using
        ' {0} is filled with each keyword in turn, for example q=roofer for the roof row.
        Dim result = "http://www.altavista.com/web/results?itag=ody&q={0}&FORM=QBRE&count=1000&b=0"
        Assert.True(memoOn And keywordOff)
        Assert.Equal({"a@roof.example|http://roof.example/a.html|Roof|roof.example|SearchEngine|" & String.Format(result, "roofer") & "|",
                      "b@bake.example|http://bake.example/b.html|Bake|bake.example|SearchEngine|" & String.Format(result, "baker") & "|"}, rows)
    End Sub

    ''' <summary>Twenty sites with a "widget" page each, one address per site.</summary>
    Private Shared Sub Widgets(web As Web)
        ' Twenty sites, numbered 10 to 29, give twenty addresses. A stopped job must therefore end
        ' with at most 19 rows.
        For i = 10 To 29
            web.Page("http://site" & i & ".example/p.html", Page("W", "widget w" & i & "@site" & i & ".example"))
        Next
    End Sub

    <Fact>
    Public Sub PauseHoldsTheJobResumeGoesOnStopEndsIt()
        Dim paused, held, resumed, stopped As Integer, caption = "", seen As String() = Nothing
        Using web As New Web()
            Widgets(web)
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       StartSearchOnePageAtATime(main, web, "widget")
                       ' At least two rows are waited for, so the pause lands in the middle of the
                       ' job.
                       Assert.True(Pump(Function() GridColumn(main, 0).Length >= 2))
                       Click(main, "btnPause")
                       ' Read right after pausing: the start button's caption must read Resume.
                       caption = Ctl(main, "btnstart").Caption
                       ' The counts taken at 1 s and 2.5 s after pausing must be equal, proving
                       ' that no rows arrive while paused.
                       Later(1000, Sub() paused = GridColumn(main, 0).Length)
                       Later(2500, Sub()
                                       held = GridColumn(main, 0).Length
                                       ' Pressing start while paused resumes the job.
                                       Click(main, "btnstart")
                                   End Sub)
                       ' held > 0 shows the 2.5 s callback has run. The count must then rise by at
                       ' least two rows after resuming.
                       Assert.True(Pump(Function() held > 0 AndAlso GridColumn(main, 0).Length > held + 1))
                       Click(main, "btnstop")
                       Assert.True(WaitForJobEnd(main))
                       ' resumed = held + 2 is the smallest count the stop can leave, given the
                       ' wait above. For example, held 4 allows stopped from 6 to 19.
                       resumed = held + 2 : stopped = GridColumn(main, 0).Length : seen = Modals.Seen.ToArray()
                       ' After another second the count must not change, so the stop really ended
                       ' the work.
                       Pump(1000)
                       Assert.Equal(stopped, GridColumn(main, 0).Length)
                   End Sub)
        End Using
        Assert.Equal(Res("Resume"), caption)
        Assert.Equal(paused, held)
        Assert.InRange(stopped, resumed, 19)
        ' Only the cancellation message is expected, with no job-done message.
        Assert.Equal({Res("JobStopedTile") & ": " & Res("JobCancelled")}, seen)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowWhileAJobRunsAsksThenStopsIt()
        Dim keptOpen, keptOnCancel, closed As Boolean, before, after As Integer, seen As String() = Nothing
        Using web As New Web()
            Widgets(web)
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       StartSearchOnePageAtATime(main, web, "widget")
                       Assert.True(Pump(Function() GridColumn(main, 0).Length >= 1))
                       ' Answering No to the stop question keeps the window open. Rows keep
                       ' arriving, which keptOpen checks.
                       Modals.Answers.Enqueue(DialogResult.No)
                       main.Close()
                       Dim n = GridColumn(main, 0).Length
                       keptOpen = main.Visible AndAlso Pump(Function() GridColumn(main, 0).Length > n)
                       ' With edition 1, Yes opens a save dialog, recorded as DialogForm and
                       ' cancelled. The window must stay, and the job must still be running.
                       Licensed(main) : Modals.Answers.Enqueue(DialogResult.Yes)
                       main.Close() ' Yes, then Save As cancelled
                       keptOnCancel = Not main.IsDisposed AndAlso CBool(Ctl(main, "jobInProgress"))
                       ' With edition 0, Yes is followed by the notice that unsaved data will be
                       ' lost. The queued No is the second answer, and the window must still
                       ' close.
                       Licensed(main, 0) : Modals.Answers.Enqueue(DialogResult.Yes) : Modals.Answers.Enqueue(DialogResult.No)
                       main.Close()
                       closed = main.IsDisposed
                       ' The request counts 1 s and 2.5 s after closing must match, showing that
                       ' no more pages are fetched.
                       Pump(1000) : before = web.Requests.Length : Pump(1500) : after = web.Requests.Length
                       seen = Modals.Seen.ToArray()
                   End Sub)
        End Using
        Dim ask = Res("StopAllJobTitle") & ": " & String.Format(Res("BeforeCloseStopSending"), "EmailAddressFinder")
        Assert.True(keptOpen)
        Assert.True(keptOnCancel)
        Assert.True(closed)
        Assert.Equal(before, after)
        ' In order: the refused question, the question with the cancelled save, the save dialog,
        ' the final question, then the notice.
        Assert.Equal({ask, ask, "DialogForm", ask, Res("FeatureNotAvailalbeTitle") & ": " & Res("UnsaveDataWillBeLost")}, seen)
    End Sub
End Class
