Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

' The site started with start.sh on a free 127.0.0.1 port, over a database of its own made from the shipped
' schema and the rows below; src/App_Data and a running site are left alone.
Public Class Site
    Implements IDisposable

    ''' <summary>
    ''' These rows run in the same sqlite3 call as schema.sql, right after it. DoctorHospital and
    ''' Consultation name hospital H1, which is not inserted here. PortalPatient's third column is
    ''' the link's active flag: PT00000003's link is 0, so its consultation (4) stays out of the
    ''' "All" view. Consultation 3 is the only one at H2.
    ''' </summary>
    Private Const Rows As String = "
INSERT INTO MultiHospital VALUES ('H2', 'City Clinic', 'Y'), ('H3', 'Rural Centre', 'Y');
INSERT INTO Doctor VALUES ('D1', 'Dr. Asha Menon', 'Y'), ('D2', 'Dr. Ravi Kumar', 'Y'), ('D3', 'Dr. Retired', 'N'), ('D4', 'Dr. Rural', 'Y');
INSERT INTO DoctorHospital VALUES ('D1', 'H1'), ('D2', 'H1'), ('D2', 'H2'), ('D3', 'H1'), ('D4', 'H3');
INSERT INTO Patient VALUES ('PT00000001', 'John Varghese'), ('PT00000002', 'Mary Varghese'), ('PT00000003', 'Unlinked Later'),
    ('PT00000004', 'Baby Varghese');
INSERT INTO PortalPatient VALUES (1, 'PT00000001', 1), (1, 'PT00000002', 1), (1, 'PT00000003', 0), (1, 'PT00000004', 1);
INSERT INTO Consultation VALUES (1, 'OP-1', 'PT00000001', 'D1', '2026-11-02 10:00:00', 'H1'),
    (2, 'OP-2', 'PT00000002', 'D2', '2026-11-20 09:30:00', 'H1'), (3, 'OP-3', 'PT00000001', 'D2', '2026-12-01 11:00:00', 'H2'),
    (4, 'OP-4', 'PT00000003', 'D1', '2026-12-03 08:00:00', 'H1');"

    ''' <summary>
    ''' The GUID gives each Site its own folder, so separate runs never share a database or a log.
    ''' The folder serves as the site root and as TMPDIR.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "treatmentview-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly BaseUrl As String
    Private ReadOnly _host As Process

    ''' <summary>
    ''' Climbs from the test binaries to the folder that holds App.slnx. That folder supplies src,
    ''' schema.sql and start.sh.
    ''' </summary>
    Public Sub New()
        Dim root As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "App.slnx"))
            root = Path.GetDirectoryName(root)
        Loop
        Directory.CreateDirectory(Path.Combine(Folder, "App_Data"))
        ' Every entry of src except App_Data is linked, not copied. The site therefore runs the
        ' current sources, while Portal.db and ErrorLog.txt live only in Folder/App_Data.
        For Each entry As String In Directory.GetFileSystemEntries(Path.Combine(root, "src"))
            If Path.GetFileName(entry) <> "App_Data" Then File.CreateSymbolicLink(Path.Combine(Folder, Path.GetFileName(entry)), entry)
        Next
        ' The database has to exist before start.sh runs. sqlite3 creates Portal.db when it first
        ' opens it.
        Sql(File.ReadAllText(Path.Combine(root, "src", "App_Data", "schema.sql")) & Rows)

        ' Port 0 lets the system pick a free port. The listener is stopped at once so the site can
        ' bind that port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        BaseUrl = "http://127.0.0.1:" & port
        ' start.sh receives the site folder, port and temp folder through SITE, PORT and TMPDIR.
        Dim start As New ProcessStartInfo("bash", Path.Combine(root, "start.sh"))
        start.Environment("SITE") = Folder
        start.Environment("PORT") = port.ToString()
        start.Environment("TMPDIR") = Folder
        _host = Process.Start(start)
        Using client As New HttpClient()
            ' Polls the sign-in page once a second, up to 120 times. A refused connection comes
            ' out of .Result as an AggregateException and is retried, as is a non-success status.
            ' The first success returns from the constructor with the host still running.
            For attempt As Integer = 1 To 120
                Try
                    If client.GetAsync(BaseUrl & "/PP/Login.aspx").Result.IsSuccessStatusCode Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(1000)
            Next
        End Using
        ' Reached only when no attempt succeeded, after about two minutes.
        Throw New TimeoutException("The site did not start on " & BaseUrl)
    End Sub

    ' Runs SQL on the site's database.
    Public Sub Sql(ByVal text As String)
        ' sqlite3 reads the statements from standard input. Closing that input lets it finish. A
        ' non-zero exit raises an exception whose message carries the whole script.
        Dim sqlite As Process = Process.Start(New ProcessStartInfo("sqlite3", Path.Combine(Folder, "App_Data", "Portal.db")) With {.RedirectStandardInput = True})
        sqlite.StandardInput.Write(text)
        sqlite.StandardInput.Close()
        sqlite.WaitForExit()
        If sqlite.ExitCode <> 0 Then Throw New InvalidOperationException("sqlite3 failed: " & text)
    End Sub

    ''' <summary>
    ''' Kill(True) also ends the processes that start.sh launched. Waiting for exit before deleting
    ''' keeps the folder from being removed while the server still uses it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _host.Kill(True)
        _host.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class

