Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Serves a scratch copy of src/ with a fresh database through the start script, on a free port,
''' and stops it when the tests are done.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' The first ancestor of the test binaries that contains a file named start. src and the start
    ''' script are found under it.
    ''' </summary>
    Public ReadOnly Root As String
    ''' <summary>
    ''' A new GUID-named temporary folder per fixture, so separate runs never share files or a
    ''' database.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "calvenex-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Address As String
    Private ReadOnly _server As Process

    Public Sub New()
        Root = AppContext.BaseDirectory
        While Not File.Exists(Path.Combine(Root, "start"))
            Root = Path.GetDirectoryName(Root)
        End While
        For Each source In Directory.GetFiles(Path.Combine(Root, "src"), "*", SearchOption.AllDirectories)
            Dim target = Path.Combine(Folder, Path.GetRelativePath(Path.Combine(Root, "src"), source))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            ' Files ending in .db are left out, so no database from src is carried into the
            ' scratch copy. Sql later opens App_Data/mercedesbenz.db inside Folder.
            If Not target.EndsWith(".db") Then File.Copy(source, target)
        Next
        ' Binding to port 0 makes the system pick a free port. The listener is stopped at once so
        ' the server can bind that port itself.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Address = "http://127.0.0.1:" & port & "/"
        ' The start script receives the port and the scratch folder as its two arguments.
        _server = Process.Start(New ProcessStartInfo(Path.Combine(Root, "start"), {port.ToString(), Folder}))
        Using client As New HttpClient()
            ' rss.aspx is polled up to 120 times, 500 ms apart, which is about a minute.
            ' Connection failures surface from Result as AggregateException and are ignored, and a
            ' non-success status simply waits for the next attempt.
            For attempt = 1 To 120
                Try
                    If client.GetAsync(Address & "rss.aspx").Result.IsSuccessStatusCode Then Exit Sub
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        Throw New TimeoutException("the site did not start")
    End Sub

    ''' <summary>Runs SQL on the scratch database, each @name taking the next value given.</summary>
    Public Function Sql(query As String, ParamArray values As String()) As String
        Dim info As New ProcessStartInfo("sqlite3", {Path.Combine(Folder, "App_Data", "mercedesbenz.db")}) With {.RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using sqlite = Process.Start(info)
            For i = 0 To values.Length - 1
                sqlite.StandardInput.WriteLine(".param set @v" & i & " '" & values(i).Replace("'", "''") & "'")
            Next
            sqlite.StandardInput.WriteLine(query)
            sqlite.StandardInput.Close()
            Return sqlite.StandardOutput.ReadToEnd().Trim()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill(True) ends the whole process tree started by the script. WaitForExit must finish
        ' before the folder is deleted.
        _server.Kill(True)
        _server.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' This ties SiteFixture to the "site" collection: xUnit creates one fixture for all classes in it
''' and disposes it after the last of them.
''' </summary>
<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class

''' <summary>A browser: it keeps cookies, follows redirects and posts forms with their hidden fields.</summary>
Public Class Browser
    Private ReadOnly _site As SiteFixture
    Private ReadOnly _address As String
    ''' <summary>
    ''' The same container is given to the handler and read by SignedIn, so sign-in cookies persist
    ''' across every request of this Browser.
    ''' </summary>
    Private ReadOnly _cookies As New CookieContainer()
    Private ReadOnly _client As HttpClient
    ''' <summary>
    ''' Page and Url describe the latest response. Post, Press, Name, Fields and Cells all read
    ''' Page, so they always act on the most recently fetched page.
    ''' </summary>
    Public Page As String = ""
    Public Url As Uri

    Public Sub New(site As SiteFixture)
        _site = site
        _address = site.Address
        _client = New HttpClient(New HttpClientHandler() With {.CookieContainer = _cookies})
    End Sub

    Public Function [Get](path As String) As String
        Return Take(_client.GetAsync(_address & path).Result)
    End Function

    ''' <summary>Posts the current page's form with its hidden fields and the given fields.</summary>
    Public Function Post(fields As IDictionary(Of String, String), Optional upload As Tuple(Of String, String, Byte()) = Nothing) As String
        Dim form As New Dictionary(Of String, String)
        ' Hidden inputs such as the WebForms view state are copied back so the server accepts the
        ' postback. A tag is picked up only if it carries type="hidden".
        For Each m As Match In Regex.Matches(Page, "<input[^>]*type=""hidden""[^>]*>")
            form(Attribute(m.Value, "name")) = Attribute(m.Value, "value")
        Next
        ' Given fields go in after the hidden ones, so they overwrite any hidden field with the
        ' same name.
        For Each field In fields
            form(field.Key) = field.Value
        Next
        ' The first form's action is HTML-decoded and resolved against the current Url, so a
        ' relative action posts back to the right page.
        Dim action = New Uri(Url, WebUtility.HtmlDecode(Regex.Match(Page, "<form[^>]*action=""([^""]*)""").Groups(1).Value))
        Dim body As HttpContent
        If upload Is Nothing Then
            body = New FormUrlEncodedContent(form)
        Else
            Dim parts As New MultipartFormDataContent()
            For Each field In form
                parts.Add(New StringContent(field.Value), field.Key)
            Next
            ' Item1 is the field name, Item2 the file name sent to the server, and Item3 the
            ' file's bytes.
            parts.Add(New ByteArrayContent(upload.Item3), upload.Item1, upload.Item2)
            body = parts
        End If
        Return Take(_client.PostAsync(action, body).Result)
    End Function

    ''' <summary>Presses a button: its name and text are posted with the form.</summary>
    Public Function Press(button As String, Optional fields As IDictionary(Of String, String) = Nothing, Optional upload As Tuple(Of String, String, Byte()) = Nothing) As String
        ' The button is found as the first input whose name ends with the given ID. Its name and
        ' value are posted, which tells WebForms which button was pressed.
        Dim tag = Regex.Match(Page, "<input[^>]*name=""[^""]*" & button & """[^>]*>").Value
        ' The given fields are copied, so the caller's dictionary is not changed. Nothing becomes
        ' an empty set.
        Dim all As New Dictionary(Of String, String)(If(fields, New Dictionary(Of String, String)))
        all(Attribute(tag, "name")) = Attribute(tag, "value")
        Return Post(all, upload)
    End Function

    ''' <summary>Does what a link or control's javascript:__doPostBack(target, argument) does.</summary>
    Public Function PostBack(target As String, argument As String) As String
        Return Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", target}, {"__EVENTARGUMENT", argument}})
    End Function

    ''' <summary>Clicks the postback link with the given text.</summary>
    Public Function Click(text As String) As String
        ' The page is decoded first so encoded quotes inside the href become plain. The link text
        ' must match the given text exactly, since it is regex-escaped.
        Dim link = Regex.Match(WebUtility.HtmlDecode(Page), "__doPostBack\('([^']*)','([^']*)'\)""[^>]*>" & Regex.Escape(text) & "</a>")
        Assert.True(link.Success, "no link " & text)
        Return PostBack(link.Groups(1).Value, link.Groups(2).Value)
    End Function

    Public Sub SignIn(user As String, Optional password As String = Nothing)
        [Get]("Account/Login.aspx")
        ' Without a password, the user name plus "-pass" is used, e.g. amara signs in with
        ' amara-pass.
        Press("LoginButton", Fields("UserName", user, "Password", If(password, user & "-pass")))
    End Sub

    ''' <summary>Adds a car through addnewcars.aspx and returns its ID.</summary>
    Public Function AddCar(model As String, Optional body As String = "Coupe", Optional year As String = "2024", Optional picture As Byte() = Nothing) As String
        [Get]("addnewcars.aspx")
        Press("button_save", Fields("txt_model", model, "txt_productionyear", year, "dd_body_type", body, "dd_price1", "60", "txt_price2", "250",
                                    "txt_specification", "V6", "txt_weblink", "https://www.example.com/cle", "rbl_michelinstars", "2"),
              If(picture Is Nothing, Nothing, Tuple.Create(Name("pic_upload"), "photo.jpg", picture)))
        ' The highest ID with that model is the car just added, even if other tests added the same
        ' model. The model is passed as @v0.
        Return _site.Sql("SELECT MAX(ID) FROM cars WHERE model = @v0;", model)
    End Function

    ''' <summary>On a car's page, fills the given fields (ID, value...) and presses the button.</summary>
    Public Sub OnCar(car As String, button As String, ParamArray fields As String())
        [Get]("details.aspx?ID=" & car)
        ' Me is needed because the fields parameter hides the Fields method.
        Press(button, Me.Fields(fields))
    End Sub

    ''' <summary>The full name of the page's field whose name ends with the given ID.</summary>
    Public Function Name(id As String) As String
        ' WebForms joins naming-container IDs with "$" in field names, so the match is on "$"
        ' followed by the ID. An empty string comes back when no field matches.
        Return Regex.Match(Page, "name=""([^""]*\$" & id & ")""").Groups(1).Value
    End Function

    ''' <summary>Field values by the IDs of their controls: ID, value, ID, value...</summary>
    Public Function Fields(ParamArray idsAndValues As String()) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For i = 0 To idsAndValues.Length - 1 Step 2
            ' IDs and values alternate, e.g. ("TextBox1", "Kwame") maps TextBox1's full name to
            ' Kwame. An odd count fails on the missing value.
            result(Name(idsAndValues(i))) = idsAndValues(i + 1)
        Next
        Return result
    End Function

    ''' <summary>The text of each plain cell of the table whose ID ends with the given control ID.</summary>
    Public Function Cells(id As String) As List(Of String)
        ' Singleline lets the match span lines, and the lazy match stops at the first closing
        ' table tag. Only td cells without attributes or child tags are taken.
        Dim table = Regex.Match(Page, "<table[^>]*id=""[^""]*_" & id & """.*?</table>", RegexOptions.Singleline).Value
        Return Regex.Matches(table, "<td>([^<]*)</td>").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    Public Function SignedIn() As Boolean
        ' True when a cookie whose name ends in AUTH holds a value for the site's address.
        Return _cookies.GetCookies(New Uri(_address)).Any(Function(c) c.Name.EndsWith("AUTH") AndAlso c.Value <> "")
    End Function

    Private Function Take(response As HttpResponseMessage) As String
        ' RequestUri is the final address after redirects. A failing status fails the test with
        ' the page body as the message.
        Url = response.RequestMessage.RequestUri
        Page = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Page)
        Return Page
    End Function

    Private Shared Function Attribute(tag As String, attr As String) As String
        ' The leading whitespace keeps the name from matching the tail of a longer attribute, e.g.
        ' "name" inside "data-name". Entities in the value are decoded.
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\s" & attr & "=""([^""]*)""").Groups(1).Value)
    End Function
End Class
