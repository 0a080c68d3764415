' Drives the main window's jobs as a user does: its boxes, its bar items, its keys; reads its grid and status bar.
Public Module Jobs
    ''' <summary>The program's main window, shown; its Load has run.</summary>
    Public Function OpenMain() As Form
        Dim main = DefaultForm("frmMain")
        main.Show()
        Pump(Function() main.Visible)
        Return main
    End Function

    ''' <summary>A control, bar item or field of the main window by its name.</summary>
    Public Function Ctl(main As Form, name As String) As Object
        Return GetMember(main, name)
    End Function

    ''' <summary>Clicks a bar item (menu, toolbar) as the mouse does.</summary>
    Public Sub Click(main As Form, item As String)
        CType(Ctl(main, item), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    ''' <summary>Presses a key in an editor's text box.</summary>
    Public Sub PressKey(editor As Object, key As Keys)
        CallMember(GetMember(editor, "Inner"), "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>Starts a search-engine job for keyword through the web stand-in, reading one page at a time.</summary>
    Public Sub StartSearchOnePageAtATime(main As Form, web As Web, keyword As String)
        web.Use(main, Sub(s) s.MaxThreads = 1)
        Ctl(main, "txtkeyword").Text = keyword
        Click(main, "btnstart")
    End Sub

    ''' <summary>Waits until the running job has ended (Start enabled again, no job in progress).</summary>
    Public Function WaitForJobEnd(main As Form, Optional ms As Integer = 60000) As Boolean
        Pump(300)
        Return Pump(Function() Not CBool(Ctl(main, "jobInProgress")) AndAlso CBool(Ctl(main, "btnstart").Enabled), ms)
    End Function

    ''' <summary>The grid rows as "address|URL|title|source|group|reference|phone", sorted.</summary>
    Public Function GridRows(main As Form) As String()
        Dim t = CType(Ctl(main, "dataSetEmailList"), Data.DataSet).Tables(0)
        Return t.Rows.Cast(Of Data.DataRow).Select(Function(r) String.Join("|", {r(0), r(1), r(2), r(4), r(5), r(6), r(7)}.Select(Function(v) If(IsDBNull(v), "", CStr(v))))).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>One column of the grid rows, in the rows' order.</summary>
    Public Function GridColumn(main As Form, i As Integer) As String()
        Return CType(Ctl(main, "dataSetEmailList"), Data.DataSet).Tables(0).Rows.Cast(Of Data.DataRow).Select(Function(r) CStr(r(i))).ToArray()
    End Function

    Public Function Caption(main As Form, item As String) As String
        Return CStr(Ctl(main, item).Caption)
    End Function

    ''' <summary>Search > Read the links of a web site: the address typed into dlgURLAddress, then OK.</summary>
    Public Sub ReadLinksOf(main As Form, url As String)
        Modals.Handler = Function(f)
                             If f.GetType().Name <> "dlgURLAddress" Then Return False
                             GetMember(f, "txtURL").Text = url
                             CType(GetMember(f, "btnButton"), Button).PerformClick()
                             Return True
                         End Function
        Click(main, "iExtractURLsFromWebSite")
    End Sub

    ''' <summary>Runs action on this thread after ms, from whatever message loop runs then (a paused job's too).</summary>
    Public Sub Later(ms As Integer, action As Action)
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Dispose()
                               action()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>A text of the program's resources (current interface language).</summary>
    Public Function Res(name As String) As String
        Return CStr(GetMember(Type.GetType("EmailAddressFinder.Properties.Resources, EmailAddressFinder", True), name))
    End Function

    Public Function Page(title As String, body As String) As String
        Return "<html><head><title>" & title & "</title></head><body>" & body & "</body></html>"
    End Function
End Module
