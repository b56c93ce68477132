' Lets signed-in visitors comment on a picture and sends anonymous visitors to the login page on
' every load. The click handler saves the comment with the request's "id" parameter as picture id
' and the user name as diner id.
Imports System.Configuration

Public Class Viewpicture
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An empty user name means nobody is signed in.
        If User.Identity.Name <> "" Then
            tb_comment.Visible = True
            btn_comment.Visible = True
        Else
            Response.Redirect("Account/Login.aspx")
        End If
    End Sub

    Protected Sub btn_comment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_comment.Click
        ' OleDb binds parameters by position, so the AddWithValue calls below must follow this
        ' column order.
        Dim sql As String = "INSERT INTO picturecomments (comment, pictureid, dinerid) VALUES(@a1,@a2,@a3)"
        Dim mbConn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        Dim cmd As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand(sql, mbConn)
        cmd.Parameters.AddWithValue("@a1", tb_comment.Text)
        cmd.Parameters.AddWithValue("@a2", Request.Params("id"))
        cmd.Parameters.AddWithValue("@a3", User.Identity.Name)
        mbConn.Open()
        ' ExecuteNonQuery returns the count of inserted rows, and zero counts as a failed save.
        If cmd.ExecuteNonQuery() <> 0 Then
            mbConn.Close()
            cmd.Dispose()
            mbConn.Dispose()
            MsgBox("comment saved!!!", MsgBoxStyle.Exclamation)
            ' Redirecting with the same id returns to the same picture.
            Response.Redirect("viewpicture.aspx?id=" & Request.Params("id"))
        Else
            MsgBox("Sorry, your comment has not been saved.Check and be sure there s no mistake somewhere!!!", MsgBoxStyle.Exclamation)
            tb_comment.Focus()
        End If
    End Sub

End Class
