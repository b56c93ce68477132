''' <summary>
''' These tests check the site's statistics pages against data the tests create themselves, as amara
''' and kofi signed in through separate Browsers. Table joins a grid's cells into |a|b|c| form, so a
''' single row can be matched as a substring wherever it falls among rows left by other tests on the
''' shared database. Totals that depend on that shared data are read through Sql or compared with an
''' earlier reading (before + 1) instead of being fixed. Ratings of 3 and 5 must appear as an
''' average of 4 from 2 ratings. Each chart is read as a table and must hold exactly the same cells
''' as its matching grid.
''' </summary>
<Collection("site")>
Public Class StatisticsTests
    Private ReadOnly _site As SiteFixture
    Private ReadOnly _amara As Browser
    Private ReadOnly _kofi As Browser

    Public Sub New(site As SiteFixture)
        _site = site
        _amara = New Browser(site)
        _amara.SignIn("amara")
        _kofi = New Browser(site)
        _kofi.SignIn("kofi")
    End Sub

    ''' <summary>A table's cells as |a|b|c|.</summary>
    Private Shared Function Table(browser As Browser, id As String) As String
        Return "|" & String.Join("|", browser.Cells(id)) & "|"
    End Function

    <Fact>
    Public Sub CarsByTagsListsEachTagsCars()
        _amara.OnCar(_amara.AddCar("Camper Van"), "btn_newtag", "tb_newtag", "camper")
        _amara.Get("carsbytags.aspx")
        Assert.Contains("|camper|Camper Van|", Table(_amara, "GridView1"))
        Assert.Contains("|family|C-Class Sedan|", Table(_amara, "GridView1"))
    End Sub

    <Fact>
    Public Sub AveragesCountRatingsAndLikes()
        Dim car = _amara.AddCar("Rated Roadster")
        _amara.OnCar(car, "btn_rate", "Rating1", "3")
        _kofi.OnCar(car, "btn_rate", "Rating1", "5")
        _kofi.OnCar(car, "btn_like")
        _amara.Get("carsaverage.aspx")
        Assert.Contains("|Rated Roadster|4|2|", Table(_amara, "GridView1"))
        Assert.Contains("|Rated Roadster|1|", Table(_amara, "GridView2"))
    End Sub

    <Fact>
    Public Sub CarsAddedByPersonCountsEachUsersCars()
        _kofi.Get("carsaddedbyperson.aspx")
        Dim before = CInt(Regex.Match(Table(_kofi, "GridView1"), "\|kofi\|(\d+)\|").Groups(1).Value)
        _kofi.AddCar("Counted Coupe")
        _kofi.Get("carsaddedbyperson.aspx")
        Assert.Contains("|kofi|" & (before + 1) & "|", Table(_kofi, "GridView1"))
        Assert.Equal(Table(_kofi, "GridView1"), Table(_kofi, "Chart1"))
    End Sub

    <Fact>
    Public Sub SiteDetailsShowsTheEightFigures()
        Dim car = _kofi.AddCar("Vintage Estate", "Estate", "1962")
        _kofi.OnCar(car, "Button1", "txtbox_title", "Classic", "txtbox_commentbody", "Lovely lines")
        _kofi.OnCar(car, "btn_like")
        _kofi.OnCar(car, "btn_rate", "Rating1", "4")
        _kofi.OnCar(car, "btn_newtag", "tb_newtag", "vintage")
        _kofi.Get("profile.aspx?dinerid=kofi")
        _kofi.Press("Button2", Nothing, Tuple.Create(_kofi.Name("pic_upload"), "old.png", IO.File.ReadAllBytes(IO.Path.Combine(_site.Folder, "carpictures", "placeholder.png"))))
        _kofi.Get("sitedetails.aspx")
        Dim expected = {"|Estate|1|", "|1962|1|", "|2|" & _site.Sql("SELECT COUNT(*) FROM cars WHERE michelin_stars = 2;") & "|",
                        "|Vintage Estate|1|", "|Vintage Estate|1|", "|Vintage Estate|4|", "|vintage|1|",
                        "|kofi|" & _site.Sql("SELECT COUNT(*) FROM userpictures WHERE dinerid = 'kofi';") & "|"}
        For i = 1 To 8
            Assert.Contains(expected(i - 1), Table(_kofi, "GridView" & i))
            Assert.Equal(Table(_kofi, "GridView" & i), Table(_kofi, "Chart" & i))
        Next
    End Sub
End Class
