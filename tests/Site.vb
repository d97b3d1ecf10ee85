' Starts the site as the start command does, on a fresh database and on free ports, from a copy of the web
' root whose web.config names this site's SQL Server stand-in; stops it when disposed.
Public Class Site
    Implements IDisposable

    Public Const Page As String = "/admin/default.aspx"
    Public Const EmergencyAccess As String = "Passwordstate\EmergencyAccess"

    Public ReadOnly Url As String
    Public ReadOnly ConnectionString As String
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Start As Process

    Public Sub New()
        Me.New(False)
    End Sub

    Friend Sub New(ByVal passiveNode As Boolean)
        Dim repository As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(repository, "start"))
            repository = Path.GetDirectoryName(repository.TrimEnd("/"c))
        Loop
        Dim source As String = Path.Combine(repository, "src")
        Dim root As String = Path.Combine(Folder, "root")
        For Each file In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            Dim target As String = root & file.Substring(source.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            IO.File.Copy(file, target)
        Next

        Dim config As String = Regex.Replace(IO.File.ReadAllText(Path.Combine(root, "web.config")), "127\.0\.0\.1,\d+", "127.0.0.1," & FreePort())
        If passiveNode Then config = config.Replace("""PassiveNode"" value=""False""", """PassiveNode"" value=""True""")
        IO.File.WriteAllText(Path.Combine(root, "web.config"), config)
        ConnectionString = Regex.Match(config, "connectionString=""([^""]*)""").Groups(1).Value

        Dim info As New ProcessStartInfo("bash", "start --no-build") With {.WorkingDirectory = repository, .UseShellExecute = False}
        Dim sitePort As Integer = FreePort()
        info.EnvironmentVariables("SITE_ROOT") = root
        info.EnvironmentVariables("SITE_PORT") = sitePort.ToString
        info.EnvironmentVariables("FASTCGI_PORT") = FreePort().ToString
        info.EnvironmentVariables("DATABASE") = Path.Combine(Folder, "Passwordstate.db")
        Start = Process.Start(info)
        Url = "http://127.0.0.1:" & sitePort

        ' Ready once the database answers and the web server serves a signed-in request for a static file;
        ' the page itself is not asked for yet.
        For attempt = 1 To 240
            Try
                Query("SELECT COUNT(*) FROM [SystemSettings]")
                If New Browser(Me, EmergencyAccess).Open("/App_Themes/stylesheet-8000.css").Status = 200 Then Return
            Catch ex As Exception When TypeOf ex Is WebException OrElse TypeOf ex Is SqlException
            End Try
            Threading.Thread.Sleep(250)
        Next
        Dispose()
        Throw New TimeoutException("The site did not start.")
    End Sub

    ''' <summary>
    ''' Runs SQL on the site's database, with the values as parameters @p0, @p1 and so on.
    ''' </summary>
    Public Function Query(ByVal sql As String, ParamArray values As Object()) As Object
        Using connection As New SqlConnection(ConnectionString), command As New SqlCommand(sql, connection)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    Private Shared Function FreePort() As Integer
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", "-TERM " & Start.Id).WaitForExit()
        Start.WaitForExit(20000)
        Directory.Delete(Folder, True)
    End Sub

End Class

' A browser signed in as one account: it keeps its session cookie and posts back as the page's links do.
Public Class Browser

    Public Class Reply
        Public Status As Integer
        Public Location As String
        Public Body As String
    End Class

    Private ReadOnly Site As Site
    Private ReadOnly User As String
    Private ReadOnly Cookies As New CookieContainer

    Public Sub New(ByVal site As Site, ByVal user As String)
        Me.Site = site
        Me.User = user
    End Sub

    Public Function Open(ByVal path As String, Optional ByVal form As String = Nothing) As Reply
        Dim request As HttpWebRequest = CType(WebRequest.Create(Site.Url & path), HttpWebRequest)
        request.AllowAutoRedirect = False
        request.CookieContainer = Cookies
        request.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(User & ":"))
        If form IsNot Nothing Then
            Dim data As Byte() = Encoding.UTF8.GetBytes(form)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(data, 0, data.Length)
            End Using
        End If

        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using reader As New StreamReader(response.GetResponseStream())
            Return New Reply With {.Status = CInt(response.StatusCode), .Location = response.Headers("Location"), .Body = reader.ReadToEnd()}
        End Using
    End Function

    ''' <summary>
    ''' Clicks a link button of a page that this browser opened: posts the page's hidden fields back with the
    ''' button as the event target.
    ''' </summary>
    Public Function PostBack(ByVal page As Reply, ByVal button As String) As Reply
        Dim fields As New Dictionary(Of String, String)
        For Each field As Match In Regex.Matches(page.Body, "<input type=""hidden"" name=""([^""]*)"" id=""[^""]*"" value=""([^""]*)""")
            fields(field.Groups(1).Value) = WebUtility.HtmlDecode(field.Groups(2).Value)
        Next
        fields("__EVENTTARGET") = button
        Return Open(Site.Page, String.Join("&", fields.Select(Function(f) f.Key & "=" & Uri.EscapeDataString(f.Value))))
    End Function

End Class
