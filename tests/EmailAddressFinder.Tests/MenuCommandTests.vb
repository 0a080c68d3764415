' Jobs 18, 21, 22 and 25-27: URL list import, undo, the addresses and files handed to the system, About,
' exit with its save prompts, the feature dialog's choices.
Public Class MenuCommandTests
    ''' <summary>
    ''' Lets what the program hands to the system land in Log instead of a browser or help viewer: the web
    ''' addresses of the resources become small scripts that write the address, a help viewer script writes
    ''' the help file, and a script stands at the working-folder path that a fixed address is run as.
    ''' </summary>
    Private Class Launches
        Inherits Resources.ResourceManager
        Implements IDisposable
        Private Shared ReadOnly Res As Type = Type.GetType("EmailAddressFinder.Properties.Resources, EmailAddressFinder", True)
        ''' <summary>
        ''' Field initializers run before New's body, so this is the program's own resource manager,
        ''' fetched before New stores Me in resourceMan; every lookup below delegates to it.
        ''' </summary>
        Private ReadOnly Real As Resources.ResourceManager = CType(GetMember(Res, "ResourceManager"), Resources.ResourceManager)
        ''' <summary>
        ''' Scripts and the log file all go in this folder, the one NewFile("x") would place a file
        ''' in.
        ''' </summary>
        Private ReadOnly Dir As String = Path.GetDirectoryName(NewFile("x"))
        Private ReadOnly OldFolder As String = Environment.CurrentDirectory

        Public Sub New(ParamArray fixedAddresses As String())
            SetMember(Res, "resourceMan", Me)
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Script("help-viewer", "help $*"))
            Environment.CurrentDirectory = Dir
            For Each a In fixedAddresses
                Script(a.Replace("//", "/"), a)
            Next
        End Sub

        ''' <summary>
        ''' Writes a shell script that appends line, in double quotes, to Dir/log, so "help $*" logs
        ''' "help" and the script's arguments. Subfolders are created for names with slashes, and
        ''' chmod must finish before the path is returned to be run.
        ''' </summary>
        Private Function Script(name As String, line As String) As String
            Dim file = Path.Combine(Dir, name)
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "echo """ & line & """ >> """ & Path.Combine(Dir, "log") & """" & vbLf)
            Process.Start("chmod", "+x """ & file & """").WaitForExit()
            Return file
        End Function

        ''' <summary>
        ''' A resource string starting with "http" comes back as the path of a script named after
        ''' the resource, which logs the address; handing that path to the system writes the address
        ''' to the log instead of opening it.
        ''' </summary>
        Public Overrides Function GetString(name As String, culture As Globalization.CultureInfo) As String
            Dim value = Real.GetString(name, culture)
            Return If(value IsNot Nothing AndAlso value.StartsWith("http"), Script(name, value), value)
        End Function

        Public Overrides Function GetObject(name As String, culture As Globalization.CultureInfo) As Object
            Return Real.GetObject(name, culture)
        End Function

        ''' <summary>What was handed to the system, once count lines came (or 5 s passed).</summary>
        Public Function Log(count As Integer) As String()
            Dim file = Path.Combine(Dir, "log")
            Pump(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllLines(file).Length >= count, 5000)
            Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), {})
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            SetMember(Res, "resourceMan", Nothing)
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
            Environment.CurrentDirectory = OldFolder
        End Sub
    End Class

    <Fact>
    Public Sub ImportingAUrlListFileAddsItsLinesToTheUrlList()
        Dim file = NewFile("urls.txt"), list = ""
        ' The file holds a blank line and an address padded with spaces; the expected list drops
        ' the blank line, trims the spaces and keeps the existing text first. Modals.Path answers
        ' the open dialog with this file.
        IO.File.WriteAllText(file, "http://a.test/" & vbCrLf & vbCrLf & "  http://b.test/page.html  " & vbLf)
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Ctl(main, "memoEditURLList").Text = "http://first.test/"
                   Modals.Path = file
                   Click(main, "iFileImportURL")
                   list = Ctl(main, "memoEditURLList").Text
               End Sub)
        ' Splitting with StringSplitOptions.None keeps empty pieces, so a blank line or a trailing
        ' newline left in the editor would fail the check.
        Assert.Equal({"http://first.test/", "http://a.test/", "http://b.test/page.html"}, list.Split({vbCrLf, vbLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Public Sub UndoTakesBackTheLastTypingInTheFocusedEditor()
        Dim text = ""
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Dim box = CType(GetMember(Ctl(main, "txtkeyword"), "box"), TextBox)
                   ' Activating the window and pumping for up to 2 s give the inner TextBox focus
                   ' before typing, since the undo goes to the focused editor.
                   main.Activate() : box.Focus() : Pump(Function() box.Focused, 2000)
                   ' The caret is put at 7, the end of "plumber", so the paste appends " london";
                   ' the undo must take back only the paste.
                   box.Text = "plumber" : box.SelectionStart = 7 : box.Paste(" london")
                   Click(main, "iUndo")
                   text = box.Text
               End Sub)
        Assert.Equal("plumber", text)
    End Sub

    <Fact>
    Public Sub HelpSupportHomeBuyAndKeywordIdeasHandTheirFileOrAddressToTheSystem()
        Dim log As String() = Nothing
        Const ideas = "https://adwords.google.com/select/KeywordToolExternal"
        Using l As New Launches(ideas)
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       Dim n = 0
                       For Each item In {"iHelpTopics", "iHelpSupportRequest", "iHelpProductHomePage", "iHelpBuyNow"}
                           ' Waiting for line n after each click keeps the log in click order
                           ' before the next item runs.
                           Click(main, item) : n += 1 : l.Log(n)
                       Next
                       Ctl(main, "hyperLinkEditKeywordIdeas").PerformOpenLink()
                       log = l.Log(5)
                   End Sub)
        End Using
        Assert.Equal(5, log.Length)
        ' The help item hands a .chm file under a Help folder to the viewer script, which logs
        ' "help" and the file's path.
        Assert.Matches("^help /.*/Help/QUARITIXEmailAddressFinder\.chm$", log(0))
        Assert.Equal({"http://www.example.com/support/", "http://www.example.com/", "http://www.example.com/buy/", ideas}, log.Skip(1))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramVersion()
        Dim version = "", seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Modals.Handler = Answer("frmAboutUS", Sub(f) version = GetMember(f, "lblVersion").Text)
                   Click(main, "iHelpAboutUs")
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal({"frmAboutUS"}, seen)
        Assert.Matches("^Version \d+\.\d+", version)
    End Sub

    ''' <summary>
    ''' Three exits. The first answers Yes, and the Save As dialog is cancelled because Modals.Path
    ''' is still Nothing, so the window stays. The second answers Yes with Modals.Path set, which
    ''' saves and closes the window. After reopening and opening the file, the third answers Yes and
    ''' saves straight to the open file with no dialog. That gives the Seen order: ask, DialogForm,
    ''' ask, DialogForm, DialogForm (the open dialog), ask.
    ''' </summary>
    <Fact>
    Public Sub ExitAsksToSaveTheChangedListAndSavesItOnYes()
        Dim file = NewFile("onexit.eaf"), keptOnCancel = False, closed = False, first = "", seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain())
                   AddRows(main, "a@x.test") : SetMember(main, "IfDirty", True)
                   Modals.Answers.Enqueue(DialogResult.Yes)
                   Click(main, "iFileExit") ' Yes, then Save As cancelled
                   keptOnCancel = Not main.IsDisposed
                   Modals.Answers.Enqueue(DialogResult.Yes) : Modals.Path = file
                   Click(main, "iFileExit")
                   closed = main.IsDisposed : first = IO.File.ReadAllText(file)
                   main = Licensed(OpenMain()) ' the profile opened again has its file: Yes saves to it
                   ' Modals.Path still holds file here, so the open dialog answers with the
                   ' profile just saved.
                   Click(main, "iOpenFile")
                   AddRows(main, "b@x.test") : SetMember(main, "IfDirty", True)
                   Modals.Answers.Enqueue(DialogResult.Yes)
                   Click(main, "iFileExit")
                   closed = closed AndAlso main.IsDisposed : seen = Modals.Seen.ToArray()
               End Sub)
        Dim ask = "Save before closing: The e-mail list has changed. Do you want to save it before closing?"
        Assert.True(keptOnCancel)
        Assert.True(closed)
        Assert.Equal({ask, "DialogForm", ask, "DialogForm", "DialogForm", ask}, seen)
        Assert.Contains("a@x.test", first)
        Assert.Contains("b@x.test", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub ExitOfTheTrialEditionWarnsThatTheResultsAreLost()
        Dim closed = False, seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test") : SetMember(main, "IfDirty", True)
                   ' The only window is the trial warning; No declines registering, and the window
                   ' still closes.
                   Modals.Answers.Enqueue(DialogResult.No)
                   Click(main, "iFileExit")
                   closed = main.IsDisposed : seen = Modals.Seen.ToArray()
               End Sub)
        Assert.True(closed)
        Assert.Equal({"Feature not available: The trial edition cannot save the results, so they will be lost. Do you want to register now to keep them?"}, seen)
    End Sub

    ''' <summary>
    ''' Each pass picks one radio choice in the feature dialog and presses OK. Modals.Answer is
    ''' Cancel, so the upgrade window that choice 3 opens is closed with Cancel. Choices 0 to 2 each
    ''' launch one address, which is waited for before the next pass; choice 4 only closes the
    ''' dialog.
    ''' </summary>
    <Fact>
    Public Sub FeatureDialogChoicesOpenTheEditionsBuyOrHomePageRegisterOrClose()
        Dim log As String() = Nothing, seen As New List(Of String)
        Using l As New Launches()
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       For choice = 0 To 4
                           ' A fresh local per pass, so the handler does not read the shared loop
                           ' variable.
                           Dim index = choice
                           Modals.Handler = Function(f)
                                                If f.GetType().Name <> "dlgProgramFeatureOptions" Then Return False
                                                GetMember(f, "radioGroup1").SelectedIndex = index : Press(GetMember(f, "btnOk"))
                                                Return True
                                            End Function
                           Modals.Answer = DialogResult.Cancel
                           Click(main, "iSaveXML") : If choice < 3 Then l.Log(choice + 1)
                           ' Seen is cleared after each pass, so each entry lists only that pass's
                           ' windows, joined with commas.
                           seen.Add(String.Join(",", Modals.Seen)) : Modals.Seen.Clear()
                       Next
                       log = l.Log(3)
                   End Sub)
        End Using
        Assert.Equal({"http://www.example.com/editions/", "http://www.example.com/buy/", "http://www.example.com/"}, log)
        Assert.Equal({"dlgProgramFeatureOptions", "dlgProgramFeatureOptions", "dlgProgramFeatureOptions", "dlgProgramFeatureOptions,frmUpgradeMyApplication", "dlgProgramFeatureOptions"}, seen)
    End Sub
End Class
