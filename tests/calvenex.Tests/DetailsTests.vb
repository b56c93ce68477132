''' <summary>
''' Drives the car details page signed in as one user: it shows a car's details, comments and tags,
''' and takes likes, comments, tag links, new tags and ratings, each test checking the page and then
''' the rows written. xUnit builds a fresh instance, and so a fresh signed-in Browser, for each
''' test, while the database is shared across the site collection.
''' </summary>
<Collection("site")>
Public Class DetailsTests
    Private ReadOnly _site As SiteFixture
    Private ReadOnly _browser As Browser

    Public Sub New(site As SiteFixture)
        _site = site
        _browser = New Browser(site)
        _browser.SignIn("kofi")
    End Sub

    <Fact>
    Public Sub ACarShowsItsDetailsCommentsAndTags()
        _browser.Get("details.aspx?ID=1")
        Assert.Contains("C-Class Sedan", _browser.Cells("DetailsView1"))
        Assert.Contains("Smooth ride", _browser.Cells("GridView2"))
        Assert.Contains("family", _browser.Cells("GridView3"))
    End Sub

    <Fact>
    Public Sub LikingShowsTheLikedIconNowAndLater()
        _browser.Get("details.aspx?ID=2")
        _browser.Press("btn_like")
        ' Checking both the postback answer and a fresh request shows the liked state is read back
        ' from the stored like, not kept only in the postback.
        For Each page In {_browser.Page, _browser.Get("details.aspx?ID=2")}
            Assert.Contains("_img_like""", page)
            Assert.DoesNotContain("_btn_like""", page)
        Next
        Assert.Equal("1", _site.Sql("SELECT COUNT(*) FROM userlikes WHERE carid = 2 AND reader = 'kofi';"))
    End Sub

    <Fact>
    Public Sub ASavedCommentIsListedUnderTheUsersName()
        _browser.Get("details.aspx?ID=2")
        _browser.Press("Button1", _browser.Fields("txtbox_title", "Roomy", "txtbox_commentbody", "Seats seven & more"))
        Assert.Equal("/details.aspx?ID=2", _browser.Url.PathAndQuery)
        ' The last three cells are the newest comment's user, title and body; the & must survive
        ' encoding both ways.
        Assert.Equal({"kofi", "Roomy", "Seats seven & more"}, _browser.Cells("GridView2").TakeLast(3))
    End Sub

    <Fact>
    Public Sub CheckedTagsAreLinkedAndNoneCheckedWritesNothing()
        _browser.Get("details.aspx?ID=3")
        Dim family = Regex.Match(_browser.Page, "name=""([^""]*cb_tags\$\d+)"" value=""1""").Groups(1).Value
        _browser.Press("Button2", New Dictionary(Of String, String) From {{family, "1"}})
        Assert.Equal({"family", "luxury", "sport"}, _browser.Cells("GridView3"))
        Dim count = _site.Sql("SELECT COUNT(*) FROM cartags;")
        ' No box is checked on this second press, so the number of links must not change.
        _browser.Press("Button2")
        Assert.Equal(count, _site.Sql("SELECT COUNT(*) FROM cartags;"))
    End Sub

    <Fact>
    Public Sub ANewTagIsCreatedAndLinkedToTheCar()
        _browser.Get("details.aspx?ID=1")
        _browser.Press("btn_newtag", _browser.Fields("tb_newtag", "diesel"))
        Assert.Contains("diesel", _browser.Cells("GridView3"))
        Assert.Equal("1", _site.Sql("SELECT car_fk_id FROM cartags INNER JOIN tags ON tags.ID = tag_fk_id WHERE tagname = 'diesel';"))
    End Sub

    <Fact>
    Public Sub RatingAgainReplacesTheUsersEarlierRating()
        _browser.Get("details.aspx?ID=3")
        _browser.Press("btn_rate", _browser.Fields("Rating1", "4"))
        Assert.Equal("4", _site.Sql("SELECT rating FROM userratingcars WHERE carid = 3 AND rater = 'kofi';"))
        _browser.Press("btn_rate", _browser.Fields("Rating1", "2"))
        ' group_concat over every rating of this user for car 3 gives 2, not 4,2, so the second
        ' rating replaced the first row.
        Assert.Equal("2", _site.Sql("SELECT group_concat(rating) FROM userratingcars WHERE carid = 3 AND rater = 'kofi';"))
    End Sub
End Class
