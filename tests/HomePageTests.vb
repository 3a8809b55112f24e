''' <summary>
''' End-to-end checks of the Indent home page that is reached by logging in through the login form.
''' Each test posts the form as a seeded user, reads the page the redirect ends on, and matches its
''' HTML against regular expressions. Tests that change the Hospital table put the seeded value back
''' in a Finally block, so later tests see the same data. They rely on Site turning off parallel
''' runs.
''' </summary>
Public Class HomePageTests

    <Fact>
    Public Async Function HomeFrameShowsHospitalModuleUserDateLogoAndFooter() As Task
        Dim Html = Await HomePageOf("ADMIN", "admin123")
        Assert.Matches("id=""ctl00_lblHospital""[^>]*>City General Hospital</h1>", Html)
        Assert.Matches("id=""ctl00_lblHospitalAddress""[^>]*>12 Main Road, North Block, Chennai</h2>", Html)
        Assert.Matches("id=""ctl00_lblModuleTitle""[^>]*>Indent Management</h1>", Html)
        Assert.Matches("id=""spnUserName""[^>]*>\s*Anitha Kumar</span><br />\s*<span class=""TextNormal"">\s*Store Manager", Html)
        ' The server date is expected in the "dd dddd, MMM yyyy" layout under the invariant
        ' culture, so the page and the test must run on the same day.
        Assert.Matches("ServerDate"">\s*" & DateTime.Today.ToString("dd dddd, MMM yyyy", Globalization.CultureInfo.InvariantCulture), Html)
        Assert.Contains("<img src=""../Img/ProductLogo.png""", Html)
        Assert.Matches("<div id=""FooterDiv"" class=''>\s*<p>\s*Indent Management: store indents", Html)
    End Function

    <Fact>
    Public Async Function AddressStartsAtTheFirstPartThatIsNotBlank() As Task
        ' A first address part of only a space must be skipped, so the shown address begins at the
        ' second part.
        Execute("UPDATE Hospital SET HospitalAddress1 = ' '")
        Try
            Assert.Contains(">North Block, Chennai</h2>", Await HomePageOf("ADMIN", "admin123"))
        Finally
            Execute("UPDATE Hospital SET HospitalAddress1 = '12 Main Road'")
        End Try
    End Function

    <Fact>
    Public Async Function SideMenuGroupsTheUsersMenusWithTheirUrls() As Task
        Dim Html = Await HomePageOf("ADMIN", "admin123")
        ' The pattern needs the first group's two items in menu order, with the group closing
        ' straight after them, and then the next group with radio id ac-2 following ac-1.
        Assert.Matches("<label class='GroupTitle' for='ac-1'>Indent</label>\s*<article class='ac-medium'>\s*<div id='1' data-url='IndentRequest.aspx\?Nsubmenuid=1&Submenuid=1&Module=IT' class='SMenu '>Indent Request</div>\s*" _
            & "<div id='2' data-url='IndentApproval.aspx\?Type=A&Nsubmenuid=2&Submenuid=1&Module=IT' class='SMenu '>Indent Approval</div>\s*</article>\s*</div>\s*" _
            & "<div class='divMenuGroup'>\s*<input id='ac-2' name='accordion' type='radio' />\s*<label class='GroupTitle' for='ac-2'>Reports</label>", Html)
        Assert.Contains("data-url='IndentRegister.aspx?Nsubmenuid=3&Code=12&Submenuid=2&Module=IT' class='SMenu '>", Html)
        ' A menu whose URL carries ExtUrl=Y gets the extra ExtUrl class on its item.
        Assert.Contains("data-url='StockStatement.aspx?ExtUrl=Y&Nsubmenuid=4&Submenuid=2&Module=IT' class='SMenu ExtUrl'>", Html)
    End Function

    <Fact>
    Public Async Function UserWithoutMenuRightsIsToldSo() As Task
        Dim Html = Await HomePageOf("CLERK", "clerk123")
        ' This user has no menu rows, so the page shows the no-rights text and no side-menu item
        ' at all.
        Assert.Contains("There is no menu available for you. You have no rights !", Html)
        Assert.DoesNotContain("class='SMenu", Html)
    End Function

    <Fact>
    Public Async Function TopMenuListsTheUsersTopMenusFirstSelected() As Task
        Dim Html = Await HomePageOf("ADMIN", "admin123")
        ' Only the first top menu, at data-index 0, carries SelectedMenu; where the class is
        ' absent, the markup keeps two spaces.
        Assert.Contains("<li><a href='Default.aspx'  id='5' class='SelectedMenu' data-index='0'>Indent Home</a></li>", Html)
        Assert.Contains("<li><a href='IndentApproval.aspx'  id='6'  data-index='1'>Pending Indents Of All Outlets And Hos</a></li>", Html)
    End Function

    <Fact>
    Public Async Function PickersListTheUsersHospitalsAndTheSessionHospitalsOutlets() As Task
        Dim Html = Await HomePageOf("ADMIN", "admin123")
        ' The hospital picker lists only the user's hospitals and selects the session's HoCode.
        ' The outlet picker starts with a "--Select--" entry of value 0.
        Assert.Matches("<select name=""ctl00\$DdlHospital""[^>]*>\s*<option selected=""selected"" value=""MH1"">City Main Campus</option>\s*<option value=""MH2"">Lake View Hospital</option>\s*</select>", Html)
        Assert.Matches("<select name=""ctl00\$DdlOutLet""[^>]*>\s*<option value=""0"">--Select--</option>\s*<option value=""OU1"">Main Store</option>\s*<option value=""OU2"">Pharmacy Store</option>\s*</select>", Html)
    End Function

End Class
