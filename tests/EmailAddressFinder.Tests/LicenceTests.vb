' Jobs 23 and 24: registering (online activation refused by the licence stand-in, manual activation
' cancelled) and transferring a licence; the program stays the trial edition, nothing makes a licence.
Public Class LicenceTests
    Implements IDisposable
    ''' <summary>
    ''' Tail of the refusal message box text; since Modals records message boxes as "Caption:
    ''' message", Online waits for a Seen entry ending with it, and the first test checks that the
    ''' third entry ends with ": " and this text.
    ''' </summary>
    Private Const Refusal = "The licence service accepts no licence key: activation refused."

    ''' <summary>
    ''' xUnit makes one instance of the class per test and disposes it afterwards, so ForgetSettings
    ''' runs after every test here, whether it passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ForgetSettings()
    End Sub

    ''' <summary>Answers the upgrade dialog with Register, and the registration dialog by register(dialog).</summary>
    Private Shared Function Registering(register As Action(Of Form)) As Func(Of Form, Boolean)
        ' The result is used as Modals.Handler: Modals.Close calls it on the window's UI thread
        ' after adding the window to Seen, and True means Modals sets no DialogResult, so each
        ' dialog handled here closes only through the button pressed.
        Return Function(f)
                   Select Case f.GetType().Name
                       Case "frmUpgradeMyApplication" : Press(GetMember(f, "btnRegister"))
                       Case "dlgRegistration"
                           GetMember(f, "CheckEditAcceptContract").Checked = True
                           register(f)
                       Case "dlgManualActivation" : Press(GetMember(f, "btnCancel"))
                       ' Other windows, such as the refusal message box, go back to Modals and get
                       ' the queued answer or Modals.Answer.
                       Case Else : Return False
                   End Select
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Chooses activation method 0, enters a serial, ticks the proxy box and presses OK. This runs
    ''' on the UI thread inside the handler, so Pump keeps messages flowing for up to 20 s until
    ''' Modals has seen either the refusal or a message naming the activation server, which the
    ''' unreachable test gets. Cancel then closes the dialog.
    ''' </summary>
    Private Shared Sub Online(f As Form)
        GetMember(f, "radioGroupActivationMethod").SelectedIndex = 0
        GetMember(f, "txtSerial").Text = "ABCD-1234-EFGH"
        GetMember(f, "checkEditProxy").Checked = True
        Press(GetMember(f, "btnOK"))
        Pump(Function() Modals.Seen.Any(Function(s) s.EndsWith(Refusal) OrElse s.Contains("activation server")), 20000)
        Press(GetMember(f, "btnCancel"))
    End Sub

    ''' <summary>
    ''' Joins the edition, the title, and whether the encrypted licence file and its backup exist;
    ''' "0|Email Address Finder Trial Edition - Untitled|False|False" means edition 0, the trial
    ''' title, and no file at either path.
    ''' </summary>
    Private Shared Function Licence(main As Form) As String
        Return String.Join("|", {CStr(Ctl(main, "APP_CURRENT_EDITION")), main.Text, CStr(IO.File.Exists(CStr(Ctl(main, "MyEncryptedFileName")))), CStr(IO.File.Exists(CStr(Ctl(main, "FullFilePathBackUpLicense"))))})
    End Function

    ''' <summary>
    ''' Each Click runs one round with its own handler: online activation is refused, then manual
    ''' activation (index 1) is cancelled, giving three Seen entries per round; Web on port 80 logs
    ''' the server list fetch and the activation POST.
    ''' </summary>
    <Fact>
    Public Sub RegisterGoesOnlineThroughTheProxyIsRefusedAndManualActivationCancels()
        Dim seen As String() = Nothing, after = "", requests As String() = Nothing
        Using web As New Web(80)
            Ui.Run(Sub()
                       Dim main = OpenMain()
                       web.Use(main)
                       Modals.Handler = Registering(AddressOf Online)
                       Click(main, "iHelpRegister")
                       Modals.Handler = Registering(Sub(f)
                                                        GetMember(f, "radioGroupActivationMethod").SelectedIndex = 1
                                                        Press(GetMember(f, "btnOK"))
                                                    End Sub)
                       Click(main, "iHelpRegister")
                       ' Read inside the body, because Ui.Run calls Modals.Reset, which clears
                       ' Seen, as soon as the thread ends.
                       seen = Modals.Seen.ToArray() : after = Licence(main)
                   End Sub)
            ' Read before End Using, whose Dispose kills the server process.
            requests = web.Requests
        End Using
        Assert.Equal(6, seen.Length)
        Assert.Equal({"frmUpgradeMyApplication", "dlgRegistration"}, seen.Take(2))
        Assert.EndsWith(": " & Refusal, seen(2))
        Assert.Equal({"frmUpgradeMyApplication", "dlgRegistration", "dlgManualActivation"}, seen.Skip(3))
        Assert.Equal("0|Email Address Finder Trial Edition - Untitled|False|False", after)
        Assert.Contains(requests, Function(r) r.StartsWith("GET http://www.vendor.example/activation/ActivationServersList.xml -> 200"))
        Assert.Contains(requests, Function(r) r.StartsWith("POST http://127.0.0.1/ActivationService.asmx -> 200"))
    End Sub

    ''' <summary>
    ''' No server runs and the proxy port keeps its AppSettings default, so the list fetch is
    ''' expected to fail: Seen ends with the unreachable message and has no refusal.
    ''' </summary>
    <Fact>
    Public Sub AnUnreachableActivationServerListIsReportedWithoutACall()
        Dim seen As String() = Nothing, after = ""
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Web.Settings(main, Sub(s)
                                          s.UseProxyServer = True : s.ProxyServerName = "127.0.0.1"
                                      End Sub)
                   Modals.Handler = Registering(AddressOf Online)
                   Click(main, "iHelpRegister")
                   seen = Modals.Seen.ToArray() : after = Licence(main)
               End Sub)
        Assert.Equal({"frmUpgradeMyApplication", "dlgRegistration",
                      "The job was cancelled.: The activation server could not be reached. Check your Internet connection and your proxy settings, then try again."}, seen)
        Assert.Equal("0|Email Address Finder Trial Edition - Untitled|False|False", after)
    End Sub

    ''' <summary>
    ''' The item is expected to be hidden in the trial edition, but Click still runs it; Yes answers
    ''' the confirmation, and the error box that follows gets the default OK.
    ''' </summary>
    <Fact>
    Public Sub TransferringALicenceIsRefusedWithoutOne()
        Dim seen As String() = Nothing, transferShown = True
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   transferShown = Ctl(main, "iHelpTransferLicense").Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                   Modals.Answers.Enqueue(DialogResult.Yes)
                   Click(main, "iHelpTransferLicense")
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.False(transferShown)
        Assert.Equal({"Transfer licence: Transfer the licence? This computer goes back to the trial edition, and the licence can then be activated on another computer.",
                      "Error: No valid licence was found on this computer."}, seen)
    End Sub

    ''' <summary>
    ''' The first window only supplies the backup licence path and is then disposed; the second
    ''' reads the text written there at startup, reports it, stays at edition 0 and shows Buy Now.
    ''' Finally deletes the file so later tests never see it.
    ''' </summary>
    <Fact>
    Public Sub AnUnusableLicenceFileLeavesTheTrialEditionAndSaysSo()
        Dim seen As String() = Nothing, edition = -1, buyNow = False, file = ""
        Ui.Run(Sub()
                   Dim probe = OpenMain()
                   file = CStr(Ctl(probe, "FullFilePathBackUpLicense"))
                   probe.Dispose()
                   Directory.CreateDirectory(Path.GetDirectoryName(file))
                   IO.File.WriteAllText(file, "not a licence")
                   Try
                       Dim main = OpenMain()
                       seen = Modals.Seen.ToArray() : edition = CInt(Ctl(main, "APP_CURRENT_EDITION"))
                       buyNow = Ctl(main, "iHelpBuyNow").Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                   Finally
                       IO.File.Delete(file)
                   End Try
               End Sub)
        Assert.Equal({"Error: No valid licence was found on this computer."}, seen)
        Assert.Equal(0, edition)
        Assert.True(buyNow)
    End Sub
End Class
