' Runs a test's body on its own STA thread with a WinForms message loop (pumped by Pump).
Imports System.Runtime.ExceptionServices

Public Module Ui
    ''' <summary>Runs body on a new STA thread; closes the forms it left open; rethrows its exception.</summary>
    Public Sub Run(body As Action, Optional timeoutSeconds As Integer = 120)
        Modals.Start()
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim t As New Threading.Thread(
            Sub()
                Try
                    ' Mono posts every WindowsFormsSynchronizationContext (BackgroundWorker completions) to one
                    ' control made on the first UI thread: give it one of this thread.
                    Dim marshal As New Control
                    marshal.CreateControl()
                    GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)?.SetValue(Nothing, marshal)
                    body()
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                Finally
                    For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                        If Not f.InvokeRequired Then f.Dispose()
                    Next
                End Try
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Dim finished = t.Join(timeoutSeconds * 1000)
        Modals.Reset()
        If Not finished Then Throw New TimeoutException("UI thread still running after " & timeoutSeconds & " s")
        failure?.Throw()
    End Sub

    ''' <summary>Processes window messages until done() is true; False when timeoutMs passed first.</summary>
    Public Function Pump(done As Func(Of Boolean), Optional timeoutMs As Integer = 30000) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If done() Then Return True
            Threading.Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < timeoutMs
        Return False
    End Function

    ''' <summary>Processes window messages for ms milliseconds.</summary>
    Public Sub Pump(ms As Integer)
        Pump(Function() False, ms)
    End Sub
End Module
