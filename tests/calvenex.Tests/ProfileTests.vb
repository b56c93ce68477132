Imports System.IO

''' <summary>
''' The "site" collection gives this class the same SiteFixture as every other class marked with it:
''' one server and one database. Data written here stays visible to later tests, and xUnit does not
''' run classes of one collection in parallel.
''' </summary>
<Collection("site")>
Public Class ProfileTests
    Private ReadOnly _site As SiteFixture
    Private ReadOnly _browser As Browser
    Private ReadOnly _png As Byte()

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with its own Browser signed
    ''' in as amara. The PNG bytes come from the scratch copy that the fixture made.
    ''' </summary>
    Public Sub New(site As SiteFixture)
        _site = site
        _browser = New Browser(site)
        _browser.SignIn("amara")
        _png = File.ReadAllBytes(Path.Combine(site.Folder, "carpictures", "placeholder.png"))
    End Sub

    <Fact>
    Public Sub OwnProfileShowsItsControlsAndAnotherUsersHidesThem()
        _browser.Get("profile.aspx")
        ' A bare profile.aspx ends on the signed-in user's own profile. Url holds the final
        ' request address after redirects, so the query shows which user it resolved to.
        Assert.Equal("?dinerid=amara", _browser.Url.Query)
        ' Cells flattens the grid's plain cells in document order, so one profile row reads as
        ' first name, last name, gender, date of birth.
        Assert.Equal({"Amara", "Okafor", "Female", "4/12/1990"}, _browser.Cells("GridView1"))
        For Each id In {"Button1", "Button2", "pic_upload", "btn_addnewcars"}
            ' Each control is matched by the end of its rendered id, e.g. _Button1 followed by a
            ' quote. This ignores naming-container prefixes, and the closing quote keeps Button1
            ' from matching Button10.
            Assert.Contains("_" & id & """", _browser.Page)
        Next
        Assert.Contains(">C-Class Sedan</a>", _browser.Page)
        _browser.Get("profile.aspx?dinerid=kofi")
        Assert.Contains("Male", _browser.Cells("GridView1"))
        For Each id In {"Button1", "Button2", "pic_upload", "btn_addnewcars"}
            Assert.DoesNotContain("_" & id & """", _browser.Page)
        Next
        Assert.DoesNotContain(">GLE SUV</a>", _browser.Page)
    End Sub

    <Fact>
    Public Sub AnUploadedPictureIsListedAndANonImageIsRefused()
        _browser.Get("profile.aspx?dinerid=amara")
        ' Fields is Nothing, so only the hidden fields, the button and the file are posted. The
        ' upload's field name is looked up on the current page before posting.
        _browser.Press("Button2", Nothing, Tuple.Create(_browser.Name("pic_upload"), "mine.png", _png))
        ' sqlite3 separates columns with "|", so element 0 is the new row's ID and element 1 is
        ' its stored path relative to the site folder.
        Dim picture = _site.Sql("SELECT ID, pictures FROM userpictures WHERE dinerid = 'amara' ORDER BY ID DESC LIMIT 1;").Split("|")
        Assert.True(File.Exists(Path.Combine(_site.Folder, picture(1))))
        Assert.Contains("href=""viewpicture.aspx?id=" & picture(0) & """", _browser.Page)

        ' The count is taken before the two refused attempts. The second attempt posts the same
        ' PNG bytes under a .txt name, so only the file name differs from the accepted upload.
        Dim count = _site.Sql("SELECT COUNT(*) FROM userpictures;")
        _browser.Press("Button2", Nothing, Tuple.Create(_browser.Name("pic_upload"), "notes.txt", _png))
        Assert.Contains("Sorry, your Picture has not been saved", _browser.Page)
        Assert.Equal(count, _site.Sql("SELECT COUNT(*) FROM userpictures;"))
        ' The page is reloaded so the next post carries a fresh form, and Button2 is pressed with
        ' no file at all.
        _browser.Get("profile.aspx?dinerid=amara")
        _browser.Press("Button2")
        Assert.Contains("Sorry, your Picture has not been saved", _browser.Page)
        Assert.Equal(count, _site.Sql("SELECT COUNT(*) FROM userpictures;"))
    End Sub

    <Fact>
    Public Sub EditingTheProfileStoresTheChangesAndANewPortrait()
        ' A separate Browser signs in as kofi, so the class's amara session is left alone.
        Dim browser As New Browser(_site)
        browser.SignIn("kofi")
        browser.Get("editprofile.aspx")
        Assert.Contains("value=""Kofi""", browser.Page)
        Assert.Contains("value=""9/30/1985""", browser.Page)
        browser.Press("Button1", browser.Fields("TextBox1", "Kwame", "TextBox2", "Boateng", "TextBox4", "2/3/1988", "TextBox3", "Male"),
                      Tuple.Create(browser.Name("FileUpload1"), "me.jpg", _png))
        Assert.Equal("?dinerid=kofi", browser.Url.Query)
        Assert.Equal({"Kwame", "Boateng", "Male", "2/3/1988"}, browser.Cells("GridView1"))
        Dim portrait = _site.Sql("SELECT portrait FROM Userprofile WHERE dinerid = 'kofi';")
        ' The stored portrait is a 36-character hex-and-dash name under carpictures, and the
        ' pattern expects .png even though the upload was named me.jpg.
        Assert.Matches("^carpictures/[0-9a-f-]{36}\.png$", portrait)
        Assert.True(File.Exists(Path.Combine(_site.Folder, portrait)))

        browser.Get("editprofile.aspx")
        ' The date of birth is blank and no file is sent. The expected "Mensah||portrait" means an
        ' empty date column, while the earlier portrait survives.
        browser.Press("Button1", browser.Fields("TextBox1", "Kwame", "TextBox2", "Mensah", "TextBox4", "", "TextBox3", "Male"))
        Assert.Equal("Mensah||" & portrait, _site.Sql("SELECT lastname, dateofbirth, portrait FROM Userprofile WHERE dinerid = 'kofi';"))

        ' Renaming the row leaves kofi without a profile. Finally restores it so later tests on
        ' the shared database still find kofi, even when the assertion fails.
        _site.Sql("UPDATE Userprofile SET dinerid = 'kofi-away' WHERE dinerid = 'kofi';")
        Try
            browser.Get("editprofile.aspx")
            Assert.DoesNotContain("value=""Kwame""", browser.Page)
        Finally
            _site.Sql("UPDATE Userprofile SET dinerid = 'kofi' WHERE dinerid = 'kofi-away';")
        End Try
    End Sub

    <Fact>
    Public Sub AllProfilesAreListedWithLinks()
        _browser.Get("allprofiles.aspx")
        ' sqlite3 prints one row per line, so splitting on line feeds yields each dinerid.
        For Each id In _site.Sql("SELECT dinerid FROM Userprofile;").Split(vbLf)
            Assert.Contains("href=""profile.aspx?dinerid=" & id & """", _browser.Page)
        Next
    End Sub

    <Fact>
    Public Sub APictureShowsWithItsCommentsAndTakesANewOne()
        _browser.Get("viewpicture.aspx?id=1")
        Assert.Contains("src=""carpictures/placeholder.png""", _browser.Page)
        ' The seeded picture 1 has one comment, read as its text followed by its author.
        Assert.Equal({"Lovely colour", "kofi"}, _browser.Cells("GridView2"))
        _browser.Press("btn_comment", _browser.Fields("tb_comment", "Shiny"))
        Assert.Equal("?id=1", _browser.Url.Query)
        Assert.Equal({"Lovely colour", "kofi", "Shiny", "amara"}, _browser.Cells("GridView2"))
        ' A new Browser has no authentication cookie, so the page redirects it to the login page,
        ' and Url ends there.
        Dim anonymous As New Browser(_site)
        anonymous.Get("viewpicture.aspx?id=1")
        Assert.Equal("/Account/Login.aspx", anonymous.Url.AbsolutePath)
    End Sub
End Class
