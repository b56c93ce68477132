''' <summary>
''' Checks the master page's parts: the welcome name and log-out link, the login page's refusal and
''' its return to the page asked for, the event calendar's coloured days and day listing, and the
''' tag links. Day turns a date into the number the calendar's day links carry, so coloured cells
''' can be matched to dates from the Events table.
''' </summary>
<Collection("site")>
Public Class MasterTests
    Private ReadOnly _site As SiteFixture

    Public Sub New(site As SiteFixture)
        _site = site
    End Sub

    <Fact>
    Public Sub SignInShowsTheNameAndSignOutEndsIt()
        Dim browser As New Browser(_site)
        browser.SignIn("amara")
        Assert.True(browser.SignedIn())
        Assert.EndsWith("/Default.aspx", browser.Url.AbsolutePath)
        Assert.Matches("Welcome <span[^>]*>amara</span>", browser.Page)
        browser.Click("Log Out")
        Assert.False(browser.SignedIn())
        Assert.Contains(">Log In</a>", browser.Page)
    End Sub

    <Fact>
    Public Sub SignInWithAWrongPasswordIsRefused()
        Dim browser As New Browser(_site)
        ' The password of another user must be refused.
        browser.SignIn("amara", "kofi-pass")
        Assert.Contains("Your login attempt was not successful", browser.Page)
        Assert.False(browser.SignedIn())
    End Sub

    <Fact>
    Public Sub SignInTakesTheUserToThePageAskedFor()
        Dim browser As New Browser(_site)
        browser.Get("Account/Login.aspx?ReturnUrl=%2frss.aspx")
        browser.Press("LoginButton", browser.Fields("UserName", "kofi", "Password", "kofi-pass"))
        Assert.EndsWith("/rss.aspx", browser.Url.AbsolutePath)
    End Sub

    Private Shared Function Day(d As Date) As String
        ' ASP.NET's Calendar posts a day as days since 1 January 2000, so 24 December 2026 gives
        ' 9854.
        Return (d - #1/1/2000#).Days.ToString()
    End Function

    <Fact>
    Public Sub CalendarColoursEventDaysAndListsAChosenDaysEvents()
        Dim browser As New Browser(_site)
        browser.Get("Account/Login.aspx")
        ' Steps month by month towards December 2026, reading the calendar's title, for at most 24
        ' clicks.
        For i = 1 To 24
            Dim shown = Date.Parse(Regex.Match(browser.Page, ">(\w+ \d{4})</td>").Groups(1).Value)
            If shown = #12/1/2026# Then Exit For
            browser.Click(If(shown < #12/1/2026#, ">", "<"))
        Next
        ' Each coloured day cell's link argument, in page order.
        Dim coloured = Regex.Matches(browser.Page, "background-color:Chocolate;[^>]*><a[^>]*'(\d+)'").Select(Function(m) m.Groups(1).Value)
        Dim days = _site.Sql("SELECT DISTINCT date(date_and_time) FROM Events WHERE date_and_time LIKE '2026-12-%' ORDER BY 1;").Split(vbLf)
        Assert.Equal(days.Select(Function(d) Day(Date.Parse(d))), coloured)
        browser.Click("24")
        Assert.Matches("<td>Winter rally</td><td>12/24/2026 12:00:00 AM</td>", browser.Page)
        Assert.Contains("<td>Evening drive</td><td>12/24/2026 6:30:00 PM</td>", browser.Page)
        browser.Click("23")
        ' The 23rd has no events, so no event grid is rendered.
        Assert.DoesNotContain("ctl00_GridView1", browser.Page)
    End Sub

    <Fact>
    Public Sub EachTagLinksToTheHomePagesSearchForIt()
        Dim browser As New Browser(_site)
        browser.SignIn("amara")
        browser.OnCar("1", "btn_newtag", "tb_newtag", "road & track")
        Dim page = browser.Get("Default.aspx")
        ' Each tag link is decoded both as URL and as HTML so it can be compared with the stored
        ' tag names, including the & one added above.
        Dim links = Regex.Matches(page, "href=""Default\.aspx\?tagname=([^""]*)"">([^<]*)</a>").Select(Function(m) (Net.WebUtility.UrlDecode(m.Groups(1).Value), Net.WebUtility.HtmlDecode(m.Groups(2).Value))).ToList()
        Dim tags = _site.Sql("SELECT tagname FROM tags ORDER BY tagname;").Split(vbLf)
        Assert.Equal(tags, links.Select(Function(l) l.Item1))
        Assert.Equal(tags, links.Select(Function(l) l.Item2))
    End Sub
End Class
