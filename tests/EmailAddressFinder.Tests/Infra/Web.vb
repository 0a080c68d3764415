' Starts the web stand-in (stubs/WebStandIn, a mono process) on loopback over a temp folder of pages
' that the test writes, and points the program's settings at it as its proxy.
Imports System.Net.Sockets

Public Class Web
    Implements IDisposable
    ''' <summary>The folder the stand-in serves: Folder/host/path.</summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "web-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As Integer
    Private ReadOnly Proc As Process
    Private ReadOnly Log As New List(Of String)

    ''' <summary>Starts the stand-in on port (0: a free one; 80 for the licence server list).</summary>
    Public Sub New(Optional port As Integer = 0)
        Directory.CreateDirectory(Folder)
        If port = 0 Then
            Dim l As New TcpListener(IPAddress.Loopback, 0)
            l.Start() : port = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        End If
        Me.Port = port
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebStandIn.exe")
        Proc = New Process With {.StartInfo = New ProcessStartInfo("mono", """" & exe & """ """ & Folder & """ --port " & port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}}
        Dim ready As New Threading.ManualResetEventSlim
        AddHandler Proc.OutputDataReceived, Sub(s, e)
                                                If e.Data Is Nothing Then ready.Set() : Return
                                                If e.Data.StartsWith("Web stand-in on") Then ready.Set() Else SyncLock Log : Log.Add(e.Data) : End SyncLock
                                            End Sub
        Proc.Start()
        Proc.BeginOutputReadLine() : Proc.BeginErrorReadLine()
        If Not ready.Wait(20000) OrElse Proc.HasExited Then Dispose() : Throw New InvalidOperationException("the web stand-in did not start on port " & port)
    End Sub

    ''' <summary>Writes a page the stand-in serves at url ("http://host/path"; a path ending in "/" is its index.html).</summary>
    Public Sub Page(url As String, html As String)
        Dim u As New Uri(url)
        Dim file = Path.Combine(Folder, u.Host, Uri.UnescapeDataString(u.AbsolutePath).TrimStart("/"c))
        If u.AbsolutePath.EndsWith("/") Then file = Path.Combine(file, "index.html")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, html)
    End Sub

    ''' <summary>The requests served so far, each "METHOD url -> status".</summary>
    Public ReadOnly Property Requests As String()
        Get
            SyncLock Log
                Return Log.ToArray()
            End SyncLock
        End Get
    End Property

    ''' <summary>Gives main fresh settings (AppSettings defaults) through the stand-in as proxy, then
    ''' change(settings), saved by the program's SaveSettings so the jobs' LoadSettings read them.</summary>
    Public Sub Use(main As Form, Optional change As Action(Of Object) = Nothing)
        Settings(main, Sub(s)
                           s.UseProxyServer = True : s.ProxyServerName = "127.0.0.1" : s.ProxyServerPort = Port
                           change?.Invoke(s)
                       End Sub)
    End Sub

    ''' <summary>Fresh settings (AppSettings defaults) for main, then change(settings), saved as above.</summary>
    Public Shared Sub Settings(main As Form, Optional change As Action(Of Object) = Nothing)
        Dim s = Activator.CreateInstance(main.GetType().Assembly.GetType("EmailAddressFinder.AppSettings", True))
        change?.Invoke(s)
        SetMember(main, "mySetting", s)
        CallMember(main, "SaveSettings")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not Proc.HasExited Then Proc.Kill() : Proc.WaitForExit(5000)
        Catch
        End Try
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
