''' <summary>
''' Checks the master page around /Indent/Default.aspx: its single warning, its hospital and outlet
''' pickers, and how the session's hospital and outlet steer what is shown. ChooseOutlet sets both
''' through SetOutlet.ashx the way the Select Outlet dialog does. One test drives the hospital
''' picker with a hand-built ASP.NET AJAX partial postback. Tests that alter the database restore it
''' in Finally blocks.
''' </summary>
Public Class MasterPageTests

    ''' <summary>
    ''' The GET writes HoCode and IndentOutletCode into the session tied to this client's cookie, so
    ''' it must be called with the logged-in client.
    ''' </summary>
    Private Shared Async Function ChooseOutlet(ByVal Client As HttpClient, ByVal HoCode As String, ByVal OutletCode As String) As Task
        Await Client.GetStringAsync("/Indent/SetOutlet.ashx?HoCode=" & HoCode & "&OutletCode=" & OutletCode)
    End Function

    <Theory>
    <InlineData("CLERK", "clerk123", "", "Select Any Hospital")>
    <InlineData("ADMIN", "admin123", "", "Select An Outlet")>
    <InlineData("ADMIN", "admin123", "OU2", "User have no rights for the Selected outlet")>
    Public Async Function EachWarningIsWrittenOnce(UserCode As String, Password As String, OutletCode As String, Warning As String) As Task
        Dim Client = Await LoggedIn(UserCode, Password)
        If OutletCode <> "" Then Await ChooseOutlet(Client, "MH1", OutletCode)
        Dim Html = Await Client.GetStringAsync("/Indent/Default.aspx")
        ' The first assertion finds exactly one Warning call with the expected text; the second
        ' rules out any other Warning call beside it.
        Assert.Single(Regex.Matches(Html, "ShowError\('Warning','([^']*)'\)"), Function(Found) Found.Groups(1).Value = Warning)
        Assert.Single(Regex.Matches(Html, "ShowError\('Warning'"))
    End Function

    <Fact>
    Public Async Function ChangingTheHospitalRebindsItsOutletsAndMakesItTheSessions() As Task
        Dim Client = Await LoggedIn("ADMIN", "admin123")
        Await ChooseOutlet(Client, "MH1", "OU1")
        Dim Html = Await Client.GetStringAsync("/Indent/Default.aspx")
        ' The ScriptManager field names the update panel and the control that raised the postback.
        ' __ASYNCPOST, together with the X-MicrosoftAjax header, makes the server answer with a
        ' partial-update delta instead of a full page.
        Dim Fields As New Dictionary(Of String, String) From {
            {"ctl00$ScriptManager_Master1", "ctl00$updDialog|ctl00$DdlHospital"}, {"__ASYNCPOST", "true"},
            {"__EVENTTARGET", "ctl00$DdlHospital"}, {"__EVENTARGUMENT", ""}, {"ctl00$DdlHospital", "MH2"}, {"ctl00$DdlOutLet", "OU1"}}
        ' View state and event validation are copied from the GET because ASP.NET rejects a
        ' postback whose posted value was not among the rendered options.
        For Each Name In {"__VIEWSTATE", "__EVENTVALIDATION"}
            Fields(Name) = Regex.Match(Html, "name=""" & Name & """ id=""" & Name & """ value=""([^""]*)""").Groups(1).Value
        Next
        Dim Request As New HttpRequestMessage(HttpMethod.Post, "/Indent/Default.aspx") With {.Content = New FormUrlEncodedContent(Fields)}
        Request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim Delta = Await (Await Client.SendAsync(Request)).Content.ReadAsStringAsync()
        ' OU4 listed before OU3 shows that the rebound outlets are sorted by description, not by
        ' code.
        Assert.Matches("<select name=""ctl00\$DdlOutLet""[^>]*>\s*<option value=""0"">--Select--</option>\s*<option value=""OU4"">Lake Pharmacy</option>\s*<option value=""OU3"">Lake Store</option>\s*</select>", Delta)
        Assert.Matches("id=""ctl00_lblMultiHospName""[^>]*>Lake View Hospital</span>", Delta)
        ' The session outlet OU1 is not one of the new hospital's outlets.
        Html = Await Client.GetStringAsync("/Indent/Default.aspx")
        ' The new hospital persisted in the session, since a fresh GET still selects it.
        Assert.Contains("<option selected=""selected"" value=""MH2"">Lake View Hospital</option>", Html)
        Assert.Single(Regex.Matches(Html, "ShowError\('Warning','User have no rights for the Selected outlet'\)"))
    End Function

    <Fact>
    Public Async Function ChosenOutletBecomesTheSessionsAndIsShown() As Task
        Dim Client = Await LoggedIn("ADMIN", "admin123")
        Await ChooseOutlet(Client, "MH2", "OU3")
        Dim Html = Await Client.GetStringAsync("/Indent/Default.aspx")
        ' The chosen outlet's name is shown in capitals.
        Assert.Matches("id=""ctl00_lbloutletName""[^>]*>LAKE STORE</span>", Html)
        Assert.Contains("<option selected=""selected"" value=""MH2"">Lake View Hospital</option>", Html)
        Assert.Contains("<option selected=""selected"" value=""OU3"">Lake Store</option>", Html)
        Assert.DoesNotContain("ShowError('Warning'", Html)
    End Function

    <Fact>
    Public Async Function CentralHospitalShowsTheSessionsMultiHospitalWhenThereIsOne() As Task
        ' With CentralHospital set, the header shows the session's multi-hospital name and
        ' address. CLERK's HoCode is empty, so its header falls back to the placeholder text.
        Execute("UPDATE Hospital SET CentralHospital = 1")
        Try
            Dim Html = Await HomePageOf("ADMIN", "admin123")
            Assert.Matches("id=""ctl00_lblHospital""[^>]*>City Main Campus</h1>", Html)
            Assert.Matches("id=""ctl00_lblHospitalAddress""[^>]*>Ward A</h2>", Html)
            Html = Await HomePageOf("CLERK", "clerk123")
            Assert.Matches("id=""ctl00_lblHospital""[^>]*>\s*Hospital Name</h1>", Html)
        Finally
            Execute("UPDATE Hospital SET CentralHospital = 0")
        End Try
    End Function

    <Fact>
    Public Async Function ExceptionInThePageIsLoggedAndThePageStillAnswers() As Task
        ' The path climbs from the test output folder to the site's App_Data. The earlier length
        ' lets the check at the end read only what this run appended.
        Dim LogFile = Path.Combine(AppContext.BaseDirectory, "../../../../src/App_Data/ErrorLog.txt")
        Dim Before = If(File.Exists(LogFile), New FileInfo(LogFile).Length, 0)
        ' Renaming the table makes the Hospital query fail; the page must log the failure and
        ' still render the user's name.
        Execute("RENAME TABLE Hospital TO Hospital_Off")
        Try
            Assert.Contains("Anitha Kumar", Await HomePageOf("ADMIN", "admin123"))
        Finally
            Execute("RENAME TABLE Hospital_Off TO Hospital")
        End Try
        Dim Added = File.ReadAllText(LogFile).Substring(CInt(Before))
        Assert.Matches("Method : Page_Load , Exception: .*Hospital.* Exception Path : /Indent/Default.aspx", Added)
    End Function

End Class
