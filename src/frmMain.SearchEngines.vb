Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Threading
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Web

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm


    'used to display the number of extracted Ids

    'used to display the number of processed links

    ''' <summary>
    ''' Reset to False when operation starts. jobIsDone reads it to show JobCompletedMSGMax with an
    ''' exclamation icon instead of the normal completion message.
    ''' </summary>
    Dim maximunSetExtractionReached As Boolean

    'this boolean is used to check if the job is in progress
    'it is used later to check if we have an instance of 
    'the job running and to check before closing the software
    'when we have a job in progress we show a warning message


    ''' <summary>
    ''' Shared, so it holds one page at a time for the whole class. GetResponseCallback writes it
    ''' and then signals allDone.
    ''' </summary>
    Shared htmlCode As String
    ''' <summary>
    ''' Zeroed at the start of every run along with the other counters.
    ''' </summary>
    Dim processedURLs As Integer


    'For Bing results
    Private searchLinks As Dictionary(Of Int32, String)
    ''' <summary>
    ''' Navigated sets this to True and DocumentCompleted sets it back to False, so True means a
    ''' WebBrowser page has arrived but is not yet fully loaded.
    ''' </summary>
    Private navigationISInProgressBrowser As Boolean



    ''' <summary>
    ''' Indexes 0 and 1 use the plain google.com address. Higher indexes are resolved through
    ''' SearchEngineAddressByCountry.
    ''' </summary>
    Private comboBoxEditCountryListForGoogle As DevExpress.XtraEditors.ComboBoxEdit

    'This control will hold our log messages
    Private imageListBoxControlLog As DevExpress.XtraEditors.ImageListBoxControl
    ''' <summary>
    ''' Its Navigated and DocumentCompleted handlers keep navigationISInProgressBrowser in step with
    ''' page loads.
    ''' </summary>
    Private webBrowser1 As WebBrowser

    ''' <summary>
    ''' getsource calls Next on it without a check, so it must be assigned before the first
    ''' download.
    ''' </summary>
    Dim rand As Random

    ''' <summary>
    ''' getsource reads Count before anything else, so the list itself must exist. An empty list is
    ''' filled by InitUserAgents on first use.
    ''' </summary>
    Private useragents As List(Of String)

    ''' <summary>
    ''' Caption and message texts used by jobIsDone to reset the start button and report how the run
    ''' ended.
    ''' </summary>
    Private Start1 As String
    Private JobCompletedMSG As String
    Private JobCompletedMSGMax As String
    Private Success As String

#Region "Job methods"

    ''' <summary>
    ''' Runs one whole search job. For each engine, it turns the keyword box or each line of the
    ''' keyword list into paged result URLs in searchLinks, keyed from 0. It hands each batch to
    ''' link with the engine label, the required count and the keyword, then clears the batch.
    ''' Turning off the cross-thread check lets this method read and set controls directly. The
    ''' closing PauseJob and jobIsDone calls still go through Invoke, so they run on the form's
    ''' thread.
    ''' </summary>
    Public Sub operation()


        'Disable the cross thread 
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        ' Counters are zeroed on every run so the figures shown and the limit flag start fresh.
        ' The flag later decides which closing message jobIsDone shows.
        linkcount = 0
        idcount = 0
        procount = 0
        processedURLs = 0
        maximunSetExtractionReached = False
        foundEmail = New List(Of String)


        LoadSettings()


        'reset the result set
        Dim searchresultlink As String = Nothing
        ' Stays Nothing when the keyword-list option is on. Each list branch then builds its own
        ' keyword per line.
        Dim keyword As String = Nothing
        Dim searchnolink As String = Nothing

        If Not checkEditSearchUsingKeywordList.Checked Then
            keyword = GenerateSearchQuery(txtkeyword.Text)
            searchnolink = txtkeyword.Text
        End If

        Dim searchengine As String = ""

        'reset the containers
        searchLinks = New Dictionary(Of Int32, String)()

        ' Int32.Parse throws FormatException if the spin box holds anything other than digits and
        ' commas. The settings' maximum of URLs to visit bounds it.
        Dim totalSearchesRequired As Integer
        totalSearchesRequired = Math.Min(Int32.Parse(cmbmaxnooflinks.Text.Replace(",", "")), mySetting.MaxinumURLToFound)


        ' Stays 1 unless a keyword-list branch overwrites it with the number of lines. Only the
        ' fallback branch reads it.
        Dim noOfKeywordList As Integer = 1
        Dim totalSearchToPerform As Integer = TotalSearchToDO()
        Dim startindex As Integer = 0
        Dim searchEngineURL As String = ""
        Dim linkIndex As Integer = 0

        Select Case SearchEngineList.SelectedIndex

            Case EnumSearchEngine.Google
                searchengine = "Google.com"

                ' Indexes 0 and 1 both mean the default google.com address. Any other country
                ' index gives its own address, which also becomes the engine label passed to link.
                If comboBoxEditCountryListForGoogle.SelectedIndex = 0 OrElse comboBoxEditCountryListForGoogle.SelectedIndex = 1 Then
                    searchEngineURL = "http://www.google.com/"
                Else

                    Dim addressByCountry = New SearchEngineAddressByCountry()
                    searchEngineURL = addressByCountry.GetSearchEngineURL(comboBoxEditCountryListForGoogle.SelectedIndex, EnumSearchEngine.Google)
                    searchengine = searchEngineURL
                End If

                If checkEditSearchUsingKeywordList.Checked Then

                    Dim newline As Char() = {ControlChars.Lf}


                    Dim lines As String() = memoKeywordList.Text.Split(newline)
                    noOfKeywordList = lines.Length
                    ' Loop through the lines
                    For Each line As String In lines

                        'we will do the job for each 80 pages
                        For k As Integer = 0 To 80 - 1


                            ' Ten results per step: k = 0 gives start=0, k = 3 gives start=30, and
                            ' the last of 80 pages gives start=790.
                            startindex = k * 10

                            If startindex < 0 Then
                                startindex = 0
                            End If
                            searchresultlink = Nothing

                            searchresultlink = searchEngineURL + "search?q="

                            keyword = GenerateSearchQuery(line.Replace(vbCr, "").Replace(vbLf, ""))
                            searchresultlink += keyword

                            ' Asks for 100 results per page while start advances by 10, so
                            ' consecutive pages overlap.
                            searchresultlink += "&hl=" & GetSelectedLanguage() & "&num=100&start=" & startindex

                            searchLinks.Add(linkIndex, searchresultlink)
                            'increment our linkIndex
                            linkIndex += 1

                            'stop once we reached the required number of links
                            If linkIndex >= totalSearchesRequired Then
                                ' Stops filling this keyword's batch at the required count, e.g. a
                                ' count of 5 yields keys 0 to 4.
                                Exit For
                            End If
                        Next
                        link(searchengine, totalSearchesRequired, keyword)

                        'we sleep the process to give time to the job to finish extraction
                        Call Thread.Sleep(4000)
                        ' The 4-second pause and DoEvents run before the batch is cleared.
                        ' linkIndex and searchLinks then restart at zero, because Dictionary.Add
                        ' throws on a key that is already present.
                        System.Windows.Forms.Application.DoEvents()

                        linkIndex = 0
                        searchLinks.Clear()
                        linkcount = 0

                        If CancelJob Then
                            Exit For
                        End If
                    Next

                    If linkIndex < totalSearchesRequired Then
                        Exit Select
                    End If
                Else


                    ' Single-keyword Google path: up to 80 page URLs keyed by the page number j,
                    ' handed to link in one batch. The loop ends early at the required number of
                    ' pages or when CancelJob is set.
                    For j As Integer = 0 To 80 - 1

                        'reset the result set
                        searchresultlink = Nothing

                        ' Same stepping as the list branch: j = 1 gives start=10, j = 79 gives
                        ' start=790.
                        startindex = j * 10

                        If startindex < 0 Then
                            startindex = 0
                        End If


                        searchresultlink = searchEngineURL + "search?q="

                        searchresultlink += keyword

                        searchresultlink += "&hl=" & GetSelectedLanguage() & "&num=100&start=" & startindex

                        searchLinks.Add(j, searchresultlink)
                        linkIndex += 1

                        If linkIndex >= totalSearchesRequired OrElse CancelJob Then
                            Exit For
                        End If

                    Next

                    ' The raw text box value is passed here rather than the URL-ready keyword.
                    link(searchengine, totalSearchesRequired, searchnolink)
                End If

                Exit Select

            Case EnumSearchEngine.Yahoo
                searchengine = "Yahoo.com"

                totalSearchToPerform = 90

                ' Yahoo is always walked for 90 pages. In list mode the loop is page-outer and
                ' keyword-inner, so every keyword gets page j before any keyword gets page j + 1.
                For j As Integer = 0 To totalSearchToPerform - 1

                    'reset the result set

                    If j > 0 Then
                        ' Builds the offset by appending the digit 1 to j as text: j = 1 gives 11,
                        ' j = 5 gives 51, j = 12 gives 121. j = 0 keeps the starting value 0.
                        startindex = Int32.Parse(j.ToString() + "1")
                    End If
                    searchresultlink = Nothing

                    If CancelJob Then
                        Exit For
                    End If

                    If checkEditSearchUsingKeywordList.Checked Then


                        Dim newline As Char() = {ControlChars.Lf}


                        Dim lines As String() = memoKeywordList.Text.Split(newline)
                        noOfKeywordList = lines.Length
                        ' Loop through the lines
                        For Each line As String In lines

                            ' Each keyword yields one URL for the current page. It is sent to link
                            ' on its own and the batch is cleared right after, so the key is
                            ' always 0.
                            searchresultlink = "http://search.yahoo.com/search?p="
                            keyword = GenerateSearchQuery(line.Replace(vbCr, "").Replace(vbLf, ""))
                            searchresultlink += keyword
                            searchresultlink += "&b=" & startindex

                            If String.IsNullOrEmpty(searchresultlink) Then
                                searchresultlink = searchresultlink.Replace(vbCr, "")
                            End If

                            searchLinks.Add(linkIndex, searchresultlink)

                            linkIndex += 1

                            link(searchengine, totalSearchesRequired, keyword)
                            searchLinks.Clear()
                            linkIndex = 0
                            linkcount = 0

                            If CancelJob Then
                                Exit For
                            End If

                        Next

                        If linkIndex >= totalSearchesRequired Then
                            Exit Select
                        End If
                    Else
                        ' Single-keyword Yahoo path: one URL per page, sent to link immediately
                        ' and then cleared.
                        searchresultlink = "http://search.yahoo.com/search?p="
                        searchresultlink += keyword
                        searchresultlink += "&b=" & startindex

                        searchLinks.Add(0, searchresultlink)

                        link(searchengine, totalSearchesRequired, keyword)

                        searchLinks.Clear()

                    End If


                    If totalSearchToPerform = 1 Then
                        Exit For
                    End If


                Next

                Exit Select
            Case EnumSearchEngine.Bing

                searchengine = "Bing"
                searchEngineURL = "http://www.bing.com/search?q="

                ' Bing is walked for 11 pages.
                totalSearchToPerform = 11
                For j As Integer = 0 To totalSearchToPerform - 1

                    ' Offsets are built by appending "01" to j: j = 1 gives 101 and j = 9 gives
                    ' 901. The 11th page (j = 10) is set to 1001 directly.
                    If (j + 1) = 11 Then
                        startindex = 1001
                    ElseIf j > 0 Then
                        startindex = Int32.Parse(j.ToString() + "01")
                    End If

                    searchresultlink = Nothing

                    If CancelJob Then
                        Exit For
                    End If

                    If checkEditSearchUsingKeywordList.Checked Then


                        Dim newline As Char() = {ControlChars.Lf}


                        Dim lines As String() = memoKeywordList.Text.Split(newline)
                        noOfKeywordList = lines.Length
                        ' Loop through the lines
                        For Each line As String In lines
                            searchresultlink = Nothing
                            keyword = GenerateSearchQuery(line.Replace(vbCr, "").Replace(vbLf, ""))
                            searchresultlink = searchEngineURL + keyword

                            searchresultlink += "&FORM=QBRE&count=100&first=" & startindex & "&FORM=PERE"

                            If String.IsNullOrEmpty(searchresultlink) Then
                                searchresultlink = searchresultlink.Replace(vbCr, "")
                            End If

                            searchLinks.Add(linkIndex, searchresultlink)

                            linkIndex += 1

                            link(searchengine, totalSearchesRequired, keyword)
                            searchLinks.Clear()
                            linkIndex = 0
                            linkcount = 0

                            If CancelJob Then
                                Exit For
                            End If

                        Next

                        If linkIndex >= totalSearchesRequired Then
                            Exit Select
                        End If
                    Else


                        searchresultlink = searchEngineURL + keyword
                        ' Maps offset 0 to 1, so the first single-keyword page asks for first=1.
                        ' Later pages pass 101 to 1001 unchanged.
                        Dim actualIndex As Integer = 1

                        If startindex <> 0 Then
                            actualIndex = startindex
                        End If

                        searchresultlink += "&FORM=QBRE&count=100&first=" & actualIndex & "&FORM=PERE"

                        searchLinks.Add(0, searchresultlink)

                        link(searchengine, totalSearchesRequired, keyword)

                        searchLinks.Clear()
                    End If

                Next

            Case EnumSearchEngine.Altavista
                searchengine = "Altavista"
                searchresultlink = Nothing
                ' Base URL for the single-keyword branch. The list branch rebuilds it for each
                ' link.
                searchresultlink = "http://www.altavista.com/web/results?itag=ody&q="

                If checkEditSearchUsingKeywordList.Checked Then


                    Dim newline As Char() = {ControlChars.Lf}


                    Dim lines As String() = memoKeywordList.Text.Split(newline)
                    noOfKeywordList = lines.Length
                    ' Loop through the lines
                    For Each line As String In lines


                        ' Up to 100 pages per keyword, capped at totalSearchesRequired.
                        For k As Integer = 0 To 100 - 1
                            ' The offset follows linkIndex: linkIndex 1 gives b=11, and linkIndex
                            ' 2 gives b=21.
                            If linkIndex > 0 Then
                                startindex = (linkIndex * 10) + 1
                            End If

                            searchresultlink = "http://www.altavista.com/web/results?itag=ody&q="

                            keyword = GenerateSearchQuery(line.Replace(vbCr, "").Replace(vbLf, ""))
                            searchresultlink += keyword

                            searchresultlink += "&FORM=QBRE&count=1000&b=" & startindex

                            If String.IsNullOrEmpty(searchresultlink) Then
                                searchresultlink = searchresultlink.Replace(vbCr, "")
                            End If

                            searchLinks.Add(linkIndex, searchresultlink)

                            linkIndex += 1
                            'stop once we reached the required number of links
                            If linkIndex >= totalSearchesRequired Then
                                Exit For
                            End If
                        Next

                        link(searchengine, totalSearchesRequired, keyword)
                        searchLinks.Clear()
                        linkIndex = 0
                        startindex = 0
                        linkcount = 0

                        If CancelJob Then
                            Exit For
                        End If

                    Next


                Else
                    ' Single-keyword Altavista sends just one URL, using the starting offset of 0.
                    searchresultlink += keyword
                    searchresultlink += "&kgs=0&kls=0&nbq=100&stq=" & startindex

                    searchLinks.Add(0, searchresultlink)

                    link(searchengine, totalSearchesRequired, keyword)

                    searchLinks.Clear()

                End If

                If totalSearchToPerform = 1 Then
                    Exit Select
                End If


                Exit Select
            Case EnumSearchEngine.Ask
                searchengine = "Ask"

                ' TotalSearchToDO's value only picks the page count here: 1 or less means 10 Ask
                ' pages, anything more means 20.
                If totalSearchToPerform <= 1 Then
                    totalSearchToPerform = 10
                Else
                    totalSearchToPerform = 20
                End If



                For j As Integer = 0 To totalSearchToPerform - 1

                    ' Ask pages are numbered from 1, so j = 0 asks for page=1 and the last page is
                    ' 10 or 20.
                    startindex = j + 1

                    searchresultlink = Nothing

                    searchresultlink = "http://www.ask.com/web?q="

                    If CancelJob Then
                        Exit For
                    End If

                    If checkEditSearchUsingKeywordList.Checked Then


                        Dim newline As Char() = {ControlChars.Lf}


                        Dim lines As String() = memoKeywordList.Text.Split(newline)
                        noOfKeywordList = lines.Length
                        ' Loop through the lines
                        For Each line As String In lines
                            searchresultlink = "http://www.ask.com/web?q="
                            keyword = GenerateSearchQuery(line.Replace(vbCr, "").Replace(vbLf, ""))
                            searchresultlink += keyword

                            searchresultlink += "&FORM=QBRE&count=100&page=" & startindex

                            If String.IsNullOrEmpty(searchresultlink) Then
                                searchresultlink = searchresultlink.Replace(vbCr, "")
                            End If

                            searchLinks.Add(linkIndex, searchresultlink)

                            linkIndex += 1


                            link(searchengine, totalSearchesRequired, keyword)
                            searchLinks.Clear()
                            linkIndex = 0
                            linkcount = 0

                            If CancelJob Then
                                Exit For
                            End If

                        Next

                        If linkIndex >= totalSearchesRequired Then
                            Exit Select
                        End If
                    Else
                        searchresultlink += keyword


                        searchresultlink += "&qsrc=0&o=0&l=dir&page=" & startindex & "&jss=1"


                        searchLinks.Add(0, searchresultlink)

                        link(searchengine, totalSearchesRequired, keyword)

                        searchLinks.Clear()
                    End If

                Next

                Exit Select

            Case EnumSearchEngine.Baidu

                searchengine = "Baidu.com"

                ' Placeholders {0} for the query and {1} for the result offset are filled by
                ' String.Format below.
                searchEngineURL = "http://www.baidu.com/s?wd={0}&pn={1}&usm=2"

                If checkEditSearchUsingKeywordList.Checked Then


                    Dim newline As Char() = {ControlChars.Lf}


                    Dim lines As String() = memoKeywordList.Text.Split(newline)
                    noOfKeywordList = lines.Length
                    ' Loop through the lines
                    For Each line As String In lines
                        ' Up to 75 Baidu pages per keyword, at pn = 0, 10, ... 740, capped at
                        ' totalSearchesRequired.
                        For j As Integer = 0 To 75 - 1

                            startindex = j * 10

                            If startindex < 0 Then
                                startindex = 0
                            End If

                            searchresultlink = Nothing
                            keyword = GenerateSearchQuery(line.Replace(vbCr, "").Replace(vbLf, ""))

                            searchresultlink += keyword

                            ' String.Format puts the encoded keyword into {0}. This replaces the
                            ' string built from keyword on the lines just above.
                            searchresultlink = String.Format(searchEngineURL, keyword, startindex)

                            If String.IsNullOrEmpty(searchresultlink) Then
                                searchresultlink = searchresultlink.Replace(vbCr, "")
                            End If

                            searchLinks.Add(linkIndex, searchresultlink)

                            linkIndex += 1
                            'stop once we reached the required number of links
                            If linkIndex >= totalSearchesRequired Then
                                Exit For
                            End If
                        Next

                        link(searchengine, totalSearchesRequired, keyword)

                        'we sleep the process to give time to the job to finish extraction
                        Call Thread.Sleep(4000)
                        System.Windows.Forms.Application.DoEvents()


                        linkIndex = 0
                        searchLinks.Clear()
                        linkcount = 0

                        If CancelJob Then
                            Exit For
                        End If
                    Next

                    If linkIndex < totalSearchesRequired Then
                        Exit Select
                    End If


                Else
                    ' Single-keyword Baidu: up to 75 pages at 10-result steps, keyed from 0,
                    ' stopping at the required count or on cancel.
                    For j As Integer = 0 To 75 - 1

                        'reset the result set
                        searchresultlink = Nothing

                        startindex = j * 10

                        If startindex < 0 Then
                            startindex = 0
                        End If

                        searchresultlink = String.Format(searchEngineURL, keyword, startindex)

                        If String.IsNullOrEmpty(searchresultlink) Then
                            searchresultlink = searchresultlink.Replace(vbCr, "")
                        End If

                        searchLinks.Add(linkIndex, searchresultlink)
                        linkIndex += 1
                        'stop once we reached the required number of links
                        If linkIndex >= totalSearchesRequired OrElse CancelJob Then
                            Exit For
                        End If
                    Next

                    link(searchengine, totalSearchesRequired, searchnolink)
                End If

                Exit Select

            Case EnumSearchEngine.Dmoz
                searchengine = "Dmoz.org"

                ' Dmoz pages step by 20 results through the start parameter.
                searchEngineURL = "http://www.dmoz.org/search?q={0}&start={1}&type=next&all=no&cat=all"

                If checkEditSearchUsingKeywordList.Checked Then


                    Dim newline As Char() = {ControlChars.Lf}


                    Dim lines As String() = memoKeywordList.Text.Split(newline)
                    noOfKeywordList = lines.Length
                    ' Loop through the lines
                    For Each line As String In lines
                        For j As Integer = 0 To 100 - 1

                            ' j = 1 gives start=20, and the 100th page (j = 99) gives start=1980.
                            startindex = j * 20

                            If startindex < 0 Then
                                startindex = 0
                            End If

                            'reset the result set
                            searchresultlink = Nothing

                            keyword = GenerateSearchQuery(line.Replace(vbCr, "").Replace(vbLf, ""))

                            searchresultlink += keyword

                            searchresultlink = String.Format(searchEngineURL, keyword, startindex)

                            If String.IsNullOrEmpty(searchresultlink) Then
                                searchresultlink = searchresultlink.Replace(vbCr, "")
                            End If

                            searchLinks.Add(linkIndex, searchresultlink)

                            linkIndex += 1
                            'stop once we reached the required number of links
                            If linkIndex >= totalSearchesRequired Then
                                Exit For
                            End If
                        Next

                        link(searchengine, totalSearchesRequired, keyword)

                        'we sleep the process to give time to the job to finish extraction
                        Call Thread.Sleep(4000)
                        System.Windows.Forms.Application.DoEvents()

                        linkIndex = 0
                        searchLinks.Clear()
                        linkcount = 0

                        If CancelJob Then
                            Exit For
                        End If
                    Next

                    If linkIndex < totalSearchesRequired Then
                        Exit Select
                    End If


                Else
                    For j As Integer = 0 To 100 - 1

                        'reset the result set
                        searchresultlink = Nothing

                        ' Same 20-result stepping for the single-keyword Dmoz path.
                        startindex = j * 20

                        If startindex < 0 Then
                            startindex = 0
                        End If

                        searchresultlink = String.Format(searchEngineURL, keyword, startindex)

                        If String.IsNullOrEmpty(searchresultlink) Then
                            searchresultlink = searchresultlink.Replace(vbCr, "")
                        End If

                        searchLinks.Add(linkIndex, searchresultlink)

                        linkIndex += 1
                        'stop once we reached the required number of links
                        If linkIndex >= totalSearchesRequired OrElse CancelJob Then
                            Exit For
                        End If
                    Next

                    link(searchengine, totalSearchesRequired, searchnolink)
                End If


                Exit Select

            Case Else
                ' Fallback for an unrecognised selection: it reports as Google and snaps the
                ' engine list back to its first entry.
                searchengine = "Google Search"
                'We change here our selection
                SearchEngineList.SelectedIndex = EnumSearchEngine.Google

                searchresultlink = "http://www.google.com/search?q="
                searchresultlink += keyword
                'We update the total number of links to list
                Dim totalLinksNo As Integer = totalSearchesRequired * noOfKeywordList

                ' The URL built here is never added to searchLinks. link only receives the label,
                ' the count and the keyword.
                searchresultlink += "&hl=en&num=100&start=0"
                link(searchengine, totalLinksNo, keyword)
                Exit Select

        End Select

        'We inform that the search job is done!
        Me.Invoke(New SingleTaskDelegate(AddressOf PauseJob))

        ' PauseJob runs first through Invoke, and then jobIsDone resets the form. Both calls go
        ' through Invoke, so they run on the form's thread.
        Me.Invoke(New SingleTaskDelegate(AddressOf jobIsDone))


        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Puts the form back into its idle state after a run: buttons, progress bar, scanning label
    ''' and grid navigator. It then clears the log, drops searchLinks and reports the outcome.
    ''' operation builds a new searchLinks on the next start, so clearing it here is safe for later
    ''' runs.
    ''' </summary>
    Private Sub jobIsDone()

        EnableAllMenuItemsBridge()

        'set the variable to false
        ' so the software can be closed
        jobInProgress = False

        btnstop.Enabled = False

        btnstart.Enabled = True
        btnPause.Enabled = False
        lblScanning.Visible = False
        pictureBox1.Visible = False

        JobIsPaused = False

        pbar.Visibility = BarItemVisibility.Never

        gridControlEmailList.EmbeddedNavigator.Buttons.Append.Enabled = True
        gridControlEmailList.EmbeddedNavigator.Buttons.Remove.Enabled = True

        splitContainerControl1.PanelVisibility = SplitPanelVisibility.Panel1


        ' The log list is emptied, so its messages do not carry into the next run.
        imageListBoxControlLog.Items.Clear()

        Me.Cursor = Cursors.Default

        btnstart.Caption = Start1

        searchLinks = Nothing
        ' Three outcomes: a normal finish shows JobCompletedMSG, a reached limit shows
        ' JobCompletedMSGMax even if cancelled, and a cancel without the limit shows nothing.
        If Not CancelJob AndAlso Not maximunSetExtractionReached Then
            Invoke(New ShowMessageOnlyDelegate(AddressOf ShowMessageOnly), JobCompletedMSG, Success, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf maximunSetExtractionReached Then
            Invoke(New ShowMessageOnlyDelegate(AddressOf ShowMessageOnly), JobCompletedMSGMax, Success, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Try
            crawlerThread = Nothing
        Catch
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Writes one grid cell from any thread. Off the grid's thread, it calls itself again through
    ''' Invoke with the same arguments so the write happens on the control's thread. Exceptions are
    ''' swallowed on both paths, so a bad row or column leaves the grid unchanged without notice.
    ''' </summary>
    Private Sub SetGridviewRowCellValue(ByVal theGridControl As DevExpress.XtraGrid.GridControl, ByVal theGridview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal row As Integer, ByVal columnValue As Object)

        If theGridControl.InvokeRequired Then

            Try

                theGridControl.Invoke(New SetGridviewRowCellValueDelegate(AddressOf SetGridviewRowCellValue), theGridControl, theGridview, column, row, columnValue)
            Catch

            End Try

        Else

            Try

                theGridview.SetRowCellValue(row, column, columnValue)

            Catch

            End Try

        End If

    End Sub

