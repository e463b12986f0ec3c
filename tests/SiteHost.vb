Imports System.IO
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

''' <summary>Serves a temporary copy of the built site with serve.sh (Mono behind nginx) on a free port of 127.0.0.1,
''' with the given appSettings and the vendor's build information stand-in in a folder of its own.</summary>
Public NotInheritable Class SiteHost
    Implements IDisposable

    ''' <summary>
    ''' A new folder for each host holds the site copy, the vendor folder and the server's TMPDIR,
    ''' and Dispose deletes all of it.
    ''' </summary>
    Private ReadOnly _root As String = Path.Combine(Path.GetTempPath(), "upgrades-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _server As Process
    Public ReadOnly Client As HttpClient
    Public ReadOnly BaseUrl As String

    ''' <summary>
    ''' Each settings key must already exist in web.config, because First throws when no add element
    ''' has that key.
    ''' </summary>
    Public Sub New(buildInfo As String, Optional settings As Dictionary(Of String, String) = Nothing)
        Dim project As String = AppContext.BaseDirectory
        ' Walks up parent folders from the test output folder until it finds the one that holds
        ' serve.sh.
        Do Until File.Exists(Path.Combine(project, "serve.sh"))
            project = Path.GetDirectoryName(project)
        Loop
        Dim site As String = Path.Combine(_root, "site")
        Directory.CreateDirectory(Path.Combine(site, "bin"))
        ' Copies only the top-level files of src/bin; subfolders are not copied.
        For Each source As String In Directory.GetFiles(Path.Combine(project, "src", "bin"))
            File.Copy(source, Path.Combine(site, "bin", Path.GetFileName(source)))
        Next
        Dim port As Integer = FreePort()
        BaseUrl = "http://127.0.0.1:" & port
        Dim config As XDocument = XDocument.Load(Path.Combine(project, "src", "web.config"))
        ' Points BuildInfoUrl at the host's own port, so the site's build check queries the same
        ' server.
        config.Root.Element("appSettings").Elements("add").First(Function(a) a.@key = "BuildInfoUrl").@value = BaseUrl & "/buildinfo.txt"
        ' These run after BuildInfoUrl is set, so a BuildInfoUrl entry in settings would replace
        ' it.
        For Each setting In If(settings, New Dictionary(Of String, String))
            config.Root.Element("appSettings").Elements("add").First(Function(a) a.@key = setting.Key).@value = setting.Value
        Next
        config.Save(Path.Combine(site, "web.config"))
        Directory.CreateDirectory(Path.Combine(_root, "vendor"))
        ' Needs the vendor folder created just above, since SetBuildInfo writes into it.
        SetBuildInfo(buildInfo)

        Dim start As New ProcessStartInfo("bash", {Path.Combine(project, "serve.sh"), port.ToString(), site, Path.Combine(_root, "vendor")})
        ' Keeps temporary files the server writes under TMPDIR inside the folder that Dispose
        ' deletes.
        start.Environment("TMPDIR") = _root
        _server = Process.Start(start)
        ' With redirects off, callers see the 302 and its Location header instead of the target
        ' page.
        Client = New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = New Uri(BaseUrl)}
        ' Polls every 200 ms for up to 60 seconds; connection errors reach .Result as
        ' AggregateException and only mean another try.
        Dim deadline As Date = Date.Now.AddSeconds(60)
        Do
            Try
                If Client.GetAsync("/upgrades/Default.aspx").Result.IsSuccessStatusCode Then Exit Do
            Catch ex As AggregateException
            End Try
            If Date.Now > deadline Then Throw New TimeoutException("The site did not start at " & BaseUrl)
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>What the vendor stand-in answers; Nothing removes it, so it answers 404.</summary>
    Public Sub SetBuildInfo(text As String)
        ' The site reads the file again at each check, so a change takes effect at the next check.
        Dim file As String = Path.Combine(_root, "vendor", "buildinfo.txt")
        If text Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, text)
    End Sub

    ''' <summary>
    ''' query is appended as given, so it must be empty or start with "?".
    ''' </summary>
    Public Function GetPage(query As String) As String
        Return Client.GetStringAsync("/upgrades/Default.aspx" & query).Result
    End Function

    ''' <summary>Posts the page back as its LinkButton would, with the page's own hidden fields.</summary>
    Public Function PostBack(page As String, eventTarget As String) As String
        Dim fields As New Dictionary(Of String, String) From {{"__EVENTTARGET", eventTarget}, {"__EVENTARGUMENT", ""}}
        ' Only inputs with exactly this attribute order match; a field that is not found is left
        ' out of the post.
        For Each field As Match In Regex.Matches(page, "<input type=""hidden"" name=""(__VIEWSTATE|__EVENTVALIDATION)"" id=""\w+"" value=""([^""]*)""")
            ' Attribute values are HTML-encoded in the page, so they are decoded here and
            ' FormUrlEncodedContent encodes them for the form.
            fields(field.Groups(1).Value) = WebUtility.HtmlDecode(field.Groups(2).Value)
        Next
        Return Client.PostAsync("/upgrades/Default.aspx", New FormUrlEncodedContent(fields)).Result.Content.ReadAsStringAsync().Result
    End Function

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system pick an unused port, which is read back and released for
        ' serve.sh.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Client.Dispose()
        ' Kills the whole process tree started through bash, and waits so no server process still
        ' uses the folder deleted next.
        _server.Kill(True)
        _server.WaitForExit()
        Directory.Delete(_root, True)
    End Sub
End Class
