Imports System.Xml.Linq

<Collection("site")>
Public Class FeedTests
    Private ReadOnly _site As SiteFixture

    Public Sub New(site As SiteFixture)
        _site = site
    End Sub

    <Fact>
    Public Sub FeedListsEveryCarNewestFirstEscaped()
        Dim browser As New Browser(_site)
        browser.SignIn("amara")
        ' The & and < in this model must be escaped in the feed, else XDocument.Parse fails or the
        ' title below differs.
        browser.AddCar("Tom & Jerry <3")
        Dim feed = XDocument.Parse(browser.Get("rss.aspx"))
        Dim items = feed...<item>.ToList()
        Dim ids = items.Select(Function(i) CInt(i.<link>.Value.Split("=")(1))).ToList()
        Assert.Equal(CInt(_site.Sql("SELECT COUNT(*) FROM cars;")), items.Count)
        ' Link IDs, taken after the = sign, must already be in descending order.
        Assert.Equal(ids.OrderByDescending(Function(i) i), ids)
        Assert.Equal("Tom & Jerry <3", items(0).<title>.Value)
        Assert.Equal("Coupe", items(0).<description>.Value)
    End Sub
End Class
