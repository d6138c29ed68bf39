' Serves the site with the README's start script on a free port, with the tests' setreport.aspx
' beside the page, and stops it at the end.
Public Class Site
    Implements IDisposable

    ''' <summary>
    ''' Four directories above the test binary's base directory; the src and tests folders and
    ''' serve.sh are all found from this root.
    ''' </summary>
    Private ReadOnly root As String = Path.GetFullPath(AppDomain.CurrentDomain.BaseDirectory & "/../../../..")
    Private ReadOnly server As Process
    Public ReadOnly Url As Uri

    Public Sub New()
        ' The copy puts the tests' page beside reportloading.aspx so the served site can reach it,
        ' and overwriting keeps a copy left from an earlier run from making File.Copy throw.
        File.Copy(root & "/tests/setreport.aspx", root & "/src/setreport.aspx", True)
        ' Binding port 0 makes the system pick a free loopback port, which is read back and then
        ' released so the started server can bind it.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Url = New Uri("http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/reportloading.aspx")
        listener.Stop()
        ' UseShellExecute must be False for the PORT entry in EnvironmentVariables to reach the
        ' script.
        Dim start As New ProcessStartInfo("bash", root & "/serve.sh") With {.UseShellExecute = False}
        start.EnvironmentVariables("PORT") = Url.Port.ToString()
        server = Process.Start(start)
        ' Polls at most 120 times, 500 ms apart (about a minute), and stops at the first
        ' successful download.
        For i = 1 To 120
            Try
                Call New WebClient().DownloadString(Url)
                Exit For
            Catch ex As WebException
                Threading.Thread.Sleep(500)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The signal goes to the process started above, and the next line waits for it to end.
        Process.Start("kill", server.Id.ToString()).WaitForExit()
        server.WaitForExit()
        File.Delete(root & "/src/setreport.aspx")
    End Sub
End Class

Public Class LoadingPageTests
    Implements IClassFixture(Of Site)

    Private ReadOnly cookies As New CookieContainer()
    Private ReadOnly client As HttpClient

    ' One browser with its own cookies; redirects are not followed.
    Public Sub New(site As Site)
        ' Redirects stay off so a 302 reaches the assertions, and the cookie container is this
        ' instance's own.
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = cookies, .AllowAutoRedirect = False}) With {.BaseAddress = site.Url}
    End Sub

    <Fact>
    Public Sub OpenShowsTheLoadingPageWithTheSharedStyling()
        Dim response = client.GetAsync("").Result
        Dim html = response.Content.ReadAsStringAsync().Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        ' The styling must appear in the text before the closing head tag.
        Assert.Contains("font-family: Arial, Helvetica, sans-serif;", html.Substring(0, html.IndexOf("</head>")))
        Assert.Contains("<img id=""Image1"" src=""/images/loading2.gif""", html)
        Assert.Contains("Report Generating", html)
    End Sub

    <Fact>
    Public Sub TimedOutSessionIsSentToSignIn()
        ' The server never issued this session ID, so the request carries a session cookie while
        ' ASP.NET starts a new session, which sends it to sign-in with "/reportloading.aspx"
        ' encoded as "%2freportloading.aspx".
        cookies.Add(client.BaseAddress, New Cookie("ASP.NET_SessionId", "ABCDEF0123456789ABCDEF01"))
        Dim response = client.GetAsync("").Result
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/login.aspx?ReturnUrl=%2freportloading.aspx", response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub TimerTickClosesTheWindowOnceNoReportRuns()
        Dim html = client.GetStringAsync("").Result
        ' Naming Timer1 as the event target posts back as if the timer ticked, with the hidden
        ' view-state fields copied from the first response.
        Dim form As New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}}
        For Each field In {"__VIEWSTATE", "__EVENTVALIDATION"}
            form(field) = Regex.Match(html, "id=""" & field & """ value=""([^""]*)""").Groups(1).Value
        Next
        Dim tick = Function() client.PostAsync("", New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result

        Assert.Contains("Close_Window();", tick())
        ' The three ticks expect Close_Window() with no report running, no Close_Window() while
        ' setreport.aspx has marked one running, and Close_Window() again once it is marked
        ' stopped.
        client.GetStringAsync("setreport.aspx?running=True").Wait()
        Assert.DoesNotContain("Close_Window();", tick())
        client.GetStringAsync("setreport.aspx?running=False").Wait()
        Assert.Contains("Close_Window();", tick())
    End Sub
End Class
