Public Class Scratch
    <Fact>
    Public Sub Probe()
        Dim msg = ""
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test", "b@x.test", "A@X.test", "a@x.test")
                   msg = "ctx=" & If(Threading.SynchronizationContext.Current Is Nothing, "none", Threading.SynchronizationContext.Current.GetType().Name)
                   AddHandler Application.ThreadException, Sub(s, e) msg &= " EXC " & e.Exception.ToString()
                   Modals.Answers.Enqueue(DialogResult.Yes)
                   Click(main, "iToolsSelectDuplicates")
                   Pump(5000)
                   msg &= " seen=" & String.Join(";", Modals.Seen) & " rows=" & Ctl(main, "gridViewEmailList").RowCount
               End Sub)
        Console.WriteLine("PROBE " & msg)
    End Sub
End Class
