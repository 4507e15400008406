Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the site with host/start.sh on a free loopback port for the tests of a collection and
''' stops it after them.
''' </summary>
Public Class Site
    Implements IDisposable

    Private ReadOnly server As Process
    Private ReadOnly database As String
    Public ReadOnly BaseUrl As String

    Public Sub New()
        Dim top As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(top, "host", "start.sh"))
            top = Path.GetDirectoryName(top)
        Loop
        database = Path.Combine(top, "src", "App_Data", "ServiceEntry.db")
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        BaseUrl = "http://127.0.0.1:" & port & "/"
        server = Process.Start(New ProcessStartInfo("bash", Path.Combine(top, "host", "start.sh") & " " & port & " --fresh") With {
            .RedirectStandardOutput = True, .RedirectStandardError = True})
        Using client As New HttpClient()
            Dim deadline As Date = Date.Now.AddSeconds(90)
            Do
                Try
                    If client.GetAsync(BaseUrl & "NS/ServiceEntry.aspx").Result.StatusCode <> HttpStatusCode.BadGateway Then Exit Do
                Catch ex As AggregateException
                End Try
                If Date.Now > deadline Then Throw New TimeoutException("The site did not start on " & BaseUrl)
                Threading.Thread.Sleep(500)
            Loop
        End Using
    End Sub

    ''' <summary>A client of its own, with its own cookies (and so its own session).</summary>
    Public Function NewClient() As HttpClient
        Return New HttpClient(New HttpClientHandler() With {.CookieContainer = New CookieContainer()}) With {
            .BaseAddress = New Uri(BaseUrl)}
    End Function

    ''' <summary>A client signed in as the user through the sign-in stand-in.</summary>
    Public Function SignedIn(userCode As String) As HttpClient
        Dim client As HttpClient = NewClient()
        client.PostAsync("SignIn.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserCode", userCode}})).Wait()
        Return client
    End Function

    ''' <summary>Runs SQL on the site's database, for a test's own data, and answers what it prints.</summary>
    Public Function Sql(statement As String) As String
        Dim sqlite As Process = Process.Start(New ProcessStartInfo("sqlite3", {database, statement}) With {.RedirectStandardOutput = True})
        Dim output As String = sqlite.StandardOutput.ReadToEnd()
        sqlite.WaitForExit()
        Return output.Trim()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill(True)
        server.WaitForExit()
    End Sub
End Class

<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class
