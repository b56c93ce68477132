''' <summary>
''' Covers the home page: its list of every model, the grid that buttons show and close and that
''' stays open across paging, and the search by tag, whose results reach the grid through the query
''' string. Expected models and counts are read from the database.
''' </summary>
<Collection("site")>
Public Class HomeTests
    Private ReadOnly _site As SiteFixture

    Public Sub New(site As SiteFixture)
        _site = site
    End Sub

    ''' <summary>The models in the grid of cars, in its order: the first of each row's four plain cells.</summary>
    Private Shared Function Grid(browser As Browser) As List(Of String)
        ' With four cells per row, indexes 0, 4, 8 and so on are the models.
        Return browser.Cells("GridView1").Where(Function(cell, i) i Mod 4 = 0).ToList()
    End Function

    <Fact>
    Public Sub HomeListsTheCarsAndShowsAndHidesTheGrid()
        Dim browser As New Browser(_site)
        browser.Get("")
        Dim models = _site.Sql("SELECT model FROM cars ORDER BY ID;").Split(vbLf)
        For Each model In models
            Assert.Contains(Net.WebUtility.HtmlEncode(model), browser.Page)
        Next
        Assert.Empty(Grid(browser))
        browser.Press("btn_showgrid")
        Assert.Equal(models, Grid(browser))
        Assert.Contains("href=""details.aspx?ID=1""", browser.Page)
        browser.Click("1")
        Assert.Equal(models, Grid(browser))
        browser.Press("btn_close")
        Assert.Empty(Grid(browser))
        Assert.DoesNotContain("btn_close", browser.Page)
    End Sub

    <Fact>
    Public Sub SearchByTagShowsExactlyTheTaggedCars()
        Dim browser As New Browser(_site)
        browser.SignIn("kofi")
        browser.OnCar("2", "btn_newtag", "tb_newtag", "fast & fun")
        browser.Get("Default.aspx")
        browser.Press("Button1", browser.Fields("TextBox1", "fast & fun"))
        ' The tag goes into the query string encoded, the space as + and & as %26.
        Assert.Equal("?tagname=fast+%26+fun", browser.Url.Query)
        browser.Press("btn_showgrid")
        Assert.Equal({"GLE SUV"}, Grid(browser))

        ' An empty search lists every car again.
        browser.Press("Button1", browser.Fields("TextBox1", ""))
        browser.Press("btn_showgrid")
        Assert.Equal(_site.Sql("SELECT COUNT(*) FROM cars;"), Grid(browser).Count.ToString())
    End Sub
End Class
