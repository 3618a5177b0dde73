''' <summary>
''' The page served as the start command serves it (start.sh), from a copy of the built site (src/ but its obj and
''' App_Data) in a folder of the tests' own, with a database of its own.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' The folder holding start.sh; schema.sql and the seed script are read from under it.
    ''' </summary>
    Public ReadOnly Root As String
    Public ReadOnly SiteFolder As String
    Public ReadOnly BaseUrl As String
    Private ReadOnly host As Process

    ''' <summary>
    ''' Runs once for the Site collection: it copies the site, starts it with start.sh and waits
    ''' until the site serves.
    ''' </summary>
    Public Sub New()
        Root = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the test binaries' folder until it finds one holding start.sh; if none does,
        ' Root becomes Nothing and Path.Combine throws.
        While Not File.Exists(Path.Combine(Root, "start.sh"))
            Root = Path.GetDirectoryName(Root)
        End While
        ' A new folder for each fixture, so separate runs never share files.
        SiteFolder = Path.Combine(Path.GetTempPath(), "casettings-tests-" & Guid.NewGuid().ToString("N"))
        Dim source = Path.Combine(Root, "src")
        For Each sourceFile In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            Dim relative = sourceFile.Substring(source.Length + 1)
            If relative.StartsWith("obj") OrElse relative.StartsWith("App_Data") Then Continue For
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(SiteFolder, relative)))
            File.Copy(sourceFile, Path.Combine(SiteFolder, relative))
        Next
        ' Lets |DataDirectory| in connection strings used inside the test process resolve to the
        ' copy's App_Data.
        AppDomain.CurrentDomain.SetData("DataDirectory", Path.Combine(SiteFolder, "App_Data") & Path.DirectorySeparatorChar)

        ' Port 0 lets the system pick an unused port. The HTTP and FastCGI ports are picked
        ' separately and handed to start.sh along with the site folder.
        Dim port = FreePort()
        BaseUrl = "http://127.0.0.1:" & port
        Dim start As New ProcessStartInfo("bash", """" & Path.Combine(Root, "start.sh") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        start.EnvironmentVariables("SITE") = SiteFolder
        start.EnvironmentVariables("PORT") = port.ToString()
        start.EnvironmentVariables("FASTCGI_PORT") = FreePort().ToString()
        host = Process.Start(start)
        ' Blocks while reading the script's output until a line starts with Sign in at; a null
        ' line means the output ended first.
        Dim line As String = host.StandardOutput.ReadLine()
        While line IsNot Nothing AndAlso Not line.StartsWith("Sign in at")
            line = host.StandardOutput.ReadLine()
        End While
        If line Is Nothing Then Throw New InvalidOperationException("start.sh ended before it served the page")
    End Sub

    Private ReadOnly Property LogFile As String
        Get
            Return Path.Combine(SiteFolder, "App_Data", "Logs", "ErrorLog.txt")
        End Get
    End Property

    Private ReadOnly Property DatabaseFile As String
        Get
            Return Path.Combine(SiteFolder, "App_Data", "CASettings.db")
        End Get
    End Property

    Public ReadOnly Property LogText As String
        Get
            ' Empty text when nothing has been logged yet.
            Return If(File.Exists(LogFile), File.ReadAllText(LogFile), "")
        End Get
    End Property

    ''' <summary>An empty log, and a new database from the schema and the stand-in master rows, as the start command makes it.</summary>
    Public Sub Reset()
        ' File.Delete does not throw for a missing file, so Reset also works on the first run.
        File.Delete(LogFile)
        File.Delete(DatabaseFile)
        ' The schema and seed run in one sqlite3 call, which creates the database file anew.
        Sql(File.ReadAllText(Path.Combine(Root, "src", "App_Data", "schema.sql")) & File.ReadAllText(Path.Combine(Root, "stubs", "seed.sql")))
    End Sub

    ''' <summary>Runs SQL on the site's database with the sqlite3 shell and returns what it prints.</summary>
    Public Function Sql(ByVal script As String) As String
        Dim shell As New ProcessStartInfo("sqlite3", """" & DatabaseFile & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using sqlite = Process.Start(shell)
            ' The script goes on standard input; closing that input lets the shell finish and
            ' exit.
            sqlite.StandardInput.Write(script)
            sqlite.StandardInput.Close()
            ' Reading to the end before waiting keeps the shell from blocking on a full output
            ' pipe.
            Dim output = sqlite.StandardOutput.ReadToEnd()
            sqlite.WaitForExit()
            ' Trimmed, so a single row comes back without its newline, e.g. NS02|45.
            Return output.Trim()
        End Using
    End Function

    Private Shared Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends SIGTERM to the bash running start.sh and waits for it to end. It then removes the
        ' copy with its database, log and browser profile.
        Process.Start("kill", "-TERM " & host.Id).WaitForExit()
        host.WaitForExit()
        Directory.Delete(SiteFolder, True)
    End Sub

End Class

''' <summary>
''' Binds the Site name to one SiteFixture, shared by every class marked with that name.
''' </summary>
<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class

''' <summary>A browser session on the page: cookies, the page's form fields and its postbacks.</summary>
Public Class PageSession

    Private ReadOnly site As SiteFixture
    ''' <summary>
    ''' The cookie container keeps the session cookie set at sign-in, so later requests act as the
    ''' same user.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer()})
    ''' <summary>
    ''' The body of the last response; Value, Checked and PostBack all read it.
    ''' </summary>
    Public Html As String

    Public Sub New(ByVal site As SiteFixture, ByVal userName As String, Optional ByVal counterCode As String = "CA01")
        Me.site = site
        ' HttpClient follows the sign-in redirect, so Html becomes the settings page.
        [Get]("/SignIn.axd?UserName=" & userName & "&CACounterCode=" & counterCode)
    End Sub

    Public Sub [Get](ByVal path As String)
        Html = Answer(client.GetAsync(site.BaseUrl & path).Result)
    End Sub

    ''' <summary>Posts the form back as the browser does after a click on target; changes set fields, Nothing unticks a box.</summary>
    Public Sub PostBack(ByVal target As String, ByVal ParamArray changes() As String)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim name = Attribute(input.Value, "name"), type = Attribute(input.Value, "type")
            ' Like a browser, skips inputs without a name, buttons and unticked boxes. Hidden
            ' fields, including the page's state fields, are posted as rendered.
            If name Is Nothing OrElse type = "button" OrElse (type = "checkbox" AndAlso Not input.Value.Contains("checked=")) Then Continue For
            ' A ticked box posts on; other inputs post their value attribute, or empty text when
            ' they have none.
            form(name) = If(type = "checkbox", "on", If(Attribute(input.Value, "value"), ""))
        Next
        ' __EVENTTARGET names the control that ASP.NET treats as the one that raised the postback.
        form("__EVENTTARGET") = target
        For i = 0 To changes.Length - 1 Step 2
            ' Works on pairs of name and value; Nothing removes the field, which unticks a box or
            ' drops an input.
            If changes(i + 1) Is Nothing Then form.Remove(changes(i)) Else form(changes(i)) = changes(i + 1)
        Next
        ' Always posts to the bare page path, so query string values such as DoCode are not sent.
        Html = Answer(client.PostAsync(site.BaseUrl & "/Casualty/CASettings.aspx", New FormUrlEncodedContent(form)).Result)
    End Sub

    ''' <summary>The value of the input with this id, "" when it has none.</summary>
    Public Function Value(ByVal id As String) As String
        Return If(Attribute(InputTag(id), "value"), "")
    End Function

    Public Function Checked(ByVal id As String) As Boolean
        ' True when the tag has any checked attribute; also False when no input has this id.
        Return InputTag(id).Contains("checked=")
    End Function

    Private Function InputTag(ByVal id As String) As String
        ' The first input whose tag has this exact id in double quotes; empty text when there is
        ' none.
        Return Regex.Match(Html, "<input [^>]*id=""" & id & """[^>]*>").Value
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        ' The leading whitespace keeps name from matching the end of a longer attribute name, such
        ' as id inside data-id. Only double-quoted values are found.
        Dim found = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, Net.WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    Private Shared Function Answer(ByVal response As HttpResponseMessage) As String
        Dim body = response.Content.ReadAsStringAsync().Result
        ' A failed status throws with its code and body, so a server error shows the page's text
        ' in the test output.
        If Not response.IsSuccessStatusCode Then Throw New HttpRequestException(CInt(response.StatusCode) & ": " & body)
        Return body
    End Function

End Class
