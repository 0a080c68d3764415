''' <summary>
''' Checks that the program's own default frmMain becomes visible within Pump's time limit, still
''' has controls after 500 ms more of messages, and opens no window that Modals records.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub MainWindowOpensWithoutAnyMessage()
        Dim shown As Boolean, controls As Integer, seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = DefaultForm("frmMain")
                   main.Show()
                   shown = Pump(Function() main.Visible)
                   Pump(500)
                   controls = main.Controls.Count
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.True(shown)
        Assert.NotEqual(0, controls)
        Assert.Empty(seen)
    End Sub
End Class
