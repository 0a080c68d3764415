' Jobs 3, 4, 5 and 9: the start page crawl, the URL list, numbered pages and reading one web site's links.
Public Class CrawlJobTests
    <Fact>
    Public Sub StartPageIsReadAloneThenCrawledWithPhonesUpToTheMaximumURLs()
        Dim first As String() = Nothing, rows As String() = Nothing, seen As String() = Nothing, msgs As String() = Nothing
        Using web As New Web()
            web.Page("http://www.start.example/index.html", Page("Start", "a@start.example +1 415 555 2671 <a href=""one.html"">1</a><a href=""/two.html"">2</a><a href=""http://www.start.example/three.html"">3</a>"))
            For Each n In {"one", "two", "three"}
                web.Page("http://www.start.example/" & n & ".html", Page(n, n & "@start.example 030 1234 5678"))
            Next
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main, Sub(s) s.MaxThreads = 1)
                       Ctl(main, "xtraTabControlSearchOption").SelectedTabPageIndex = 1
                       Ctl(main, "cbStartURLSpecificPage").Text = "http://www.start.example/index.html"
                       ' Enter in the start URL box runs a job on this page alone. first holds its
                       ' one address with an empty phone column, since checkEditPhone2 is still
                       ' off.
                       PressKey(Ctl(main, "cbStartURLSpecificPage"), Keys.Enter)
                       Assert.True(WaitForJobEnd(main))
                       first = GridRows(main)
                       Ctl(main, "checkEditFollowFoundURLsSpecificPage").Checked = True
                       Ctl(main, "checkEditPhone2").Checked = True
                       ' With links followed, phones on and at most 2 URLs, the second job reads
                       ' one.html and two.html after the start page and never three.html.
                       Ctl(main, "comboBoxEditMaxURLStart").Text = "2"
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main))
                       rows = GridRows(main) : seen = Modals.Seen.ToArray()
                       msgs = {Ctl(main, "Success") & ": " & Ctl(main, "JobCompletedMSG"), Ctl(main, "Success") & ": " & Ctl(main, "JobCompletedMSGMax")}
                   End Sub)
        End Using
        Dim start = "http://www.start.example/index.html"
        Assert.Equal({"a@start.example|" & start & "|Start|start.example|SpecificWebPage|" & start & "|"}, first)
        ' The first job's row stays in the grid. The start page's address comes back as a new row,
        ' now carrying its phone, and every row's reference column names the start page.
        Assert.Equal(String.Join(vbLf, {first(0), first(0) & "+1 415 555 2671",
                      "one@start.example|http://www.start.example/one.html|one|start.example|SpecificWebPage|" & start & "|030 1234 5678",
                      "two@start.example|http://www.start.example/two.html|two|start.example|SpecificWebPage|" & start & "|030 1234 5678"}), String.Join(vbLf, rows))
        ' The first job reports the plain completion message, the second the maximum-reached one.
        Assert.Equal(msgs, seen)
    End Sub

    <Fact>
    Public Sub TheSettingsMaximumOfURLsEndsACrawlBelowTheMaximumURLsBox()
        Dim rows As String() = Nothing, seen As String() = Nothing, expected = ""
        Using web As New Web()
            web.Page("http://www.cap.example/index.html", Page("Start", "<a href=""one.html"">1</a><a href=""two.html"">2</a><a href=""three.html"">3</a>"))
            For Each n In {"one", "two", "three"}
                web.Page("http://www.cap.example/" & n & ".html", Page(n, n & "@cap.example"))
            Next
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main, Sub(s)
                                         s.MaxThreads = 1 : s.MaxinumURLToFound = 2
                                     End Sub)
                       Ctl(main, "xtraTabControlSearchOption").SelectedTabPageIndex = 1
                       Ctl(main, "cbStartURLSpecificPage").Text = "http://www.cap.example/index.html"
                       Ctl(main, "checkEditFollowFoundURLsSpecificPage").Checked = True
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main))
                       rows = GridColumn(main, 0)
                       expected = Ctl(main, "Success") & ": " & Ctl(main, "JobCompletedMSGMax")
                       ' A maximum URLs box left empty is reported, and the job ends.
                       Ctl(main, "comboBoxEditMaxURLStart").Text = ""
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main, 10000))
                       seen = Modals.Seen.ToArray()
                   End Sub)
        End Using
        Assert.Equal({"one@cap.example", "two@cap.example"}, rows)
        Assert.Equal(2, seen.Length)
        Assert.Equal(expected, seen(0))
        ' The second message matches the runtime's own FormatException text for Integer.Parse(""),
        ' so the check holds in any language. With seen at 2 entries, the job with the empty box
        ' gives no completion message.
        Assert.Equal(Res("Error") & ": " & Assert.Throws(Of FormatException)(Function() Integer.Parse("")).Message, seen(1))
    End Sub

    <Fact>
    Public Sub AStartPageOfOver200LinksStillHasTheLinksOfItsFirstFoundPageFollowed()
        Dim rows As String() = Nothing
        Using web As New Web()
            ' p1.html to p201.html push the start page past 200 links. Only the start page,
            ' p1.html and deep.html are set up here.
            web.Page("http://www.big.example/index.html", Page("Start", String.Concat(Enumerable.Range(1, 201).Select(Function(n) "<a href=""p" & n & ".html"">" & n & "</a>"))))
            web.Page("http://www.big.example/p1.html", Page("P1", "<a href=""deep.html"">deep</a>"))
            web.Page("http://www.big.example/deep.html", Page("Deep", "deep@big.example"))
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main, Sub(s) s.MaxThreads = 50)
                       Ctl(main, "xtraTabControlSearchOption").SelectedTabPageIndex = 1
                       Ctl(main, "cbStartURLSpecificPage").Text = "http://www.big.example/index.html"
                       Ctl(main, "checkEditFollowFoundURLsSpecificPage").Checked = True
                       ' 500 is well above the 202 addresses the pages name: 201 links plus
                       ' deep.html.
                       Ctl(main, "comboBoxEditMaxURLStart").Text = "500"
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main, 60000))
                       rows = GridColumn(main, 0)
                   End Sub)
        End Using
        Assert.Equal({"deep@big.example"}, rows)
    End Sub

    <Fact>
    Public Sub UrlListReadsEachAddress()
        Dim rows As String() = Nothing
        Using web As New Web()
            web.Page("http://list1.example/a.html", Page("A", "a@list1.example"))
            web.Page("http://list2.example/b/", Page("B", "b@list2.example"))
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main)
                       Ctl(main, "xtraTabControlSearchOption").SelectedTabPageIndex = 1
                       Ctl(main, "radioGroupSearchOptions").SelectedIndex = 1
                       ' The middle line, nowhere, is no address. The job goes past it and still
                       ' reads the third line.
                       Ctl(main, "memoEditURLList").Text = "http://list1.example/a.html" & vbCrLf & "nowhere" & vbCrLf & "http://list2.example/b/"
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main))
                       rows = GridRows(main)
                   End Sub)
        End Using
        ' In a URL list job each row's type is URLList, and its reference is the listed address
        ' itself.
        Assert.Equal({"a@list1.example|http://list1.example/a.html|A|list1.example|URLList|http://list1.example/a.html|",
                      "b@list2.example|http://list2.example/b/|B|list2.example|URLList|http://list2.example/b/|"}, rows)
    End Sub

    <Fact>
    Public Sub NumberedPagesFollowFirstNumberStepTotalAndLeadingZerosAsThePreviewShows()
        Dim rows As String() = Nothing, preview = ""
        Using web As New Web()
            ' page02.html to page08.html all exist, so only the chosen numbers decide which pages
            ' are read.
            For n = 2 To 8
                web.Page("http://num.example/page0" & n & ".html", Page("P" & n, "p" & n & "@num.example"))
            Next
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main)
                       Ctl(main, "xtraTabControlSearchOption").SelectedTabPageIndex = 1
                       Ctl(main, "cbStartURLSpecificPage").Text = "http://num.example/page<N>.html"
                       ' Numbered type with two-digit zeros, 3 pages, step 2 and first number 3
                       ' gives page03, page05 and page07. The preview shows the first of them.
                       Ctl(main, "radioGroupUrlType").SelectedIndex = 1
                       Ctl(main, "cbLeadingZeros").SelectedIndex = 1
                       Ctl(main, "txtTotalPages").Text = "3"
                       Ctl(main, "txtStepSize").Text = "2"
                       Ctl(main, "txtFirstNumber").Text = "3"
                       preview = Ctl(main, "textEdit1").Text
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main))
                       rows = GridRows(main)
                   End Sub)
        End Using
        Assert.Equal("http://num.example/page03.html", preview)
        Assert.Equal({3, 5, 7}.Select(Function(n) "p" & n & "@num.example|http://num.example/page0" & n & ".html|P" & n & "|num.example|NumberedURL|http://num.example/page0" & n & ".html|").ToArray(), rows)
    End Sub

    <Fact>
    Public Sub ReadingOneWebSiteCountsItsNewLinksInTheStatusBar()
        Dim links = "", expected = "", seen As String() = Nothing, ended = False
        Using web As New Web()
            web.Page("http://site.example/dir/index.html", Page("Site", "<a href=""/a.html"">a</a><a href=""b.html"">b</a><a href=""/dir/b.html"">b</a>" &
                     "<a href=""http://other.example/c.html"">c</a><a href=""mailto:x@site.example"">x</a>"))
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main)
                       ReadLinksOf(main, "http://site.example/dir/index.html")
                       expected = String.Format(CStr(Ctl(main, "TotalNumberOfFoundLink")), 3)
                       Pump(Function() Caption(main, "iStatusTotalURL") = expected, 20000)
                       ' A further second of pumping checks that the count stays at 3 rather than
                       ' passing through it on the way up.
                       Pump(1000)
                       links = Caption(main, "iStatusTotalURL")
                       ' Two modal texts are expected: the URL address dialog, then the success
                       ' message.
                       Assert.True(Pump(Function() Modals.Seen.Count = 2))
                       ' An address with no "http://" gives no base or host: the job ends at once.
                       ReadLinksOf(main, "www.site.example")
                       ' ended also needs jobInProgress to be false. This job adds the same two
                       ' modal texts as the first.
                       ended = Pump(Function() Modals.Seen.Count = 4, 10000) AndAlso Not CBool(Ctl(main, "jobInProgress"))
                       seen = Modals.Seen.ToArray()
                   End Sub)
        End Using
        Assert.Equal(expected, links)
        Assert.True(ended)
        Dim done = Res("Success") & ": " & Res("JobCompletedMSG")
        Assert.Equal({"dlgURLAddress", done, "dlgURLAddress", done}, seen)
    End Sub
End Class
