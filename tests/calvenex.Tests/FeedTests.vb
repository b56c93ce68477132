Imports System.Xml.Linq

<Collection("site")>
Public Class FeedTests
    Private ReadOnly _site As SiteFixture

    Public Sub New(site As SiteFixture)
        _site = site
    End Sub

    <Fact>
    Public Sub FeedListsEveryCarNewestFirstEscaped()
        _site.Sql("INSERT INTO cars (model, body_type) VALUES (@v0, @v1);", "Tom & Jerry <Special>", "Coupe")
        Dim feed = XDocument.Parse(New Browser(_site).Get("rss.aspx"))
        Dim items = feed...<item>.ToList()
        Dim ids = items.Select(Function(i) CInt(i.<link>.Value.Split("=")(1))).ToList()
        Assert.Equal(CInt(_site.Sql("SELECT COUNT(*) FROM cars;")), items.Count)
        Assert.Equal(ids.OrderByDescending(Function(i) i), ids)
        Assert.Equal("Tom & Jerry <Special>", items(0).<title>.Value)
        Assert.Equal("Coupe", items(0).<description>.Value)
    End Sub
End Class
