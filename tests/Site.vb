' The site, started with the README's start on a free loopback port, and a browser's way of posting its forms.
Public Class Site
    Implements IDisposable

    Private ReadOnly Server As Process
    Private ReadOnly Address As String

    Public Sub New()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Address = "http://127.0.0.1:" & port & "/"
        Dim start As New ProcessStartInfo("bash", "serve.sh " & port)
        start.WorkingDirectory = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../.."))
        Server = Process.Start(start)
        ' The first request compiles the page, which takes a few seconds.
        Using client As New HttpClient()
            For i As Integer = 1 To 120
                Try
                    If client.GetAsync(Address).Result.IsSuccessStatusCode Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        Dispose()
        Throw New Exception("The site did not start on " & Address)
    End Sub

    ' Gets the page, then posts its form back with its hidden fields, the user name, the password and the button.
    Public Function Submit(ByVal client As HttpClient, ByVal page As String, ByVal button As String, ByVal user As String, ByVal pass As String) As HttpResponseMessage
        Dim html As String = client.GetStringAsync(Address & page).Result
        Dim fields As New Dictionary(Of String, String) From {{"UserName", user}, {"Password", pass}, {button, button}}
        For Each hidden As Match In Regex.Matches(html, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            fields(hidden.Groups(1).Value) = WebUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        Return client.PostAsync(Address & page, New FormUrlEncodedContent(fields)).Result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", Server.Id.ToString()).WaitForExit()
        Server.WaitForExit()
    End Sub
End Class