' A browser's session with the site: its cookies, and the page it shows.
Public Class Browser
    ''' <summary>
    ''' Each Browser has its own handler and so its own cookies. The session cookie set at sign-in
    ''' is sent on every later request.
    ''' </summary>
    Private ReadOnly _client As HttpClient
    ''' <summary>
    ''' Body of the last response. Options, Selected, Hidden, Div and Text all read it.
    ''' </summary>
    Public Page As String

    Public Sub New(ByVal site As Site, Optional ByVal followRedirects As Boolean = True)
        ' With followRedirects False the caller sees a redirect response itself instead of its
        ' target.
        _client = New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = followRedirects}) With {.BaseAddress = New Uri(site.BaseUrl)}
    End Sub

    Public Function Open(ByVal url As String) As HttpResponseMessage
        ' Blocks on the request. Page is replaced whatever the status code.
        Dim response As HttpResponseMessage = _client.GetAsync(url).Result
        Page = response.Content.ReadAsStringAsync().Result
        Return response
    End Function

    ' Signs in through the stand-in, which opens the page.
    Public Sub SignIn(ByVal user As String)
        ' Every sign-in passes an empty patient and hospital H1. With redirects followed, Page
        ' ends as the page the sign-in redirects to.
        Open("/PP/Login.aspx?user=" & user & "&patient=&hocode=H1")
    End Sub

    ' Chooses a value in a drop-down list, which posts the form back as the list's script does.
    Public Sub Choose(ByVal list As String, ByVal value As String)
        ' Rebuilds the post a browser would send. It copies every hidden input, such as the view
        ' state, with its value HTML-decoded, then the current choice of all three lists.
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Page, "<input[^>]*type=""hidden""[^>]*>")
            form(Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        For Each name As String In {"cmbHospital", "cmbPatient", "cmbDoctor"}
            form(name) = Selected(name)
        Next
        ' The new value and __EVENTTARGET are set last. They override the copied fields, and
        ' __EVENTTARGET names the list so the server raises that list's change.
        form(list) = value
        form("__EVENTTARGET") = list
        ' Always posts to Treatmentview.aspx, whatever page is open.
        Dim response As HttpResponseMessage = _client.PostAsync("/PP/Treatmentview.aspx", New FormUrlEncodedContent(form)).Result
        Page = response.Content.ReadAsStringAsync().Result
    End Sub

    Private Function List(ByVal name As String) As String
        ' The lazy match with Singleline stops at the first closing select. A missing list gives
        ' "", so Options returns an empty array.
        Return Regex.Match(Page, "<select name=""" & name & """.*?</select>", RegexOptions.Singleline).Value
    End Function

    Public Function Options(ByVal name As String) As String()
        ' Every value attribute inside the select, in page order.
        Return Regex.Matches(List(name), "value=""([^""]*)""").Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ' The chosen value, or the first as a browser takes it.
    Public Function Selected(ByVal name As String) As String
        ' Expects selected to be written just before value in an option tag. With no selected
        ' option the first is taken, and with no options the result is Nothing.
        Dim chosen As Match = Regex.Match(List(name), "selected=""selected"" value=""([^""]*)""")
        Return If(chosen.Success, chosen.Groups(1).Value, Options(name).FirstOrDefault())
    End Function

    ' The value of each card's hidden field.
    Public Function Hidden(ByVal field As String) As String()
        ' Repeater fields are named rptList$<item>$field, so \w+ matches any item. Values come
        ' back HTML-decoded, in card order.
        Return Regex.Matches(Page, "name=""rptList\$\w+\$" & field & """[^>]*value=""([^""]*)""").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
    End Function

    ' The text of the div, or Nothing where it is not rendered.
    Public Function Div(ByVal id As String) As String
        ' The lazy match ends at the first closing div, so text inside a nested div is cut short.
        Dim found As Match = Regex.Match(Page, "<div id=""" & id & """[^>]*>(.*?)</div>", RegexOptions.Singleline)
        Return If(found.Success, found.Groups(1).Value.Trim(), Nothing)
    End Function

    ' The page's text without tags, its white space folded.
    Public Function Text() As String
        ' Tags turn into spaces before white space is folded. Labels and values then read as one
        ' line, such as "Patient ID PT00000002".
        Return Regex.Replace(Regex.Replace(Page, "<[^>]+>", " "), "\s+", " ")
    End Function
End Class
