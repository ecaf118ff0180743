' Starts the program as the start script does (mono-fastcgi-server4 behind nginx on 127.0.0.1), on a
' copy of the site with a fresh database made from the shipped schema.
Public Class Site
    Implements IDisposable

    ''' <summary>
    ''' A new GUID folder under the temp directory, so each fixture works on its own copy of the
    ''' site and database.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "processaccessrequest-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly BaseUrl As String
    Private ReadOnly _fastCgi, _nginx As Diagnostics.Process

    Public Sub New()
        Dim repository As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(repository, "nginx.conf"))
            ' TrimEnd drops the trailing slash so that GetDirectoryName gives the parent: "/a/b/"
            ' becomes "/a/b", then "/a".
            repository = Path.GetDirectoryName(repository.TrimEnd("/"c))
        Loop
        Directory.CreateDirectory(Path.Combine(Root, "run"))
        ' Copies the repository's src folder into Root, giving Root/src, and waits for the copy to
        ' end before touching its files.
        Diagnostics.Process.Start("cp", "-r " & Path.Combine(repository, "src") & " " & Root).WaitForExit()
        ' Removes the copied database so the schema script below builds a fresh one in a new file.
        File.Delete(Path.Combine(Root, "src/App_Data/App.db"))
        Execute(File.ReadAllText(Path.Combine(Root, "src/App_Data/schema.sql")))
        ' Rows are given by column position. List 2 is the one with an image and time-based access
        ' required, as the page tests expect.
        Execute("INSERT INTO Users VALUES ('jsmith', 'John', 'Smith'), ('approver', 'Ann', 'Approver'), ('second', 'Sam', 'Second');
                 INSERT INTO PasswordLists VALUES (1, 'Servers', '\Infrastructure\Servers', 'Server logins', NULL, 0), (2, 'Firewalls', '\Infrastructure\Firewalls', 'Edge devices', 'firewall.png', 1);
                 INSERT INTO Passwords VALUES (10, 1, 'db01 root', 'Database server');")

        Dim port As Integer = FreePort(), fastCgiPort As Integer = FreePort()
        File.WriteAllText(Path.Combine(Root, "run/nginx.conf"), File.ReadAllText(Path.Combine(repository, "nginx.conf")).Replace("127.0.0.1:8080", "127.0.0.1:" & port).Replace("127.0.0.1:9000", "127.0.0.1:" & fastCgiPort))
        ' exec makes sh replace itself with the server, so the process kept here is the server
        ' that Dispose kills; its output goes to run/fastcgi.log.
        _fastCgi = Diagnostics.Process.Start("sh", "-c ""exec fastcgi-mono-server4 /applications=/:" & Root & "/src/ /socket=tcp:127.0.0.1:" & fastCgiPort & " > " & Root & "/run/fastcgi.log 2>&1""")
        ' -p sets the prefix to Root, so the config path and log paths resolve under Root.
        _nginx = Diagnostics.Process.Start("nginx", "-p " & Root & "/ -c run/nginx.conf -e run/error.log")
        BaseUrl = "http://127.0.0.1:" & port
        Dim deadline As DateTime = DateTime.Now.AddSeconds(90)
        Do
            Try
                ' A GET with no UserID gets 400 from the sign-in handler only once nginx and the
                ' application both answer, so 400 means ready.
                If New Browser(Me).Get("/signin.ashx").Status = 400 Then Exit Do
            Catch ex As WebException When DateTime.Now < deadline
            End Try
            Threading.Thread.Sleep(500)
        Loop
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the operating system pick a free port, which is read and then released for
        ' the servers to bind.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Private Function Run(Of T)(sql As String, values As Object(), action As Func(Of SqliteCommand, T)) As T
        ' Opens the copied database file directly, the same file the running program uses.
        Using connection As New SqliteConnection("Data Source=" & Root & "/src/App_Data/App.db")
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    ' Values are bound as given, with no Nothing-to-DBNull step as in Common.Run.
                    command.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return action(command)
            End Using
        End Using
    End Function

    Public Sub Execute(sql As String, ParamArray values As Object())
        Run(sql, values, Function(command) command.ExecuteNonQuery())
    End Sub

    ' The first column of the first row, as text; Nothing when there is no row.
    Public Function Scalar(sql As String, ParamArray values As Object()) As String
        ' A SQL NULL comes back as DBNull, whose ToString gives an empty string rather than
        ' Nothing.
        Return Run(sql, values, Function(command) command.ExecuteScalar()?.ToString())
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' nginx -s stop signals the running master through the pid file under the same prefix;
        ' after that the started nginx process is awaited.
        Diagnostics.Process.Start("nginx", "-p " & Root & "/ -c run/nginx.conf -e run/error.log -s stop").WaitForExit()
        _nginx.WaitForExit()
        ' Killing the started process stops the FastCGI server itself, because the shell exec'd
        ' into it.
        _fastCgi.Kill()
        _fastCgi.WaitForExit()
        Directory.Delete(Root, True)
    End Sub
End Class

' A browser with its own cookies: follows no redirect, and posts the form back as a click would.
Public Class Browser
    Private ReadOnly _site As Site
    ''' <summary>
    ''' Holds the session cookie, so values set by SignIn stay in place for this browser's later
    ''' requests.
    ''' </summary>
    Private ReadOnly _cookies As New CookieContainer()

    Public Sub New(site As Site)
        _site = site
    End Sub

    ''' <summary>
    ''' Location is only filled for redirects, and Body holds whatever the response carried.
    ''' </summary>
    Public Class Response
        Public Status As Integer
        Public Location As String
        Public Body As String
    End Class

    Public Function [Get](path As String) As Response
        Return Send(path, Nothing)
    End Function

    Public Function SignIn(query As String) As Response
        ' query is appended after the approver's fields, e.g.
        ' "AccessRequestID=5&PassiveNode=True".
        Return [Get]("/signin.ashx?UserID=approver&FirstName=Ann&Surname=Approver&" & query)
    End Function

    Public Function Open() As Response
        Return [Get]("/passwords/shared/processaccessrequest.aspx")
    End Function

    ' Posts the page's form as the browser holds it, with the given fields changed (Nothing: not posted).
    Public Function Click(page As Response, button As String, Optional changes As Dictionary(Of String, String) = Nothing) As Response
        Dim form As New Dictionary(Of String, String)
        ' Reads self-closing inputs with double-quoted attributes, so hidden fields such as the
        ' view state go back as rendered; values are HTML-decoded.
        For Each input As Match In Regex.Matches(page.Body, "<input ([^>]*)/>")
            Dim attributes = Regex.Matches(input.Groups(1).Value, "(\w+)=""([^""]*)""").Cast(Of Match)().ToDictionary(Function(m) m.Groups(1).Value, Function(m) WebUtility.HtmlDecode(m.Groups(2).Value))
            If Not attributes.ContainsKey("name") Then Continue For
            Dim type As String = attributes("type")
            ' Unchecked radios and checkboxes are not posted, as in a browser; a checked checkbox
            ' with no value posts "on".
            If (type = "radio" OrElse type = "checkbox") AndAlso Not attributes.ContainsKey("checked") Then Continue For
            form(attributes("name")) = If(attributes.ContainsKey("value"), attributes("value"), If(type = "checkbox", "on", ""))
        Next
        ' The reason is a textarea, which the input pattern above does not catch, so it is read on
        ' its own.
        form("Reason") = WebUtility.HtmlDecode(Regex.Match(page.Body, "name=""Reason""[^>]*>\s*([^<]*)</textarea>").Groups(1).Value)
        ' __EVENTTARGET names the control whose postback Web Forms raises, which is how a link
        ' button's click arrives.
        form("__EVENTTARGET") = button
        If changes IsNot Nothing Then
            For Each change In changes
                form(change.Key) = change.Value
            Next
        End If
        ' Fields whose value is Nothing are dropped here, so a change to Nothing removes a field
        ' from the post.
        Return Send("/passwords/shared/processaccessrequest.aspx", String.Join("&", form.Where(Function(f) f.Value IsNot Nothing).Select(Function(f) f.Key & "=" & Uri.EscapeDataString(f.Value))))
    End Function

    Private Function Send(path As String, body As String) As Response
        Dim request = CType(WebRequest.Create(_site.BaseUrl & path), HttpWebRequest)
        request.CookieContainer = _cookies
        ' Redirects are returned as they are, so tests can check the 302 and its Location.
        request.AllowAutoRedirect = False
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(body)
            End Using
        End If
        Dim answer As HttpWebResponse
        Try
            answer = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            answer = CType(ex.Response, HttpWebResponse)
        End Try
        Using answer
            Using reader As New StreamReader(answer.GetResponseStream())
                Return New Response With {.Status = CInt(answer.StatusCode), .Location = answer.Headers("Location"), .Body = reader.ReadToEnd()}
            End Using
        End Using
    End Function
End Class
