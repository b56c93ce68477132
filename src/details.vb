Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.UI.WebControls

''' <summary>
''' Code-behind for the car details page. Each handler takes the car id from the "ID" request value
''' and the user from the sign-in name.
''' </summary>
Public Class details
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included, and before any click handler, so a handler can
    ''' still change what it shows.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'checks wether the car has been liked
        Me.img_like.Visible = False
        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        Dim selcmd As String = "select * from userlikes where reader = @a1 and carid= @a2"
        Dim cmd As OleDbCommand = New OleDbCommand(selcmd, conn)
        cmd.Parameters.AddWithValue("@a1", User.Identity.Name)
        ' Request.Params also searches form fields, cookies and server variables, not only the
        ' query string.
        cmd.Parameters.AddWithValue("@a2", Request.Params("ID"))
        conn.Open()
        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader()
        If reader.HasRows Then
            'if the car has been liked the like button should disapper and be replaced with like icon
            img_like.Visible = True
            btn_like.Visible = False
        Else
            'if the car has not been liked the like button should be available and image hidden
            img_like.Visible = False
            btn_like.Visible = True
        End If
        reader.Close()
        conn.Close()
    End Sub

    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sqlcmd As String = "INSERT INTO comments (author,title,commentbody,cars_fk_id) VALUES(@a1,@a2,@a3,@a4)"
        Dim connection As New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        Dim command As OleDbCommand = New OleDbCommand(sqlcmd, connection)

        command.Parameters.AddWithValue("@a1", User.Identity.Name)
        command.Parameters.AddWithValue("@a2", txtbox_title.Text)
        command.Parameters.AddWithValue("@a3", txtbox_commentbody.Text)
        command.Parameters.AddWithValue("@a4", Request.QueryString("ID"))
        connection.Open()
        ' ExecuteNonQuery returns the affected row count, which is read as a Boolean here: 1 row
        ' gives True and 0 rows gives False.
        If command.ExecuteNonQuery() Then
            connection.Close()
            command.Dispose()
            connection.Dispose()
            'informs the user that their comment was saved
            MsgBox("comment saved")
            'reloads the page to show their comment and hide the comment form
            Response.Redirect("details.aspx?ID=" + Request.QueryString("ID"))
        Else
            MsgBox("Sorry, your comment wasnt saved. chek and be sure everything is okay!!..")
        End If

    End Sub

    Protected Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sqlcmd As String = "INSERT INTO cartags (car_fk_id,tag_fk_id) VALUES(@a1,@a2)"
        Dim connection As New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        connection.Open()
        ' Only checked tags get a row, so nothing is written when none are checked. A new command
        ' per tag keeps its two parameters from piling up.
        For Each tag As ListItem In Me.cb_tags.Items
            If tag.Selected Then
                Dim command As OleDbCommand = New OleDbCommand(sqlcmd, connection)
                command.Parameters.AddWithValue("@a1", Request.QueryString("ID"))
                command.Parameters.AddWithValue("@a2", tag.Value)
                command.ExecuteNonQuery()
                command.Dispose()

            End If
        Next
        connection.Close()
        connection.Dispose()
    End Sub

    Protected Sub btn_newtag_Click(sender As Object, e As EventArgs) Handles btn_newtag.Click
        Dim insertnewtagcmd As String = "INSERT INTO tags (tagname) VALUES (@a1)"
        Dim connection As New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)

        connection.Open()
        Dim command As New OleDbCommand(insertnewtagcmd, connection)
        command.Parameters.AddWithValue("@a1", tb_newtag.Text)
        command.ExecuteNonQuery()

        ' The new tag's ID is taken as the highest ID among tags of that name, so tag IDs must grow
        ' with each insert and this must follow the insert above.
        Dim readnewtagid As New OleDbCommand("SELECT TOP 1 ID from tags WHERE tagname = @a1 ORDER BY ID DESC", connection)
        readnewtagid.Parameters.AddWithValue("@a1", tb_newtag.Text)
        Dim reader As OleDbDataReader
        reader = readnewtagid.ExecuteReader
        reader.Read()
        Dim newtagid = reader(0)
        reader.Close()

        Dim SqlCmd As String = "INSERT INTO cartags (car_fk_id,tag_fk_id) VALUES (@a1,@a2)"
        Dim command2 As New OleDbCommand(SqlCmd, connection)
        'invoking carid in query string to be inserted as car_fk_id
        command2.Parameters.AddWithValue("@a1", Request.QueryString("ID"))
        'includng the tag id as tag_fk_id
        command2.Parameters.AddWithValue("@a2", newtagid)
        command2.ExecuteNonQuery()
        connection.Close()
        command.Dispose()
        readnewtagid.Dispose()
        command2.Dispose()
        connection.Dispose()

    End Sub

    Protected Sub btn_rate_Click(sender As Object, e As EventArgs) Handles btn_rate.Click
        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        conn.Open()
        'Deletes a previously saved rating by a a particular user in order to ensure that there is only one rating per user
        Dim delratingcmd As String = "delete from userratingcars where rater=@a1 and carid=@a2"
        Dim delratingbycarcmd As OleDbCommand = New OleDbCommand(delratingcmd, conn)
        delratingbycarcmd.Parameters.AddWithValue("@a1", User.Identity.Name)
        delratingbycarcmd.Parameters.AddWithValue("@a2", Request.Params("ID"))
        delratingbycarcmd.ExecuteNonQuery()
        'Adds the new rating to the ratingss table
        Dim inscmd As String = "insert into userratingcars(rating, rater, carid) values(@a1,@a2,@a3)"
        Dim SqlCmd As OleDbCommand = New OleDbCommand(inscmd, conn)
        ' The values are added in the column order rating, rater, carid to match the positional
        ' placeholders.
        SqlCmd.Parameters.AddWithValue("@a1", Rating1.CurrentRating)
        SqlCmd.Parameters.AddWithValue("@a2", User.Identity.Name)
        SqlCmd.Parameters.AddWithValue("@a3", Request.Params("ID"))
        SqlCmd.ExecuteNonQuery()
        conn.Close()
        SqlCmd.Dispose()
        conn.Dispose()
    End Sub

    ''' <summary>
    ''' Page_Load has already run for this postback, so these settings override what it chose for
    ''' this response.
    ''' </summary>
    Protected Sub btn_like_Click(sender As Object, e As EventArgs) Handles btn_like.Click
        'Adds a like when the user clicks the like button.
        Me.img_like.Visible = True
        Me.btn_like.Visible = False
        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        Dim inscmd As String = "insert into userlikes(carid,reader) values(@a1,@a2)"
        Dim sqlcmd As OleDbCommand = New OleDbCommand(inscmd, conn)
        conn.Open()
        ' OleDb binds parameters by position, not by name, so values are added in the order of the
        ' columns: carid first, then reader.
        sqlcmd.Parameters.AddWithValue("@a1", Request.Params("ID"))
        sqlcmd.Parameters.AddWithValue("@a2", User.Identity.Name)
        sqlcmd.ExecuteNonQuery()
        conn.Close()
        sqlcmd.Dispose()
        conn.Dispose()
    End Sub



End Class