#Region "User Agent"

    ''' <summary>
    ''' Replaces the list with twelve fixed browser identification strings. getsource picks one at
    ''' random for each request.
    ''' </summary>
    Private Sub InitUserAgents()


        useragents = New List(Of String)()

        useragents.Add("Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; .NET CLR 2.0.50727")
        useragents.Add("Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1)")
        useragents.Add("Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon; .NET CLR 2.0.50727)")
        useragents.Add("Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 6.0; SLCC1; .NET CLR 2.0.50727; .NET CLR 3.0.04506; MEGAUPLOAD 2.0)")
        useragents.Add("Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; YPC 3.2.0; FunWebProducts; .NET CLR 2.0.50727; .NET CLR 1.1.4322; FDM)")
        useragents.Add("Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727)")
        useragents.Add("Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1; Trident/4.0; GTB6.5; SearchToolbar 1.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727; .NET CLR 3.0.04506.30; .NET CLR 3.0.04506.648; .NET CLR 3.0.4506.2152)")
        useragents.Add("Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 6.1; WOW64; Trident/4.0; SLCC2; .NET CLR 2.0.50727; .NET CLR 3.5.30729; .NET CLR 3.0.30729; InfoPath.1; .NET4.0C)")
        useragents.Add("Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 6.1; WOW64; Trident/4.0; SLCC2; .NET CLR 2.0.50727; .NET CLR 3.5.30729; .NET CLR 3.0.30729; Media Center PC 6.0; HPDTDF; InfoPath.3; .NET4.0C; .NET4.0E)")
        useragents.Add("Mozilla/5.0 (Windows; U; Windows NT 6.1; en-US; rv:1.9.2.8) Gecko/20100722 Firefox/3.6.8")
        useragents.Add("Mozilla/5.0 (Windows; U; Windows NT 6.1; en-US) AppleWebKit/534.3 (KHTML, like Gecko) Chrome/6.0.472.63 Safari/534.3")
        useragents.Add("Mozilla/5.0 (Windows; U; Windows NT 6.1; en-US) AppleWebKit/533.16 (KHTML, like Gecko) Version/5.0 Safari/533.16")

    End Sub

