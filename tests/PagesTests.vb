' Registration and sign-in, used as a browser does: each test a new user and its own cookies.
Public Class PagesTests
    Implements IClassFixture(Of Site)

    Private ReadOnly Site As Site
    Private ReadOnly Client As New HttpClient()
    ''' <summary>
    ''' The "N" format gives 32 hex digits without hyphens, so each test instance registers a name
    ''' that no earlier test or run has used.
    ''' </summary>
    Private ReadOnly User As String = "user" & Guid.NewGuid().ToString("N")

    Public Sub New(ByVal site As Site)
        Me.Site = site
    End Sub

    ''' <summary>
    ''' Every call reuses this test's client and user, so a registration and a later sign-in in the
    ''' same test act on the same account.
    ''' </summary>
    Private Function Submit(ByVal page As String, ByVal button As String, ByVal pass As String) As HttpResponseMessage
        Return Site.Submit(Client, page, button, User, pass)
    End Function

    <Fact>
    Public Sub RegisteringANewUserShowsReggad()
        Assert.Contains("REGGAD!!", Submit("Registrera.aspx", "reg", "hemligt").Content.ReadAsStringAsync().Result)
        ' Kund keeps the password's hash, never the password as typed.
        Dim db As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../src/App_Data/ake.mdb"))
        ' Queries the database file directly; with the password stored as typed, a row would print
        ' as the user name, a space and "hemligt".
        Dim sqlite As Process = Process.Start(New ProcessStartInfo("sqlite3", {db, "SELECT user || ' ' || pass FROM Kund"}) With {.RedirectStandardOutput = True})
        Assert.DoesNotContain(User & " hemligt", sqlite.StandardOutput.ReadToEnd())
    End Sub

    <Fact>
    Public Sub SigningInRedirectsToInloggadShowingTheName()
        Submit("Registrera.aspx", "reg", "hemligt")
        Dim response As HttpResponseMessage = Submit("Default.aspx", "Login", "hemligt")
        ' HttpClient follows the redirect itself, so the final request's path shows where sign-in
        ' ended.
        Assert.Equal("/inloggad.aspx", response.RequestMessage.RequestUri.AbsolutePath)
        Assert.Contains("inloggad som " & User, response.Content.ReadAsStringAsync().Result)
    End Sub

    <Fact>
    Public Sub AWrongPasswordStaysOnTheLoginPage()
        Submit("Registrera.aspx", "reg", "hemligt")
        Dim response As HttpResponseMessage = Submit("Default.aspx", "Login", "fel")
        ' Without a redirect, the final request is still the posted login page.
        Assert.Equal("/Default.aspx", response.RequestMessage.RequestUri.AbsolutePath)
        Assert.Contains("Felaktiga inloggningsuppgifter", response.Content.ReadAsStringAsync().Result)
    End Sub
End Class
