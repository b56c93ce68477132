' Picks the grid's data source by whether the request carries a tagname query value, and lets the
' show and close buttons swap the grid's visibility. The search button sends the typed text back
' to this page as that value.
Imports System
Imports System.Web.UI

Public Class _Default
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The grid starts hidden on the first request; on a postback view state keeps what the show
        ' and close buttons chose.
        If Not IsPostBack Then
            btn_close.Visible = False
            gridzone.Visible = False
        End If

        ' A missing tagname is Nothing, which VB treats as equal to an empty string, so it also
        ' selects the first data source.
        If Request.Params("tagname") = "" Then
            GridView1.DataSourceID = "mercedesbenzdatasource"
        Else
            GridView1.DataSourceID = "mercedesbenzdatasource0"
        End If
    End Sub

    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Encoding keeps spaces or ampersands in the typed text from splitting the query string.
        Dim url = "Default.aspx?tagname=" & Server.UrlEncode(TextBox1.Text)

        Response.Redirect(url)

    End Sub

    Protected Sub btn_showgrid_Click(sender As Object, e As EventArgs) Handles btn_showgrid.Click
        gridzone.Visible = True
        btn_showgrid.Visible = False
        btn_close.Visible = True

    End Sub

    Protected Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        gridzone.Visible = False
        btn_showgrid.Visible = True
        btn_close.Visible = False

    End Sub
End Class
