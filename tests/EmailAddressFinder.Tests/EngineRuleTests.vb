' The rules the jobs rest on: each engine's result-page address, numbered links, the URL filter, the phrases
' to exclude, find-and-replace with the combine and base 64 options, stop and cancel.
Public Class EngineRuleTests
    <Fact>
    Public Sub EachEngineReadsItsOwnResultPageAddress()
        Dim refs As String() = Nothing
        Using web As New Web()
            web.Page("http://gadget.example/g.html", Page("G", "blue gadget g@gadget.example"))
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main)
                       Ctl(main, "txtkeyword").Text = "blue gadget"
                       ' One link at most per job. Each of the eight jobs adds one row, so column
                       ' 6 lists the result page address of each engine in run order.
                       Ctl(main, "cmbmaxnooflinks").Text = "1"
                       For Each engine In {0, 0, 1, 2, 3, 4, 5, 6}
                           Ctl(main, "SearchEngineList").SelectedIndex = engine
                           Click(main, "btnstart")
                           Assert.True(WaitForJobEnd(main))
                           Ctl(main, "comboBoxEditCountryListForGoogle").SelectedIndex = 13
                       Next
                       refs = GridColumn(main, 6)
                   End Sub)
        End Using
        ' Google, Yahoo, Bing, Altavista and Ask keep the space in blue gadget as it is, while
        ' Baidu and Dmoz send it as +.
        Assert.Equal({"http://www.google.com/search?q=blue gadget&hl=en&num=100&start=0",
                      "http://www.google.de/search?q=blue gadget&hl=en&num=100&start=0",
                      "http://search.yahoo.com/search?p=blue gadget&b=0",
                      "http://www.bing.com/search?q=blue gadget&FORM=QBRE&count=100&first=1&FORM=PERE",
                      "http://www.altavista.com/web/results?itag=ody&q=blue gadget&kgs=0&kls=0&nbq=100&stq=0",
                      "http://www.ask.com/web?q=blue gadget&qsrc=0&o=0&l=dir&page=1&jss=1",
                      "http://www.baidu.com/s?wd=blue+gadget&pn=0&usm=2",
                      "http://www.dmoz.org/search?q=blue+gadget&start=0&type=next&all=no&cat=all"}, refs)
    End Sub

    <Fact>
    Public Sub NumberedUrlListGivesEachLineTheNextNumberWithItsZeros()
        Dim urls As String() = Nothing, preview = ""
        Using web As New Web()
            ' a007.html and b004.html also exist. The rows can therefore show each line got only
            ' its own number.
            For Each p In {"a004", "b007", "a007", "b004"}
                web.Page("http://n.example/" & p & ".html", Page(p, p & "@n.example"))
            Next
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main)
                       Ctl(main, "xtraTabControlSearchOption").SelectedTabPageIndex = 1
                       Ctl(main, "radioGroupSearchOptions").SelectedIndex = 1
                       ' Both <N> and <n> mark where the number goes.
                       Ctl(main, "memoEditURLList").Text = "http://n.example/a<N>.html" & vbCrLf & "http://n.example/b<n>.html"
                       Ctl(main, "radioGroupUrlType").SelectedIndex = 1
                       Ctl(main, "cbLeadingZeros").SelectedIndex = 2
                       Ctl(main, "txtStepSize").Text = "3"
                       Ctl(main, "txtFirstNumber").Text = "4"
                       preview = Ctl(main, "textEdit1").Text
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main))
                       ' The URLs are sorted because the test does not fix the order in which the
                       ' two addresses are read.
                       urls = GridColumn(main, 1).OrderBy(Function(u) u).ToArray()
                   End Sub)
        End Using
        ' The preview shows only the first line's address. A trailing carriage return is trimmed
        ' before comparing.
        Assert.Equal("http://n.example/a004.html", preview.TrimEnd(ControlChars.Cr))
        Assert.Equal({"http://n.example/a004.html", "http://n.example/b007.html"}, urls)
    End Sub

    <Fact>
    Public Sub UrlFilterKeepsOnlyOrDropsTheAddressesHoldingItsWords()
        Dim kept As Boolean() = Nothing, rows As String() = Nothing
        Using web As New Web()
            web.Page("http://www.shop.example/a.html", Page("S", "lamp s@shop.example"))
            web.Page("http://blog.example/b.html", Page("B", "lamp b@blog.example"))
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       Dim can = Function(u As String) CBool(CallMember(main, "canAddTheURL", u))
                       Dim k As New List(Of Boolean)
                       web.Use(main, Sub(s)
                                         s.UseURLFilter = True : s.UseContainOnlyURL = True
                                         s.ContainOnlyURLList.AddRange({"", " Shop "}) : s.DoNotContainURLList.Add("blog")
                                     End Sub)
                       ' With contain-only on, SHOP matches shop in any case. blog.example/shop
                       ' passes because it holds shop, although blog is on the do-not-contain
                       ' list. other.example holds no listed word and is refused.
                       k.AddRange({can("http://www.SHOP.example/x"), can("http://blog.example/shop"), can("http://other.example/")})
                       Ctl(main, "txtkeyword").Text = "lamp"
                       Click(main, "btnstart")
                       Assert.True(WaitForJobEnd(main))
                       rows = GridColumn(main, 0)
                       GetMember(main, "mySetting").UseContainOnlyURL = False
                       ' With contain-only off, the do-not-contain list decides. shop and other
                       ' pass, and BLOG.example is refused whatever its case.
                       k.AddRange({can("http://www.shop.example/"), can("http://BLOG.example/"), can("http://other.example/")})
                       GetMember(main, "mySetting").UseURLFilter = False
                       ' With the URL filter off, any address passes, blog included.
                       k.Add(can("http://blog.example/"))
                       kept = k.ToArray()
                   End Sub)
        End Using
        Assert.Equal({True, True, False, True, False, True, True}, kept)
        ' Both pages hold lamp, yet only the shop page's address is found while contain-only is
        ' on.
        Assert.Equal({"s@shop.example"}, rows)
    End Sub

    ''' <summary>Extracts the addresses of files through the Tools menu; returns when the job's closing message is seen.</summary>
    Private Shared Sub ExtractFiles(main As Form, ParamArray files As String())
        ' The count is taken before the click, so the wait holds across several extractions on one
        ' form. Each extraction is awaited until two more modal texts appear.
        Dim n = Modals.Seen.Count
        ' Each file name is put in double quotes, and the names are separated by spaces.
        Modals.Path = String.Join(" ", files.Select(Function(f) """" & f & """"))
        Click(main, "iToolExtractEmailsFromFile")
        Assert.True(Pump(Function() Modals.Seen.Count >= n + 2))
    End Sub

    Private Shared Function TempFile(text As String) As String
        ' Path.GetTempFileName creates an empty file with a unique name. The callers delete it
        ' once done.
        Dim f = Path.GetTempFileName()
        File.WriteAllText(f, text)
        Return f
    End Function

    <Fact>
    Public Sub PhrasesToExcludeLeaveOutTheirAddressesOnlyWhileOn()
        Dim f = TempFile("noreply@a.example NOREPLY-team@b.example sales@c.example"), first As String() = Nothing, all As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Web.Settings(main, Sub(s)
                                          s.UseEmailAddressPhrases = True
                                          s.EmailAddressPhraseList.AddRange({" ", "NoReply"})
                                      End Sub)
                   ExtractFiles(main, f)
                   first = GridColumn(main, 0)
                   ' With the option off, a second extraction of the same file brings in the two
                   ' addresses left out before. all lists each address once.
                   GetMember(main, "mySetting").UseEmailAddressPhrases = False
                   ExtractFiles(main, f)
                   all = GridColumn(main, 0).OrderBy(Function(a) a).ToArray()
               End Sub)
        File.Delete(f)
        Assert.Equal({"sales@c.example"}, first)
        Assert.Equal({"noreply@a.example", "NOREPLY-team@b.example", "sales@c.example"}, all)
    End Sub

    <Fact>
    Public Sub FindAndReplaceCombineAndBase64BringHiddenAddressesOut()
        ' The file hides addresses four ways: [at] for @, [at] with [dot], quoted parts joined
        ' with +, and Base 64 text in an attribute.
        Dim f = TempFile("info [at] shop.example mail [at] x [dot] example ""hi"" + ""@"" + ""shop.example"" " &
                         "<b data=""YjY0QHNob3AuZXhhbXBsZQ==""></b>"), found As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Web.Settings(main, Sub(s)
                                          s.AddHTMlToReplaceBY(New EmailAddressFinder.HTMLSourceToReplace(" [at] ", "@", True))
                                          ' This [dot] rule is added with False as its last
                                          ' argument. No address from mail [at] x [dot] example is
                                          ' among the results.
                                          s.AddHTMlToReplaceBY(New EmailAddressFinder.HTMLSourceToReplace(" [dot] ", ".", False))
                                          s.CombinePlusSign = True : s.Translate64Bits = True
                                      End Sub)
                   ExtractFiles(main, f)
                   found = GridColumn(main, 0).OrderBy(Function(a) a).ToArray()
               End Sub)
        File.Delete(f)
        Assert.Equal({"b64@shop.example", "hi@shop.example", "info@shop.example"}, found)
    End Sub

    <Fact>
    Public Sub StopWhilePausedEndsTheJobAndLeavesNoCancelToTheNextJobs()
        Dim stopped, total As Integer, links = "", seen As String() = Nothing
        Using web As New Web()
            For i = 1 To 6
                ' Each of the six pages holds kettle, its own address and two links on its own
                ' host.
                web.Page("http://s" & i & ".example/p.html", Page("S", "kettle k" & i & "@s" & i & ".example <a href=""/a.html"">a</a><a href=""/b.html"">b</a>"))
            Next
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       StartSearchOnePageAtATime(main, web, "kettle")
                       Assert.True(Pump(Function() GridColumn(main, 0).Length >= 1))
                       Click(main, "btnPause")
                       ' Stop is clicked half a second after Pause, so the job is ended while
                       ' paused.
                       Later(500, Sub() Click(main, "btnstop"))
                       Assert.True(WaitForJobEnd(main))
                       stopped = GridColumn(main, 0).Length
                       ' Only texts holding a colon, the title-and-message form, are counted. The
                       ' dlgURLAddress text has none.
                       Dim messages = Function() Modals.Seen.Where(Function(m) m.Contains(":")).ToArray()
                       ReadLinksOf(main, "http://s1.example/p.html")
                       Assert.True(Pump(Function() messages().Length = 2))
                       links = Caption(main, "iStatusTotalURL")
                       Click(main, "btnstart")
                       Assert.True(Pump(Function() messages().Length = 3, 60000))
                       total = GridColumn(main, 0).Length : seen = messages()
                   End Sub)
        End Using
        ' The job is stopped soon after its first row, at a point the test does not fix, so only a
        ' range of 1 to 3 rows is checked.
        Assert.InRange(stopped, 1, 3)
        ' Reading s1's links counts its two, /a.html and /b.html. The cancel did not cut this job
        ' short.
        Assert.Equal(String.Format(Res("TotalNumberOfFoundLink"), 2), links)
        ' The stopped job's rows stay, and the new search finds all six pages' addresses. No
        ' cancel carried over to it.
        Assert.Equal(stopped + 6, total)
        Dim done = Res("Success") & ": " & Res("JobCompletedMSG")
        ' Only the first job reports a cancel. The link reading and the new search both end with
        ' success.
        Assert.Equal({Res("JobStopedTile") & ": " & Res("JobCancelled"), done, done}, seen)
    End Sub

    <Fact>
    Public Sub CancelOfAFileImportStopsAfterTheFileBeingRead()
        Dim f1 = TempFile("f@files.example"), f2 = TempFile("o@files.example"), found As String() = Nothing, seen = ""
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Web.Settings(main)
                   SetMember(main, "savingIsInProgress", True) ' a profile being saved holds the import before its first file
                   Modals.Path = """" & f1 & """ """ & f2 & """"
                   Click(main, "iToolExtractEmailsFromFile")
                   ' The first modal text is recorded while the import is held, and Cancel is
                   ' clicked at that point.
                   Assert.True(Pump(Function() Modals.Seen.Count = 1))
                   Click(main, "ibtnImportCancel")
                   ' Clearing the flag releases the import. It reads f1, then stops before f2.
                   SetMember(main, "savingIsInProgress", False)
                   Assert.True(Pump(Function() Modals.Seen.Count = 2))
                   found = GridColumn(main, 0) : seen = Modals.Seen(1)
               End Sub)
        File.Delete(f1) : File.Delete(f2)
        Assert.Equal({"f@files.example"}, found)
        Assert.Equal(Res("JobDone") & ": " & String.Format(Res("ImportCompliteted"), 1), seen)
    End Sub
End Class