#End Region

#Region "Downloding web page content"

    ''' <summary>
    ''' Downloads one page with a GET request and returns its text with HTML entities decoded and
    ''' line feeds and tabs removed. It returns Nothing when the address has no dot or cannot become
    ''' a Uri with a dotted host. It returns "Error:" plus the status name for a non-OK response,
    ''' and "" when the request itself fails.
    ''' </summary>
    Public Function getsource(ByVal ulr As String) As String
        Dim pageHtml As String = ""
        Dim isProxyServerCredentialSupplied As Boolean = False
        Dim webReq As HttpWebRequest = Nothing
        Dim myUri As Uri
        Dim proxyPassword As String
        Try

            'This part of code checks if the string contains a site address and tries to create a valid uri
            'Return nothing if the uri is not a valid url
            If Not ulr.Contains(".") Then
                ' A quick test before building the Uri: "localhost" is rejected here without
                ' raising an exception.
                Return Nothing
            End If

            myUri = New Uri(ulr)
            If Not myUri.Host.Contains(".") Then
                Return Nothing
            End If

        Catch 'If the host doesn't exist an exception will be generated and we should exit
            Return Nothing
        End Try

        Try

            If useragents.Count = 0 Then

                InitUserAgents()

            End If
            ' Next(0, Count) picks an index from 0 to Count - 1, so any of the stored strings can
            ' be chosen.
            Dim userag As String = useragents(rand.[Next](0, useragents.Count))

            webReq = DirectCast(WebRequest.Create(ulr), HttpWebRequest)
            webReq.KeepAlive = False
            webReq.Method = "GET"
            webReq.Timeout = 5000
            ' With redirects off, a 3xx reply comes back as the response, not as the page it
            ' points to. It then falls into the non-OK branch below.
            webReq.AllowAutoRedirect = False
            webReq.ContentType = "multipart/form-data"
            webReq.Accept = "text/html"
            webReq.Referer = ulr

            webReq.UserAgent = userag

            ' A new cookie container for each request, so no cookies carry over between pages.
            webReq.CookieContainer = New CookieContainer()

            ' This overrides the 5000 ms set above: 3 configured seconds give 3000 ms, and
            ' otherwise the timeout is 8000 ms.
            If mySetting.EnableWebPageVisitCustomDelayInSec Then
                webReq.Timeout = (mySetting.WebPageVisitCustomDelayInSec * 1000)
            Else
                webReq.Timeout = 8000
            End If

            ' With a proxy, a stored user name gets a decrypted NetworkCredential. Without a user
            ' name, the current Windows credentials are used. Either way, the request goes through
            ' WebProxy at the configured host and port.
            If mySetting.UseProxyServer Then
                If Not mySetting.ProxySertverUserName Is Nothing AndAlso mySetting.ProxySertverUserName <> "" Then
                    isProxyServerCredentialSupplied = True
                    ' The flag is True only while the stored password is being decrypted and the
                    ' credential built. If that step throws, the catch below shows the proxy error
                    ' message. Failures after this point do not show it.
                    proxyPassword = QUARITIX.Crypto.QUARITIXStringAndFileCrypto.Decrypt(mySetting.ProxySertverPassword, Properties.Settings.Default.SettingsPasswordPass)
                    webReq.Credentials = New NetworkCredential(mySetting.ProxySertverUserName, proxyPassword)
                    isProxyServerCredentialSupplied = False
                Else
                    webReq.Credentials = CredentialCache.DefaultCredentials
                End If
                webReq.Proxy = New WebProxy(mySetting.ProxyServerName, mySetting.ProxyServerPort) With {.Credentials = webReq.Credentials}
            Else
                webReq.Credentials = CredentialCache.DefaultCredentials
            End If

            ' GetResponse throws WebException for 4xx and 5xx replies, so those reach the outer
            ' catch and return an empty string.
            Dim webresponse As HttpWebResponse = DirectCast(webReq.GetResponse(), HttpWebResponse)

            Try

                Dim statuscode As String = webresponse.StatusCode.ToString()
                ' Compares the enum name, so only a 200 reply is read. A 302 reply, for example,
                ' yields "Error:Found".
                If statuscode = "OK" Then
                    Dim stream As Stream = webresponse.GetResponseStream()

                    Using stream
                        Using sr As New StreamReader(stream, System.Text.Encoding.Default)

                            pageHtml = sr.ReadToEnd()
                            ' The page is read with the system's default code page and then
                            ' entity-decoded. "Ã©" is replaced before "Ã", because the shorter
                            ' replace would otherwise consume the start of the longer sequence.
                            pageHtml = HttpUtility.HtmlDecode(pageHtml).Replace("Ã©", "é").Replace("Ã", "à").Replace(vbLf, "").Replace(vbTab, "").Replace(vbCrLf, "").Trim()
                            sr.Close()

                        End Using
                        stream.Close()
                    End Using
                Else
                    pageHtml = "Error:" & statuscode
                End If
                If webresponse IsNot Nothing Then
                    webresponse.Close()
                End If

            Finally


                If webresponse IsNot Nothing Then
                    webresponse.Dispose()
                End If


            End Try

            ' Reached only when no exception occurred: this holds the cleaned page text or the
            ' "Error:" string.
            Return pageHtml

        Catch myException As Exception
            If isProxyServerCredentialSupplied Then
                MessageBox.Show(Me, Properties.Resources.ProxyServerErrorMSG, Properties.Resources.[Error], MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Still "" at this point, because pageHtml is only set after a successful read.
            Return pageHtml
        Finally
            webReq = Nothing
        End Try

    End Function

    ''' <summary>
    ''' First step of the asynchronous chain. It ends the request-stream call, writes a fixed body,
    ''' and starts BeginGetResponse so GetResponseCallback receives the reply. The request travels
    ''' as the AsyncState. Any exception is swallowed, so allDone is never set when this step fails.
    ''' </summary>
    Private Shared Sub GetRequestStreamCallback(ByVal asynchronousResult As IAsyncResult)
        Try

            Dim request As HttpWebRequest = DirectCast(asynchronousResult.AsyncState, HttpWebRequest)

            'End the operation
            Dim postStream As Stream = request.EndGetRequestStream(asynchronousResult)

            ' The body is the fixed text "Data". Its character count equals its UTF-8 byte count,
            ' so the Write length matches the buffer.
            Dim postData As String = "Data"
            If postData IsNot Nothing Then
                Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
                postStream.Write(byteArray, 0, postData.Length)
                postStream.Close()
            End If

            'Start the asynchronous operation to get the response
            request.BeginGetResponse(AddressOf GetResponseCallback, request)

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Second step of the asynchronous chain. It reads an OK reply into the shared htmlCode, sets
    ''' htmlCode to Nothing on any exception, and then signals allDone. A waiting caller can then
    ''' read htmlCode.
    ''' </summary>
    Private Shared Sub GetResponseCallback(ByVal asynchronousResult As IAsyncResult)

        Dim request As HttpWebRequest = DirectCast(asynchronousResult.AsyncState, HttpWebRequest)
        Dim response As HttpWebResponse

        Try

            request.KeepAlive = False
            request.Timeout = 5000
            response = DirectCast(request.EndGetResponse(asynchronousResult), HttpWebResponse)
            ' Only a 200 reply replaces htmlCode. Any other status leaves the value from an
            ' earlier call in place.
            Dim statuscode As String = response.StatusCode.ToString()
            If statuscode = "OK" Then

                Dim responseStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(responseStream)
                htmlCode = reader.ReadToEnd()

                responseStream.Close()
                reader.Close()

            End If

            response.Close()

        Catch
            htmlCode = Nothing
        End Try

        ' Runs on every path through the Try, including failures, so a thread waiting on allDone
        ' is always released once this callback runs.
        allDone.Set()

    End Sub

#End Region

#Region "Bing Browser"

    ''' <summary>
    ''' To load the Bing result link
    ''' </summary>
    ''' <param name="URLToNavigate"></param>
    ''' <remarks></remarks>
    Private Sub LoadBingResults(ByVal URLToNavigate As String)
        ' Only starts navigation. The page is ready when DocumentCompleted clears
        ' navigationISInProgressBrowser, and getHtmlSource can then read it.
        webBrowser1.Navigate(URLToNavigate)

    End Sub

    ''' <summary>
    ''' Returns the inner HTML of the first html element. This is the markup inside that tag, not
    ''' the tag itself. It needs a loaded Document with an html element, or the lookup throws.
    ''' </summary>
    Private Function getHtmlSource() As String
        Dim myElement As HtmlElement = webBrowser1.Document.GetElementsByTagName("html")(0)
        Return myElement.InnerHtml
    End Function

    ''' <summary>
    ''' Fires once the page has fully loaded, which ends the in-progress state set by Navigated.
    ''' </summary>
    Private Sub webBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        navigationISInProgressBrowser = False

    End Sub


    ''' <summary>
    ''' Fires when the new page starts arriving, before DocumentCompleted.
    ''' </summary>
    Private Sub webBrowser1_Navigated(ByVal sender As Object, ByVal e As WebBrowserNavigatedEventArgs)
        navigationISInProgressBrowser = True
    End Sub

#End Region


End Class
