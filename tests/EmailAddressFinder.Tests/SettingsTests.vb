' Jobs 19 and 20: the settings dialog (every tab saved as XML, read back, obeyed) and the interface language.
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Runs after each test, so the saved settings file and the chosen language do not reach later
    ''' tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ForgetSettings()
    End Sub

    ''' <summary>Handles the settings dialog with fill, and its phrase, link and find-and-replace dialogs with the texts given in order.</summary>
    Private Shared Function SettingsDialog(fill As Action(Of Form), ParamArray texts As String()) As Func(Of Form, Boolean)
        ' One queue serves every dialog the handler answers, in the order they open. "noreply"
        ' goes to the phrase dialog, "private" and "shop" to the two URL-list dialogs, and "[at]"
        ' then "@" to find and replace.
        Dim queue As New Queue(Of String)(texts)
        Return Function(f)
                   Select Case f.GetType().Name
                       ' The settings dialog is given no result here; fill closes it through its
                       ' last button press.
                       Case "dlgSettings" : fill(f)
                       ' Each phrase or URL dialog takes the next text and closes with OK.
                       Case "AddPhrasesToExclude" : GetMember(f, "txtWordOrPhrase").Text = queue.Dequeue() : f.DialogResult = DialogResult.OK
                       Case "dlgFindAndReplaceHtml"
                           GetMember(f, "memoEditHtmlToReplace").Text = queue.Dequeue() : GetMember(f, "memoEditReplaceBy").Text = queue.Dequeue()
                           f.DialogResult = DialogResult.OK
                       ' Returns False for any dialog this handler does not answer.
                       Case Else : Return False
                   End Select
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' The order of the Press calls must match the queue order set up in the test.
    ''' </summary>
    Private Shared Sub Fill(f As Form)
        Dim c = Function(name As String) GetMember(f, name)
        c("checkEditUseProxyServer").Checked = True : c("txtProxyServer").Text = "127.0.0.1" : c("txtProxyPort").Text = "8080"
        c("txtProxyUserName").Text = "me" : c("txtPassword").Text = "s3cret" : c("txtConnection").Text = "45"
        c("checkEditUsePhrase").Checked = True : Press(c("btnAddPhrase"))
        c("checkEditURLFilter").Checked = True : c("radioGroupSearchOptions").SelectedIndex = 1 : Press(c("btnAddNotContainURL")) : Press(c("brnContainLink"))
        ' The D suffix makes the spin values Decimal literals.
        c("spinEditMaxThreads").EditValue = 3D : c("spinEditMaximunURLs").EditValue = 500D : c("txtSearchDuration").Text = "7"
        c("checkEditEnablWebPageVisitDelay").Checked = True : c("txtCustomDelay").Text = "2"
        c("checkEditEnableAutoSave").Checked = True : c("radioGroupAutoSaveFrequency").SelectedIndex = 2
        Press(c("btnAddFindReplaceHTML"))
        c("checkEditCombineStrings").Checked = True : c("checkEditTranslate64bit").Checked = True
        Press(c("btnButton"))
    End Sub

    ''' <summary>
    ''' Reads every field Fill set and joins them with "|" in a fixed order. List boxes are joined
    ''' with commas, and the first find-and-replace rule appears as source=&gt;replacement:checked.
    ''' Booleans come out as True or False.
    ''' </summary>
    Private Shared Function Shown(f As Form) As String
        Dim c = Function(name As String) GetMember(f, name)
        Dim items = Function(name As String) String.Join(",", CType(c(name), ListBox).Items.Cast(Of Object))
        Dim rule = CType(c("listView1"), ListView).Items(0)
        Return String.Join("|", {c("checkEditUseProxyServer").Checked, c("txtProxyServer").Text, c("txtProxyPort").Text, c("txtProxyUserName").Text, c("txtPassword").Text,
                                 c("txtConnection").Text, c("checkEditUsePhrase").Checked, items("listEmailPhrase"), c("checkEditURLFilter").Checked,
                                 c("radioGroupSearchOptions").SelectedIndex, items("listBoxControlDoNotUSeURL"), items("listBoxControlUseURL"), c("spinEditMaxThreads").Text,
                                 c("spinEditMaximunURLs").Text, c("txtSearchDuration").Text, c("checkEditEnablWebPageVisitDelay").Checked, c("txtCustomDelay").Text,
                                 c("checkEditEnableAutoSave").Checked, c("radioGroupAutoSaveFrequency").SelectedIndex, rule.SubItems(0).Text & "=>" & rule.SubItems(1).Text & ":" & rule.Checked,
                                 c("checkEditCombineStrings").Checked, c("checkEditTranslate64bit").Checked})
    End Function

    <Fact>
    Public Sub EveryTabIsSavedAsXmlReadBackAndObeyed()
        ' The page holds the three forms the settings must handle: an address written with [at], a
        ' noreply address, and an address split into concatenated strings.
        Dim xml As New Xml.XmlDocument, again = "", found As String() = Nothing, source = NewFile("page.html")
        IO.File.WriteAllText(source, "write to info[at]shop.test, noreply@shop.test or ""sales"" + ""@"" + ""shop.test""")
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Modals.Handler = SettingsDialog(AddressOf Fill, "noreply", "private", "shop", "[at]", "@")
                   Click(main, "iSearchSettings")
                   ' The file is read as soon as the dialog closes.
                   xml.Load(SettingsFile())
                   ' The dialog is reopened and read back, then cancelled so nothing is saved
                   ' again.
                   Modals.Handler = Answer("dlgSettings", Sub(f) again = Shown(f), DialogResult.Cancel)
                   Click(main, "iSearchSettings")
                   ' The path given to the file dialog points at the page written above.
                   Modals.Handler = Nothing : Modals.Path = source
                   Click(main, "iToolExtractEmailsFromFile")
                   Assert.True(Pump(Function() Modals.Seen.Any(Function(s) s.StartsWith("Job done"))))
                   found = GridRows(main).Select(Function(r) r.Split("|"c)(0)).ToArray()
               End Sub)
        Dim v = Function(name As String) xml.SelectSingleNode("/AppSettings/" & name).InnerText
        ' The XML stores booleans in lower case. Radio index 1 is written as UseContainOnlyURL
        ' false, and the auto-save frequency is written as index 2.
        Assert.Equal({"true", "127.0.0.1", "8080", "me", "45", "true", "noreply", "true", "false", "private", "shop", "3", "500", "7", "true", "2", "true", "2", "[at]", "@", "true", "true", "true"},
                     {v("UseProxyServer"), v("ProxyServerName"), v("ProxyServerPort"), v("ProxySertverUserName"), v("ProxyServerConnectionTimeOut"), v("UseEmailAddressPhrases"),
                      v("EmailAddressPhraseList"), v("UseURLFilter"), v("UseContainOnlyURL"), v("DoNotContainURLList"), v("ContainOnlyURLList"), v("MaxThreads"), v("MaxinumURLToFound"),
                      v("MaximunMinutes"), v("EnableWebPageVisitCustomDelayInSec"), v("WebPageVisitCustomDelayInSec"), v("AutoSave"), v("AutoSaveFreqency"),
                      v("HTMLSourceListToReplacesList/HTMLSourceToReplace/TheHtmlSource"), v("HTMLSourceListToReplacesList/HTMLSourceToReplace/ReplaceHTMLBy"),
                      v("HTMLSourceListToReplacesList/HTMLSourceToReplace/ItemIsActive"), v("CombinePlusSign"), v("Translate64Bits")})
        ' The password must not appear as written, yet some value must be stored.
        Assert.DoesNotContain("s3cret", xml.OuterXml)
        Assert.NotEqual("", v("ProxySertverPassword"))
        ' The dialog shows "s3cret" again, so the stored value is read back to the original text.
        Assert.Equal("True|127.0.0.1|8080|me|s3cret|45|True|noreply|True|1|private|shop|3|500|7|True|2|True|2|[at]=>@:True|True|True", again)
        ' The noreply address is left out by the phrase list. "[at]" becomes "@" through the rule,
        ' and the quoted pieces are joined by the combine option.
        Assert.Equal({"info@shop.test", "sales@shop.test"}, found)
    End Sub

    <Fact>
    Public Sub CancellingTheDialogChangesNothing()
        Dim saved As Boolean, threads = 0
        Ui.Run(Sub()
                   ' The file is removed first, so an earlier save cannot make saved true.
                   ForgetSettings()
                   Dim main = OpenMain()
                   Modals.Handler = Answer("dlgSettings", Sub(f) GetMember(f, "spinEditMaxThreads").EditValue = 3D, DialogResult.Cancel)
                   Click(main, "iSearchSettings")
                   ' mySetting keeps its default of 10 threads even though 3 was entered before
                   ' cancelling.
                   saved = IO.File.Exists(SettingsFile()) : threads = Ctl(main, "mySetting").MaxThreads
               End Sub)
        Assert.False(saved)
        Assert.Equal(10, threads)
    End Sub

    <Fact>
    Public Sub TheInterfaceLanguageSwitchesSavesAndComesBackAtTheNextStart()
        Dim steps As New List(Of String), nextStart = "", dialog = ""
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   ' English comes last, so the test ends in the default language.
                   For Each lang In {"French", "Spanish", "Chinese", "English"}
                       ' Cleared each round, so each step holds only that language's message.
                       Modals.Seen.Clear()
                       Click(main, "iToolLanguage" & lang)
                       Dim xml As New Xml.XmlDocument : xml.Load(SettingsFile())
                       ' Each step records the message, the "Untitled" text, the saved language
                       ' code, and which language items are checked; exactly one is expected.
                       steps.Add(String.Join(",", Modals.Seen) & "|" & CStr(Ctl(main, "Untitled1")) & "|" & xml.SelectSingleNode("//ProgramUILanguage").InnerText & "|" &
                                 String.Join(",", {"English", "French", "Spanish", "Chinese"}.Where(Function(l) CBool(Ctl(main, "iToolLanguage" & l).Checked))))
                       ' While French is active, a dialog opened afterwards must show its French
                       ' title.
                       If lang = "French" Then
                           Modals.Handler = Function(f)
                                                dialog = f.Text : f.DialogResult = DialogResult.Cancel : Return True
                                            End Function
                           Click(main, "iSearchSettings")
                           Modals.Handler = Nothing
                       End If
                       If lang = "Spanish" Then
                           ' The main window is reopened to show it takes the saved Spanish at
                           ' start.
                           main.Dispose()
                           main = OpenMain() : nextStart = main.Text & "|" & Caption(main, "iFileMenu")
                       End If
                   Next
               End Sub)
        ' The Chinese step expects English texts but saves zh-CN.
        Dim english = "Language: The language has been changed. The program's messages and the windows that you open from now on use the new language; the main window shows it from the next start."
        Assert.Equal({"Langue: La langue a été changée. Les messages du programme et les fenêtres que vous ouvrez désormais utilisent la nouvelle langue ; la fenêtre principale l'affichera au prochain démarrage.|Sans titre|fr|French",
                      "Idioma: El idioma se ha cambiado. Los mensajes del programa y las ventanas que abra a partir de ahora usan el nuevo idioma; la ventana principal lo mostrará a partir del próximo inicio.|Sin título|es|Spanish",
                      english & "|Untitled|zh-CN|Chinese", english & "|Untitled|en|English"}, steps)
        Assert.Equal("Paramètres", dialog)
        ' After the restart, both the title and the File menu are Spanish; "&" marks the access
        ' key.
        Assert.Equal("Email Address Finder edición de prueba - Sin título|&Archivo", nextStart)
    End Sub
End Class
