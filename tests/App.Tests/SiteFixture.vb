Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' Serves a copy of the site through the README's start command (start.sh) on a free port, with
''' a fresh database, for all the tests; stops it afterwards.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    Public ReadOnly Property BaseUrl As String
    ''' <summary>The served copy's src folder (its App_Data holds the database and the mail).</summary>
    Public ReadOnly Property SiteDir As String
    Private ReadOnly copyDir As String
    Private ReadOnly server As Process
    ''' <summary>
    ''' Gathers the server's output and error lines so start-up failures can report them.
    ''' </summary>
    Private ReadOnly log As New Text.StringBuilder()
    Private userCount As Integer

    Public Sub New()
        Dim root = AppContext.BaseDirectory
        ' Climbs from the test output folder to the first folder holding start.sh.
        While Not File.Exists(Path.Combine(root, "start.sh"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        End While
        copyDir = Path.Combine(Path.GetTempPath(), "rpms-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(copyDir)
        ' The site is served from this copy, so its database and mail land in the temporary
        ' folder.
        Dim copy = Process.Start("cp", {"-a", Path.Combine(root, "start.sh"), Path.Combine(root, "src"), Path.Combine(root, "stubs"), Path.Combine(root, "tools"), copyDir})
        copy.WaitForExit()
        SiteDir = Path.Combine(copyDir, "src")
        ' Removes copied rpms.db* files and the mail folder, so each run starts with no users,
        ' rooms or messages.
        For Each stale In Directory.GetFiles(Path.Combine(SiteDir, "App_Data"), "rpms.db*")
            File.Delete(stale)
        Next
        If Directory.Exists(Path.Combine(SiteDir, "App_Data", "mail")) Then Directory.Delete(Path.Combine(SiteDir, "App_Data", "mail"), True)

        ' Port 0 lets the system pick a free port. The listener is stopped so start.sh can bind
        ' that port through RPMS_PORT.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        BaseUrl = $"http://127.0.0.1:{port}"

        Dim start As New ProcessStartInfo("bash", {Path.Combine(copyDir, "start.sh")}) With {
            .RedirectStandardOutput = True, .RedirectStandardError = True}
        start.Environment("RPMS_PORT") = port.ToString()
        server = Process.Start(start)
        AddHandler server.OutputDataReceived, Sub(s, e) AppendToLog(e.Data)
        AddHandler server.ErrorDataReceived, Sub(s, e) AppendToLog(e.Data)
        ' The asynchronous reads must be started before the handlers receive any lines.
        server.BeginOutputReadLine()
        server.BeginErrorReadLine()

        ' Polls /Login.aspx every 500 ms until it answers 200. Connection errors arrive through
        ' .Result as AggregateException and only mean "not yet". Gives up with the log if start.sh
        ' exits or after four minutes.
        Using client As New HttpClient()
            Dim deadline = DateTime.UtcNow.AddMinutes(4)
            Do
                If server.HasExited Then Throw New InvalidOperationException("start.sh stopped:" & vbLf & log.ToString())
                Try
                    If client.GetAsync(BaseUrl & "/Login.aspx").Result.StatusCode = HttpStatusCode.OK Then Exit Do
                Catch ex As AggregateException
                End Try
                If DateTime.UtcNow > deadline Then Throw New TimeoutException("the site did not answer:" & vbLf & log.ToString())
                Threading.Thread.Sleep(500)
            Loop
        End Using
    End Sub

    Private Sub AppendToLog(line As String)
        ' Output and error events can arrive on different threads, so appends are serialised on
        ' the builder.
        SyncLock log
            log.AppendLine(line)
        End SyncLock
    End Sub

    ''' <summary>A user name not taken yet (the register box takes ten characters).</summary>
    Public Function NewUserName() As String
        ' Built from "u", the counter and four hex digits, e.g. "u3" plus four gives six
        ' characters. Names stay within ten up to a count of 99999.
        Return "u" & Threading.Interlocked.Increment(userCount) & Guid.NewGuid().ToString("N").Substring(0, 4)
    End Function

    ''' <summary>Posts the registration form (the email is name@example.com unless given).</summary>
    Public Function Register(name As String, password As String, Optional email As String = Nothing) As Browser
        Return New Browser(BaseUrl).Open("/dangky.aspx").Click("Button1", New Dictionary(Of String, String) From {
            {"TextBox1", name}, {"TextBox2", password}, {"TextBox3", If(email, name & "@example.com")}, {"TextBox4", "0900000000"}})
    End Function

    ''' <summary>Posts the sign-in form from a new browser.</summary>
    Public Function SignIn(name As String, password As String) As Browser
        ' Returns the browser wherever the post lands, which is Login.aspx when the password is
        ' refused.
        Return New Browser(BaseUrl).Open("/Login.aspx").Click("Button1", New Dictionary(Of String, String) From {{"TextBox3", name}, {"TextBox2", password}})
    End Function

    ''' <summary>Registers a new user and signs in: the browser is then on Home.aspx.</summary>
    Public Function SignedIn(Optional password As String = "pw123") As Browser
        Dim name = NewUserName()
        Register(name, password)
        Dim browser = SignIn(name, password)
        Assert.EndsWith("/Home.aspx", browser.Path)
        ' Stored so tests can compare it with what the pages show.
        browser.UserName = name
        Return browser
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill(True) ends bash and the processes it started. The copy is deleted only after they
        ' exit.
        server.Kill(True)
        server.WaitForExit()
        Directory.Delete(copyDir, True)
    End Sub
End Class

''' <summary>
''' Ties "site" to one SiteFixture, created before the collection's first test and disposed after
''' its last.
''' </summary>
<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class
