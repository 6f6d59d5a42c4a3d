' Talks HTTP to the site that ./serve.sh serves on port 8083, and reads what it writes under run/.
Public Class GlobalTests
    Private Const Site As String = "http://127.0.0.1:8083/"
    ''' <summary>
    ''' An instance field, so each test starts with a fresh client.
    ''' </summary>
    Private ReadOnly Client As HttpClient = NewClient()

    ' Each client keeps its own cookies, so each is a new user with a session of its own.
    Private Shared Function NewClient() As HttpClient
        Return New HttpClient With {.BaseAddress = New Uri(Site)}
    End Function

    Private Shared Function RunFolder() As String
        Dim folder = New DirectoryInfo(AppContext.BaseDirectory)
        ' Walks up from the test binary's folder to the first ancestor holding Security.slnx; run/
        ' lies beside that file.
        Do Until File.Exists(Path.Combine(folder.FullName, "Security.slnx"))
            folder = folder.Parent
        Loop
        Return Path.Combine(folder.FullName, "run")
    End Function

    ' The entries of Mono's local event log that Application_Error wrote with this page and message.
    Private Shared Function ErrorEntries(pageAndMessage As String) As Integer
        Dim log = Path.Combine(RunFolder(), "eventlog", "ASP_NET_LOG")
        ' Returning 0 when the log folder does not exist yet lets the before/after comparison work
        ' on the first run.
        If Not Directory.Exists(log) Then Return 0
        ' Each *.log file is read whole and counted as one entry when it holds all three texts.
        Return Directory.GetFiles(log, "*.log").Select(Function(f) File.ReadAllText(f)).Count(
            Function(entry) entry.Contains("InstanceID: 5000") AndAlso entry.Contains("Source: ASP_NET") AndAlso
                entry.Contains("lors de l'accès à la page : " & pageAndMessage))
    End Function

    Private Async Function Count(client As HttpClient) As Task(Of Integer)
        Dim html = Await client.GetStringAsync("Start.aspx")
        ' Fetching Start.aspx is itself a visit, so the number shown already includes the caller's
        ' own session.
        Return CInt(Regex.Match(html, "<span id=""Label1"">(\d+)</span>").Groups(1).Value)
    End Function

    <Theory>
    <InlineData("jeandupont.aspx", "Label1", "Aquamarine", "Toulouse")>
    <InlineData("paulmartin.aspx", "Label2", "Yellow", "Marseille")>
    <InlineData("lucbernard.aspx", "Label3", "PapayaWhip", "Paris")>
    Public Async Function AUsersUrlShowsItsWeatherOnTheHomePage(page As String, label As String, colour As String, city As String) As Task
        Dim response = Await Client.GetAsync(page)
        ' GetAsync follows redirects, so RequestUri is the final address, not the one asked for.
        Assert.Equal("/homepage.aspx", response.RequestMessage.RequestUri.AbsolutePath)
        ' Assert.Matches reads the expected text as a regex; the inline values contain no
        ' metacharacters.
        Assert.Matches("<span id=""" & label & """ style=""background-color:" & colour & ";font-weight:bold;"">Le temps à " & city & " ",
                       Await response.Content.ReadAsStringAsync())
    End Function

    <Fact>
    Public Async Function AnUnknownNameIsAnUnknownUser() As Task
        Dim html = Await Client.GetStringAsync("nobody.aspx")
        Assert.Contains("<span id=""Label1"">Utilisateur inconnu.</span>", html)
        Assert.EndsWith("@Developer Days 2002", html)
        ' The same client, with the same cookies, still sees the unknown-user label on
        ' homepage.aspx.
        Assert.Contains("<span id=""Label1"">Utilisateur inconnu.</span>", Await Client.GetStringAsync("homepage.aspx"))
    End Function

    <Fact>
    Public Async Function StartCountsUsersUntilTheyAbandon() As Task
        ' A throwaway client reads the current total. For example, if it reads 4, the user's first
        ' visit shows 5, and after Abandon the user's next visit must still show 5.
        Dim before = Await Count(NewClient())
        Dim user = NewClient()
        Assert.Equal(before + 1, Await Count(user))
        Await WebForms.PostBack(user, "Start.aspx", "cmd_Abandon=x")
        Assert.Equal(before + 1, Await Count(user))
    End Function

    <Fact>
    Public Async Function LogoutWritesTheUserToTheLogFile() As Task
        ' Guid format "N" gives 32 hex digits with no hyphens, so the name cannot match a line
        ' left by an earlier run.
        Dim name = "user" & Guid.NewGuid().ToString("N")
        Dim login = Await WebForms.PostBack(Client, "LoginPage.aspx", "txtUserName=" & name, "txtPassword=secret", "cmd_Login=x")
        Assert.Equal("/Logout.aspx", login.RequestMessage.RequestUri.AbsolutePath)
        ' Posting with the same Client sends the login's cookies, so the logout belongs to that
        ' login.
        Dim logout = Await WebForms.PostBack(Client, "Logout.aspx", "cmd_Logout=x")
        Assert.Contains("Enregistrement dans le fichier de log effectué.", Await logout.Content.ReadAsStringAsync())
        ' On a Unix-like system "c:\..." is not a rooted path, so Path.Combine treats it as a
        ' single file name inside run/.
        Assert.Contains("UserID: " & name & " déconnecté le ", File.ReadAllText(Path.Combine(RunFolder(), "c:\ASP_NET_LOGFILE.txt")))
    End Function

    <Fact>
    Public Async Function ErrorsEndOnCustomErrorAndInTheEventLog() As Task
        Const Thrown = "/Throw_Error.aspx. le code erreur est : Exécutez un diagnostic niveau 5."
        ' Counting before and after ignores entries left by earlier runs.
        Dim before = ErrorEntries(Thrown)
        Dim response = Await WebForms.PostBack(Client, "Throw_Error.aspx", "cmd_Raise_Error=x")
        Assert.Equal("/CustomError.aspx", response.RequestMessage.RequestUri.AbsolutePath)
        Assert.Equal(before + 1, ErrorEntries(Thrown))

        ' A page that doesn't exist: its error wraps no other.
        before = ErrorEntries("/nofolder/Start.aspx.")
        ' With no other error wrapped, the logged text ends right after the page path and its
        ' period.
        response = Await Client.GetAsync("nofolder/Start.aspx")
        Assert.Equal("/CustomError.aspx", response.RequestMessage.RequestUri.AbsolutePath)
        Assert.Equal(before + 1, ErrorEntries("/nofolder/Start.aspx."))
    End Function
End Class
