''' <summary>
''' Checks what the ToolBar and Alerts user controls and the lock panel put into the home page. Also
''' checks that the images the page points at are served as PNG.
''' </summary>
Public Class UserControlTests

    <Fact>
    Public Async Function ToolbarShowsAButtonForEachFlaggedMenuOnly() As Task
        ' Only menus flagged for the tool bar become buttons, and HtmlAttributeEncode writes each
        ' & in the URL as &amp;. CLERK gets an empty bar that still has its AutoHide class.
        Assert.Contains("<div id='ctl00_ToolBar1' class='ToolBar AutoHide'><a id='ToolButton1' href='IndentRequest.aspx?Nsubmenuid=1&amp;Submenuid=1&amp;Module=IT'" _
            & " title='Indent Request' class='ToolButton'>Indent Request</a></div>", Await HomePageOf("ADMIN", "admin123"))
        Assert.Contains("<div id='ctl00_ToolBar1' class='ToolBar AutoHide'></div>", Await HomePageOf("CLERK", "clerk123"))
    End Function

    <Fact>
    Public Async Function PageCarriesTheHospitalsLoginValidityIntervalAsPingInterval() As Task
        ' The hospital's UserLoginValidityIntervel reaches Alerts as PingInterval and is written
        ' into StartAlerts. The Finally block puts back the seeded 20.
        Execute("UPDATE Hospital SET UserLoginValidityIntervel = 7")
        Try
            Assert.Contains("StartAlerts(7);", Await HomePageOf("ADMIN", "admin123"))
        Finally
            Execute("UPDATE Hospital SET UserLoginValidityIntervel = 20")
        End Try
    End Function

    <Fact>
    Public Async Function LockPanelChecksThePasswordOfTheSessionsUser() As Task
        Dim Client = Await LoggedIn("ADMIN", "admin123")
        ' With ?Lock=1, Login answers in plain text, checked against the session's user: "OK" for
        ' the right password, otherwise its message, and never the form.
        For Each Check In {({"admin123", "OK"}), ({"wrong", "Invalid user code or password."}), ({"", "Enter the password."})}
            Dim Response = Await Client.PostAsync("/Login.ashx?Lock=1", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"Password", Check(0)}}))
            Assert.Equal(Check(1), Await Response.Content.ReadAsStringAsync())
        Next
    End Function

    <Fact>
    Public Async Function ImagesThePagePointsAtAreServed() As Task
        Dim Client = NewClient()
        For Each Image In {"/Img/ProductLogo.png", "/img/CommonMenuSeletorWhite.png"}
            Dim Response = Await Client.GetAsync(Image)
            Assert.Equal(HttpStatusCode.OK, Response.StatusCode)
            Assert.Equal("image/png", Response.Content.Headers.ContentType.MediaType)
        Next
    End Function

End Class
