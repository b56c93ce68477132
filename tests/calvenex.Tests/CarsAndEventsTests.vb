Imports System.IO

''' <summary>
''' Classes in the site collection share one fixture and do not run in parallel, so counts and lists
''' are read from the database at assertion time rather than fixed.
''' </summary>
<Collection("site")>
Public Class CarsAndEventsTests
    Private ReadOnly _site As SiteFixture
    Private ReadOnly _browser As Browser

    Public Sub New(site As SiteFixture)
        _site = site
        _browser = New Browser(site)
        _browser.SignIn("amara")
    End Sub

    Private Function AddCar(model As String, Optional picture As Byte() = Nothing) As String
        Dim id = _browser.AddCar(model, picture:=picture)
        ' The row comes back with its columns in this order, which the tests split on |; @v0 takes
        ' the id the browser returned.
        Return _site.Sql("SELECT model, production_year, body_type, price, features, official_site_link, michelin_stars, addedby, car_picture FROM cars WHERE ID = @v0;", id)
    End Function

    <Fact>
    Public Sub AnAddedCarIsStoredWithItsPictureAndListedEverywhere()
        ' Only the model and picture are given here; the other expected values below come from the
        ' AddCar helper.
        Dim row = AddCar("CLE Coupe", File.ReadAllBytes(Path.Combine(_site.Folder, "carpictures", "placeholder.png"))).Split("|")
        Assert.Equal({"CLE Coupe", "2024", "Coupe", "60250", "V6", "https://www.example.com/cle", "2", "amara"}, row.Take(8))
        Assert.Matches("^carpictures/[0-9a-f-]{36}\.png$", row(8))
        Assert.True(File.Exists(Path.Combine(_site.Folder, row(8))))
        Assert.Contains("Record saved!!!", _browser.Page)
        ' Searching only after the Cars heading checks the list, not the saved message or the
        ' form.
        Assert.Contains("CLE Coupe", _browser.Page.Substring(_browser.Page.IndexOf("<h3>Cars</h3>")))
        Assert.Contains("CLE Coupe", _browser.Get("Default.aspx"))
        Assert.Contains("<title>CLE Coupe</title>", _browser.Get("rss.aspx"))
    End Sub

    <Fact>
    Public Sub ACarWithoutAPictureIsStillSaved()
        Assert.StartsWith("GLC Estate|2024|Coupe|60250|", AddCar("GLC Estate"))
    End Sub

    <Fact>
    Public Sub AnEventIsStoredWithItsPlannerAndColoursItsDay()
        _browser.Get("createevents.aspx")
        ' Hour 3, minutes 30 and PM should be stored as 15:30:00 on today's date, with the typed
        ' MM/dd/yyyy date read back as yyyy-MM-dd.
        _browser.Press("btn_save", _browser.Fields("TextBox1", "Night run", "TextBox2", "Harbour", "TextBox3", "SL Roadster", "TextBox4", Date.Today.ToString("MM/dd/yyyy"),
                                                    "DropDownList1", "3", "TextBox5", "30", "TextBox6", "00", "DropDownList2", "PM"))
        Assert.Equal("Night run|Harbour|SL Roadster|amara|" & Date.Today.ToString("yyyy-MM-dd") & " 15:30:00",
                     _site.Sql("SELECT eventname, venue, cars_to_use, event_planner, date_and_time FROM Events WHERE eventname = 'Night run';"))
        Assert.Matches("background-color:Chocolate;[^>]*><a[^>]*>" & Date.Today.Day & "</a>", _browser.Get("Default.aspx"))
    End Sub

    <Fact>
    Public Sub EventsAreListedAllOrOneByID()
        Dim events = _site.Sql("SELECT eventname FROM Events ORDER BY date_and_time;").Split(vbLf)
        _browser.Get("showevents.aspx")
        ' The grid has five cells per row, so every fifth cell from index 0 is an event name, in
        ' date order.
        Assert.Equal(events, _browser.Cells("GridView1").Where(Function(c, i) i Mod 5 = 0))
        _browser.Get("showevents.aspx?ID=2")
        Assert.Equal({"Evening drive", "Old town", "SL Roadster", "kofi", "12/24/2026 6:30:00 PM"}, _browser.Cells("GridView1"))
    End Sub
End Class
