' Stand-in for the web as the program reaches it through its proxy setting: the sites (pages kept
' in a folder), the search engines that frmMain.operation names (Google and its country addresses,
' Yahoo, Bing, Altavista, Ask, Baidu, Dmoz), the vendor's activation server list and the licence
' (activation) web service, which always refuses. A plain-HTTP proxy on loopback.
' Start: mono WebStandIn.exe <folder> [--port N]   (port 80 unless told otherwise)
' <folder>/<host>/<path> holds a site's pages (a folder's index.html).
Module WebStandIn
    Private SiteFolder As String
    Private Port As Integer = 80

    Sub Main(ByVal args As String())
        Dim i As Integer = 0
        Do While i < args.Length
            If args(i) = "--port" AndAlso i + 1 < args.Length Then
                i += 1
                Port = Integer.Parse(args(i))
            Else
                SiteFolder = Path.GetFullPath(args(i)).TrimEnd(Path.DirectorySeparatorChar)
            End If
            i += 1
        Loop
        If SiteFolder Is Nothing Then
            Console.WriteLine("Usage: mono WebStandIn.exe <folder> [--port N]")
            Environment.Exit(1)
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start()
        Console.WriteLine("Web stand-in on 127.0.0.1:" & Port & ", sites in " & SiteFolder)
        Do
            Dim worker As New Thread(Sub(state)
                                         Try
                                             Serve(state)
                                         Catch ex As IOException
                                             ' A client that drops its connection loses only its own answer.
                                         End Try
                                     End Sub)
            worker.IsBackground = True
            worker.Start(listener.AcceptTcpClient())
        Loop
    End Sub

    ' One request per connection (Connection: close).
    Private Sub Serve(ByVal state As Object)
        Using client As TcpClient = DirectCast(state, TcpClient)
            Dim stream As NetworkStream = client.GetStream()
            Dim parts As String() = If(ReadLine(stream), "").Split(" "c)
            If parts.Length < 3 Then Return
            Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim line As String = ReadLine(stream)
            Do While Not String.IsNullOrEmpty(line)
                Dim colon As Integer = line.IndexOf(":"c)
                If colon > 0 Then headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
                line = ReadLine(stream)
            Loop
            Dim status As Integer = 200, contentType As String = "text/html", content As Byte()
            ' A proxy request names the whole address; a direct one its path and a Host header.
            Dim target As String = parts(1)
            If Not target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then
                target = "http://" & If(headers.ContainsKey("Host"), headers("Host"), "127.0.0.1") & target
            End If
            Try
                Dim body As String = ""
                If headers.ContainsKey("Content-Length") Then
                    If headers.ContainsKey("Expect") Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                    Dim data(Integer.Parse(headers("Content-Length")) - 1) As Byte
                    Dim read As Integer = 0
                    Do While read < data.Length
                        Dim n As Integer = stream.Read(data, read, data.Length - read)
                        If n = 0 Then Exit Do
                        read += n
                    Loop
                    body = Encoding.UTF8.GetString(data, 0, read)
                End If
                content = Answer(parts(0), New Uri(target), body, status, contentType)
            Catch ex As Exception
                status = 500
                content = Encoding.UTF8.GetBytes(WebUtility.HtmlEncode(ex.Message))
            End Try
            Console.WriteLine(parts(0) & " " & target & " -> " & status)
            ' Only three status lines are ever sent: 200 OK, 404 Not Found, and Internal Server
            ' Error for anything else. Real sites also send redirects and other codes.
            Send(stream, "HTTP/1.1 " & status & If(status = 200, " OK", If(status = 404, " Not Found", " Internal Server Error")) & vbCrLf &
                 "Content-Type: " & contentType & vbCrLf & "Content-Length: " & content.Length & vbCrLf &
                 "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(content, 0, content.Length)
        End Using
    End Sub

    Private Function ReadLine(ByVal stream As NetworkStream) As String
        Dim bytes As New List(Of Byte)
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Return If(bytes.Count = 0, Nothing, Encoding.UTF8.GetString(bytes.ToArray()))
            If b = 10 Then Return Encoding.UTF8.GetString(bytes.ToArray()).TrimEnd(ControlChars.Cr)
            bytes.Add(CByte(b))
        Loop
    End Function

    Private Sub Send(ByVal stream As NetworkStream, ByVal text As String)
        Dim data As Byte() = Encoding.ASCII.GetBytes(text)
        stream.Write(data, 0, data.Length)
    End Sub

    Private Function Answer(ByVal method As String, ByVal url As Uri, ByVal body As String, ByRef status As Integer, ByRef contentType As String) As Byte()
        ' Any POST whose body holds the word Envelope gets the licence answer, whatever its host
        ' or path, while a real site answers by its address.
        If method = "POST" AndAlso body.Contains("Envelope") Then Return Licence(body, contentType)
        If url.AbsolutePath.EndsWith("/ActivationServersList.xml", StringComparison.OrdinalIgnoreCase) Then
            ' GetActivationServerURL reads three servers and the index of the default one.
            Dim service As String = "http://127.0.0.1:" & Port & "/ActivationService.asmx"
            contentType = "text/xml"
            Return Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><ActivationServers><ActivationServer1>" & service &
                "</ActivationServer1><ActivationServer2>" & service & "</ActivationServer2><ActivationServer3>" & service &
                "</ActivationServer3><DefaultActivationServer>0</DefaultActivationServer></ActivationServers>")
        End If
        ' Search hosts never reach the network. Their results come only from this folder's pages,
        ' matched by the query's words and phrases, not from a real engine's index of the web.
        Dim engine As String() = EngineOf(url.Host.ToLowerInvariant())
        If engine IsNot Nothing Then Return SearchResults(engine, url)
        Dim file As String = Path.GetFullPath(Path.Combine(SiteFolder, url.Host.ToLowerInvariant(), Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c)))
        If Directory.Exists(file) Then file = Path.Combine(file, "index.html")
        If file.StartsWith(SiteFolder & Path.DirectorySeparatorChar) AndAlso IO.File.Exists(file) Then
            Select Case Path.GetExtension(file).ToLowerInvariant()
                Case ".htm", ".html" : contentType = "text/html"
                Case ".txt" : contentType = "text/plain"
                Case ".xml" : contentType = "text/xml"
                Case Else : contentType = "application/octet-stream"
            End Select
            Return IO.File.ReadAllBytes(file)
        End If
        status = 404
        Return Encoding.UTF8.GetBytes("<html><body><h1>Not Found</h1></body></html>")
    End Function

    ' An engine's URL as operation builds it: query parameter; offset parameters with the number of
    ' their first result (P: a page number); count parameters; results per page when none is given.
    Private Function EngineOf(ByVal host As String) As String()
        If Regex.IsMatch(host, "(^|\.)google\.[a-z.]+$") Then Return {"q", "start=0", "num", "10"}
        If host = "search.yahoo.com" Then Return {"p", "b=1", "n", "10"}
        If host.EndsWith("bing.com") Then Return {"q", "first=1", "count", "10"}
        If host.EndsWith("altavista.com") Then Return {"q", "b=1,stq=0", "count,nbq", "10"}
        If host.EndsWith("ask.com") Then Return {"q", "page=P", "count", "10"}
        If host.EndsWith("baidu.com") Then Return {"wd", "pn=0", "rn", "10"}
        If host.EndsWith("dmoz.org") Then Return {"q", "start=0", "", "20"}
        Return Nothing
    End Function

    Private Function SearchResults(ByVal engine As String(), ByVal url As Uri) As Byte()
        Dim query As New Dictionary(Of String, String)
        ' Query values are unescaped, with + read as a space, then trimmed, so "blue+gadget" and
        ' "blue gadget" give the same search.
        For Each pair As String In url.Query.TrimStart("?"c).Split("&"c)
            Dim eq As Integer = pair.IndexOf("="c)
            If eq > 0 Then query(pair.Substring(0, eq)) = Uri.UnescapeDataString(pair.Substring(eq + 1).Replace("+", " ")).Trim()
        Next
        Dim count As Integer = Integer.Parse(engine(3)), offset As Integer = 0, value As Integer
        For Each name As String In engine(2).Split(","c)
            If query.ContainsKey(name) AndAlso Integer.TryParse(query(name), value) AndAlso value > 0 Then count = value
        Next
        For Each pair As String In engine(1).Split(","c)
            Dim kv As String() = pair.Split("="c)
            If query.ContainsKey(kv(0)) AndAlso Integer.TryParse(query(kv(0)), value) Then
                offset = If(kv(1) = "P", (value - 1) * count, value - Integer.Parse(kv(1)))
            End If
        Next
        offset = Math.Max(offset, 0)
        Dim words As String = If(query.ContainsKey(engine(0)), query(engine(0)), "")
        Dim found As List(Of String()) = PagesHolding(words)
        Dim html As New StringBuilder("<html><head><title>" & WebUtility.HtmlEncode(words) & "</title></head><body><p>" & found.Count & " results</p><ol start=""" & (offset + 1) & """>")
        For Each page As String() In found.Skip(offset).Take(count)
            html.Append("<li><a href=""" & WebUtility.HtmlEncode(page(0)) & """>" & WebUtility.HtmlEncode(page(1)) & "</a></li>")
        Next
        Return Encoding.UTF8.GetBytes(html.Append("</ol></body></html>").ToString())
    End Function

    ' The folder's pages (address, title) whose text holds the query: every word or "phrase", one of
    ' the words joined by OR, none of the -words.
    Private Function PagesHolding(ByVal words As String) As List(Of String())
        Dim groups As New List(Of List(Of String)), excluded As New List(Of String), joinNext As Boolean = False
        For Each m As Match In Regex.Matches(words, "-?""[^""]*""|\S+")
            Dim term As String = m.Value.TrimStart("-"c).Trim(""""c)
            If m.Value = "OR" Then
                joinNext = groups.Count > 0
            ElseIf m.Value.StartsWith("-") AndAlso term <> "" Then
                excluded.Add(term)
            ElseIf term <> "" Then
                If joinNext Then groups(groups.Count - 1).Add(term) Else groups.Add(New List(Of String) From {term})
                joinNext = False
            End If
        Next
        Dim found As New List(Of String())
        If groups.Count = 0 OrElse Not Directory.Exists(SiteFolder) Then Return found
        For Each file As String In Directory.GetFiles(SiteFolder, "*.htm*", SearchOption.AllDirectories).OrderBy(Function(f) f, StringComparer.Ordinal)
            Dim address As String = file.Substring(SiteFolder.Length + 1).Replace(Path.DirectorySeparatorChar, "/"c)
            If Not address.Contains("/") Then Continue For
            Dim html As String = IO.File.ReadAllText(file)
            Dim text As String = Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(html, "<[^>]*>", " ")), "\s+", " ")
            Dim has As Func(Of String, Boolean) = Function(w) text.IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0
            If groups.All(Function(g) g.Any(has)) AndAlso Not excluded.Any(has) Then
                If address.EndsWith("/index.html") Then address = address.Substring(0, address.Length - 10)
                Dim title As String = Regex.Match(html, "<title[^>]*>(.*?)</title>", RegexOptions.Singleline Or RegexOptions.IgnoreCase).Groups(1).Value.Trim()
                found.Add({"http://" & address, If(title = "", "http://" & address, WebUtility.HtmlDecode(title))})
            End If
        Next
        Return found
    End Function

    ' The licence service answers each SOAP call in its own namespace, and always refuses:
    ' activation with TerminateApp True and the reason, un-activation with its refusal flag True.
    Private Function Licence(ByVal body As String, ByRef contentType As String) As Byte()
        Dim request As New XmlDocument()
        request.XmlResolver = Nothing
        request.LoadXml(body)
        Dim envelope As XmlElement = request.DocumentElement
        Dim operation As XmlElement = envelope.GetElementsByTagName("Body", envelope.NamespaceURI)(0).ChildNodes.OfType(Of XmlElement)().First()
        Dim result As String
        If operation.LocalName.Contains("UnActivation") Then
            result = "<XMLReturns><TerminateApp>True</TerminateApp><Notes>The licence service refuses to release this licence.</Notes></XMLReturns>"
        Else
            Dim reason As String = "The licence service accepts no licence key: activation refused."
            result = "<XMLReturns><TerminateApp>True</TerminateApp><Notes>" & reason & "</Notes><RegistrationCode></RegistrationCode><Valid>False</Valid><InvalidReason>" &
                reason & "</InvalidReason><ProductCode></ProductCode></XMLReturns>"
        End If
        contentType = If(envelope.NamespaceURI.Contains("2003/05"), "application/soap+xml; charset=utf-8", "text/xml; charset=utf-8")
        Return Encoding.UTF8.GetBytes(String.Format("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""{0}""><soap:Body><{1}Response xmlns=""{2}""><{1}Result>{3}</{1}Result></{1}Response></soap:Body></soap:Envelope>",
            envelope.NamespaceURI, operation.LocalName, operation.NamespaceURI, WebUtility.HtmlEncode(result)))
    End Function
End Module
