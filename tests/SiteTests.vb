Imports System.Collections.Specialized
Imports System.Net
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The site as the start command serves it, on a database of two users; stopped after the tests.</summary>
Public Class Site
    Implements IDisposable

    Private ReadOnly Server As Process

    Public Sub New()
        ' UseShellExecute must be False for EnvironmentVariables to reach the child; the start
        ' script's path is resolved from the test's working directory.
        Dim start As New ProcessStartInfo("bash", IO.Path.GetFullPath("../../../../start")) With {.UseShellExecute = False}
        ' Only the server process gets this OLEDB_ROOT; the test process's own variable is left
        ' unchanged.
        start.EnvironmentVariables("OLEDB_ROOT") = MakeDatabase()
        Server = Process.Start(start)
        ' Polls once a second for up to 120 tries while a WebException says the server is not up
        ' yet; on the last try the filter fails, so that error, like any other, stops the server
        ' and is rethrown.
        For attempt As Integer = 1 To 120
            Try
                Fetch("WebForm1.aspx", Nothing)
                Return
            Catch ex As WebException When attempt < 120
                Threading.Thread.Sleep(1000)
            Catch
                Dispose()
                Throw
            End Try
        Next
    End Sub

    ''' <summary>Gets the page; with fields, posts them back to it with the hidden fields of that answer.</summary>
    Public Function Fetch(ByVal page As String, ByVal fields As NameValueCollection) As String
        Using web As New WebClient With {.Encoding = Text.Encoding.UTF8}
            Dim html As String = web.DownloadString("http://127.0.0.1:8080/" & page)
            If fields Is Nothing Then Return html
            ' Copies the hidden fields whose names begin with two underscores, such as the view
            ' state, into the caller's own collection; the pattern needs name, id and value in
            ' that order.
            For Each hidden As Match In Regex.Matches(html, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
                fields(hidden.Groups(1).Value) = hidden.Groups(2).Value
            Next
            ' UploadValues posts the fields form-encoded, and the reply bytes are read as UTF-8.
            Return Text.Encoding.UTF8.GetString(web.UploadValues("http://127.0.0.1:8080/" & page, fields))
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends SIGTERM to the bash process by its id, then waits for it to exit.
        Process.Start("kill", "-TERM " & Server.Id).WaitForExit()
        Server.WaitForExit()
    End Sub
End Class

''' <summary>
''' IClassFixture builds one Site for all tests here and disposes it after the last.
''' </summary>
Public Class SiteTests
    Implements IClassFixture(Of Site)

    Private ReadOnly Site As Site

    Public Sub New(ByVal site As Site)
        Me.Site = site
    End Sub

    <Fact>
    Public Sub WebForm1ShowsPanelAndEmptyLabelsAfterPostback()
        Dim html As String = Site.Fetch("WebForm1.aspx", Nothing)
        Assert.Contains("type=""text"" name=""Login01$mUserID""", html)
        Assert.Contains("type=""password"" name=""Login01$mPassword""", html)
        Assert.Contains("type=""submit"" name=""Login01$Button1""", html)

        html = Site.Fetch("WebForm1.aspx", New NameValueCollection From {{"Login01$Button1", "ログイン"}})
        Assert.Contains("<span id=""Label1""></span>", html)
        Assert.Contains("<span id=""Label2""></span>", html)
    End Sub

    <Fact>
    Public Sub WebForm2GreetsKnownUserAndRefusesOthers()
        Dim html As String = Site.Fetch("WebForm2.aspx", LogIn("alice", "wonder"))
        Assert.Contains("こんにちは aliceさん", html)
        Assert.Contains("bgcolor=""#0055ff""", html)

        For Each refused As NameValueCollection In {LogIn("alice", "builder"), LogIn("", "")}
            html = Site.Fetch("WebForm2.aspx", refused)
            Assert.Contains("ログイン出来ませんでした ", html)
            Assert.Contains("bgcolor=""#ff5555""", html)
        Next
    End Sub

    Private Shared Function LogIn(ByVal userID As String, ByVal password As String) As NameValueCollection
        ' Sending the button's name with its caption marks Button1 as the control that submitted
        ' the form.
        Return New NameValueCollection From {{"Login02$mUserID", userID}, {"Login02$mPassword", password}, {"Login02$Button1", "ログイン"}}
    End Function

End Class
