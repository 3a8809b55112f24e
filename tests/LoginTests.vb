''' <summary>
''' Checks the login form at /Login.ashx over HTTP. A right user code and password end on the Indent
''' home page. A wrong or empty field brings the form back with the matching message. A page
''' requested without a session answers with a redirect to the form.
''' </summary>
Public Class LoginTests

    <Fact>
    Public Async Function RightPasswordOpensTheIndentHomePage() As Task
        Dim Response = Await PostLogin(NewClient(), "ADMIN", "admin123")
        Assert.Equal("/Indent/Default.aspx", Response.RequestMessage.RequestUri.AbsolutePath)
        Assert.Contains("Anitha Kumar", Await Response.Content.ReadAsStringAsync())
    End Function

    <Theory>
    <InlineData("ADMIN", "wrong", "Invalid user code or password.")>
    <InlineData("ADMIN", "", "Enter the user code and the password.")>
    <InlineData("", "admin123", "Enter the user code and the password.")>
    Public Async Function WrongOrEmptyFieldShowsTheFormAgain(UserCode As String, Password As String, Message As String) As Task
        Dim Response = Await PostLogin(NewClient(), UserCode, Password)
        Dim Html = Await Response.Content.ReadAsStringAsync()
        ' The form comes back at the same address because Login writes it directly instead of
        ' redirecting.
        Assert.Equal("/Login.ashx", Response.RequestMessage.RequestUri.AbsolutePath)
        Assert.Contains("<p id=""lblMessage"">" & Message & "</p>", Html)
        Assert.Contains("name=""Password""", Html)
    End Function

    <Fact>
    Public Async Function IndentPageWithoutSessionGoesToTheLoginForm() As Task
        ' Redirect following is off so that the 302 and its Location header can be read.
        Dim Response = Await NewClient(False).GetAsync("/Indent/Default.aspx")
        Assert.Equal(HttpStatusCode.Found, Response.StatusCode)
        Assert.Equal("/Login.ashx", Response.Headers.Location.OriginalString)
    End Function

End Class
