' Job 11: profiles (New, Open, Save, Save As, recent files, auto-save); the trial edition stops where the code stops it.
Public Class ProfileTests
    ''' <summary>
    ''' The text before the first "|" of each row from GridRows, the address field in the row format
    ''' these tests use.
    ''' </summary>
    Private Shared Function Addresses(main As Form) As String()
        Return GridRows(main).Select(Function(r) r.Split("|"c)(0)).ToArray()
    End Function

    ''' <summary>
    ''' The recent file list in its own order; the tests expect the newest file at index 0.
    ''' </summary>
    Private Shared Function Recent(main As Form) As String()
        Return CType(Ctl(main, "liMostRecentFiles").Strings, IEnumerable(Of String)).ToArray()
    End Function

    ''' <summary>
    ''' Runs Save As through the dialog, then New, then reopens from the recent list, then Save.
    ''' Save writes to the open profile without a dialog, so Seen holds a single DialogForm and the
    ''' title ends with " - " and the path.
    ''' </summary>
    <Fact>
    Public Sub SaveAsNewOpenFromTheRecentListAndSave()
        Dim file = NewFile("shops.eaf"), afterNew = -1, reopened As String() = Nothing, keyword = "", recentList As String() = Nothing, title = "", seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain())
                   Ctl(main, "txtkeyword").Text = "plumber"
                   ' Row fields are separated by "|"; after reopening, the expected row repeats
                   ' the URL in the third field where "X" was written.
                   AddRows(main, "a@x.test|http://x.test/|X|x.test|g1||555 1234")
                   Modals.Path = file
                   Click(main, "iSaveProfileAs")
                   ' The keyword is cleared after New, so only reopening can bring "plumber" back.
                   Click(main, "iFileNew") : afterNew = Ctl(main, "gridViewEmailList").RowCount : Ctl(main, "txtkeyword").Text = ""
                   Ctl(main, "liMostRecentFiles").PerformListItemClick(0)
                   reopened = GridRows(main) : keyword = Ctl(main, "txtkeyword").Text : recentList = Recent(main)
                   AddRows(main, "b@x.test")
                   Click(main, "iSaveProfile") : title = main.Text
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal(0, afterNew)
        Assert.Equal({"a@x.test|http://x.test/|http://x.test/|x.test|g1||555 1234"}, reopened)
        Assert.Equal("plumber", keyword)
        Assert.Equal(file, recentList(0))
        Assert.EndsWith(" - " & file, title)
        Assert.Equal({"DialogForm"}, seen)
        ' (?s) lets .* span line breaks, so the file must hold both addresses, a before b.
        Assert.Matches("(?s)a@x\.test.*b@x\.test", IO.File.ReadAllText(file))
    End Sub

    ''' <summary>
    ''' fill(True) sets every listed field, and fill(False) resets them after New, so state matches
    ''' only if opening restores each one.
    ''' </summary>
    <Fact>
    Public Sub ARoundTripKeepsEverySearchFieldAndTheAddressColumns()
        Dim file = NewFile("all.eaf"), before As String() = Nothing, after As String() = Nothing, rowsBefore As String() = Nothing, rowsAfter As String() = Nothing
        Dim names = {"memoKeywordList", "txtkeyword", "txtKeywordWithAtLeast", "txtKeywordExactPhrase", "txtKeywordWithoutWords", "cbStartURLSpecificPage",
                     "memoEditURLList", "txtFirstNumber", "txtStepSize", "txtTotalPages", "cmbmaxnooflinks", "comboBoxEditMaxURLStart"}
        Dim indexes = {"SearchEngineList", "radioGroupSearchOptions", "cbLeadingZeros", "radioGroupUrlType"}
        Dim checks = {"checkEditSearchUsingKeywordList", "checkEditSearchEngineFollowFoundURLs", "checkEditFollowFoundURLsSpecificPage", "checkEditPhone2"}
        ' Each control becomes "name=value" in a fixed order (texts, then selected indexes, then
        ' check states), so the arrays compare position by position.
        Dim state = Function(main As Form) names.Select(Function(n) n & "=" & CStr(Ctl(main, n).Text)).
                        Concat(indexes.Select(Function(n) n & "=" & CStr(Ctl(main, n).SelectedIndex))).
                        Concat(checks.Select(Function(n) n & "=" & CStr(Ctl(main, n).Checked))).ToArray()
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain(), 2)
                   Dim fill = Sub(value As Boolean)
                                  For Each n In names
                                      ' Fields with "Max" or "max" get "7" or "1"; txtFirstNumber,
                                      ' txtStepSize and txtTotalPages get "7" or ""; the rest get
                                      ' their name plus " value", or "". For example,
                                      ' cmbmaxnooflinks is "7" then "1", and memoKeywordList is
                                      ' "memoKeywordList value" then "".
                                      Ctl(main, n).Text = If(n.Contains("Max") OrElse n.Contains("max"), If(value, "7", "1"), If(Not value, "", If(n.StartsWith("txtF") OrElse n.StartsWith("txtS") OrElse n.StartsWith("txtT"), "7", n & " value")))
                                  Next
                                  For Each n In indexes
                                      Ctl(main, n).SelectedIndex = If(value, 1, 0)
                                  Next
                                  For Each n In checks
                                      Ctl(main, n).Checked = value
                                  Next
                              End Sub
                   fill(True)
                   AddRows(main, "a@x.test|http://x.test/a|Title A|x.test|g1|ref|555 1234", "b@y.test|http://y.test/|Title B|y.test|||")
                   before = state(main) : rowsBefore = GridRows(main)
                   Modals.Path = file : Click(main, "iSaveProfileAs")
                   Click(main, "iFileNew") : fill(False)
                   ' Modals.Path still holds file, so the open dialog answers with the profile
                   ' saved above.
                   Click(main, "iOpenFile")
                   after = state(main) : rowsAfter = GridRows(main)
               End Sub)
        Assert.Equal(before, after)
        ' Fields 2 and 5 are left out of the row comparison; for the first row these are "Title A"
        ' and "ref".
        Dim columns = Function(r As String) String.Join("|", r.Split("|"c).Where(Function(v, i) i <> 2 AndAlso i <> 5))
        Assert.Equal(rowsBefore.Select(columns), rowsAfter.Select(columns))
    End Sub

    ''' <summary>
    ''' Seen order: the prompt on New (Cancel), the prompt on Open (Cancel), the Save As dialog, the
    ''' prompt on New (Yes), the failed save's error naming gone.eaf, and the prompt on New (No)
    ''' that finally clears the list.
    ''' </summary>
    <Fact>
    Public Sub UnsavedChangesAreAskedAboutBeforeNewAndOpen()
        Dim file = NewFile("gone.eaf"), afterCancel = 0, afterOpenCancel = 0, afterFailedSave = 0, afterNo = -1, seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain())
                   AddRows(main, "a@x.test")
                   SetMember(main, "IfDirty", True)
                   Modals.Answers.Enqueue(DialogResult.Cancel)
                   Click(main, "iFileNew") : afterCancel = Ctl(main, "gridViewEmailList").RowCount
                   Modals.Answers.Enqueue(DialogResult.Cancel)
                   Click(main, "iOpenFile") : afterOpenCancel = Ctl(main, "gridViewEmailList").RowCount
                   ' Yes, but the profile's folder is gone, so the save fails and the list stays.
                   Modals.Path = file : Click(main, "iSaveProfileAs")
                   ' Deleting the folder makes the Yes save below fail; IfDirty is set again after
                   ' the Save As so that New prompts once more.
                   Directory.Delete(Path.GetDirectoryName(file), True) : SetMember(main, "IfDirty", True)
                   Modals.Answers.Enqueue(DialogResult.Yes)
                   Click(main, "iFileNew") : afterFailedSave = Ctl(main, "gridViewEmailList").RowCount
                   Modals.Answers.Enqueue(DialogResult.No)
                   Click(main, "iFileNew") : afterNo = Ctl(main, "gridViewEmailList").RowCount
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal({1, 1, 1, 0}, {afterCancel, afterOpenCancel, afterFailedSave, afterNo})
        Assert.Equal(6, seen.Length)
        Assert.All({seen(0), seen(1), seen(3), seen(5)}, Sub(s) Assert.EndsWith("The profile has changed. Do you want to save the changes?", s))
        Assert.Equal("DialogForm", seen(2))
        Assert.Contains("gone.eaf", seen(4))
    End Sub

    <Fact>
    Public Sub AProfileThatCannotBeReadIsReportedAndLeavesTheRecentList()
        Dim file = NewFile("broken.eaf"), seen As String() = Nothing, recentList As String() = Nothing, title = ""
        IO.File.WriteAllText(file, "<not a profile")
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain())
                   ' Puts the unreadable file at the top of the recent list through the program's
                   ' own method, so the click below opens it.
                   CallMember(main, "AddToMostRecentFiles", file, Ctl(main, "liMostRecentFiles"))
                   Ctl(main, "liMostRecentFiles").PerformListItemClick(0)
                   seen = Modals.Seen.ToArray() : recentList = Recent(main) : title = main.Text
               End Sub)
        Assert.Single(seen)
        Assert.StartsWith("Open profile: The profile could not be opened:", seen(0))
        ' The failed open must drop the file from the recent list and leave the title unchanged.
        Assert.DoesNotContain(file, recentList)
        Assert.DoesNotContain("broken", title)
    End Sub

    <Fact>
    Public Sub TheRecentListIsKeptFromOneRunToTheNextNewestFirst()
        Dim first = NewFile("first.eaf"), second = NewFile("second.eaf"), recentList As String() = Nothing
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain())
                   Modals.Path = first : Click(main, "iSaveProfileAs")
                   Modals.Path = second : Click(main, "iSaveProfileAs")
                   Click(main, "iFileExit")
                   Assert.True(main.IsDisposed)
                   recentList = Recent(OpenMain())
               End Sub)
        ' Only the first two entries are checked: second, saved last, must come first.
        Assert.Equal({second, first}, recentList.Take(2))
    End Sub

    <Fact>
    Public Sub AutoSaveWritesTheOpenProfileOnlyBehindTheGate()
        Dim file = NewFile("auto.eaf"), trialTick = "", licensedTick = "", interval = 0, enabled = False
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain())
                   Web.Settings(main, Sub(s)
                                          s.AutoSave = True : s.AutoSaveFreqency = 4
                                      End Sub)
                   Modals.Path = file : Click(main, "iSaveProfileAs")
                   Dim timer = CType(Ctl(main, "timerAutoSave"), Timer)
                   interval = timer.Interval : enabled = timer.Enabled
                   AddRows(main, "late@x.test")
                   ' OnTick is protected, so CallMember raises it by reflection at once instead of
                   ' waiting for the interval. The file is read after one tick under
                   ' Licensed(main, 0) and one under Licensed(main, 1), and only the second may
                   ' contain the row added after the Save As.
                   Licensed(main, 0) : CallMember(timer, "OnTick", EventArgs.Empty) : trialTick = IO.File.ReadAllText(file)
                   Licensed(main, 1) : CallMember(timer, "OnTick", EventArgs.Empty) : licensedTick = IO.File.ReadAllText(file)
               End Sub)
        ' The frequency setting 4 is expected to give 25 minutes: 25 * 60000 = 1,500,000 ms.
        Assert.Equal(25 * 60000, interval)
        Assert.True(enabled)
        Assert.DoesNotContain("late@x.test", trialTick)
        Assert.Contains("late@x.test", licensedTick)
    End Sub

    ''' <summary>
    ''' A profile is first saved while licensed. Then, under Licensed(main, 0), Save As, Save and
    ''' the recent item each show only the feature dialog, closed by Modals with the default answer.
    ''' No trial.eaf is written, and the keyword stays empty, so known.eaf was not opened.
    ''' </summary>
    <Fact>
    Public Sub TheTrialEditionCannotSaveOrOpenARecentProfile()
        Dim file = NewFile("trial.eaf"), seen As String() = Nothing, keyword = ""
        Dim known = NewFile("known.eaf")
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain())
                   Ctl(main, "txtkeyword").Text = "known"
                   Modals.Path = known : Click(main, "iSaveProfileAs")
                   ' Seen is cleared here so that only the three trial attempts are counted.
                   Licensed(main, 0) : Ctl(main, "txtkeyword").Text = "" : Modals.Seen.Clear()
                   Modals.Path = file
                   Click(main, "iSaveProfileAs") : Click(main, "iSaveProfile")
                   Ctl(main, "liMostRecentFiles").PerformListItemClick(0)
                   seen = Modals.Seen.ToArray() : keyword = Ctl(main, "txtkeyword").Text
               End Sub)
        Assert.Equal({"dlgProgramFeatureOptions", "dlgProgramFeatureOptions", "dlgProgramFeatureOptions"}, seen)
        Assert.False(IO.File.Exists(file))
        Assert.Equal("", keyword)
    End Sub
End Class
