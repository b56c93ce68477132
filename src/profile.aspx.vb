' Shows a diner's profile page and lets its owner upload car pictures. Page_Load reads the
' signed-in user's Userprofile row. With no dinerid in the query, it redirects to that user's own
' id. Otherwise it shows the editing controls only when the requested id matches the signed-in
' name. Button2_Click checks the upload's extension through getsurfix and IsImageExtension, saves
' the file, records it in userpictures, then redirects back.
Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.OleDb
Imports System.Web.UI.Page

Public Class profile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim oleConnection As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)

        Dim stringSQL As String = "SELECT * FROM Userprofile where dinerid=@a6"
        Dim oleComm As New OleDbCommand(stringSQL, oleConnection)
        oleComm.CommandType = CommandType.Text
        ' OleDb binds parameters by the order they are added, so @a6 receives the signed-in user's
        ' name.
        oleComm.Parameters.AddWithValue("@a6", User.Identity.Name)
        oleConnection.Open()
        Dim userInfo As OleDbDataReader = oleComm.ExecuteReader
        userInfo.Read()
        ' An absent dinerid compares equal to "" in VB, so both cases send the user to their own
        ' profile.
        If Not Request.Params("dinerid") = "" Then
            ' Only the owner viewing their own id gets the upload, add-car and ListView2 controls.
            If Request.Params("dinerid") = User.Identity.Name Then
                Button1.Visible = True
                Button2.Visible = True
                pic_upload.Visible = True
                btn_addnewcars.Visible = True
                ListView2.Visible = True
            Else
                Button1.Visible = False
                Button2.Visible = False
                pic_upload.Visible = False
                btn_addnewcars.Visible = False
                ListView2.Visible = False
            End If
        Else
            ' Redirect ends the response, so nothing after it runs: the reader and connection are
            ' closed before it.
            Dim dinerid = userInfo.Item("dinerid")
            userInfo.Close()
            oleConnection.Close()
            Response.Redirect("profile.aspx?dinerid=" & dinerid)
        End If
        userInfo.Close()
        oleConnection.Close()

    End Sub

    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click


    End Sub

    Protected Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The suffix is taken from the client file name before HasFile is checked; "car.JPG" gives
        ' ".JPG".
        Dim extension As String = CStr(getsurfix(pic_upload.FileName))
        ' A new GUID name keeps uploads from overwriting each other; only the extension survives
        ' from the client's name.
        Dim filename As String = System.Guid.NewGuid.ToString & extension

        ' The extension must match one of the installed image decoders' extensions, or nothing is
        ' saved.
        If Not pic_upload.HasFile OrElse Not IsImageExtension(extension) Then
            MsgBox("Sorry, your Picture has not been saved.Check and be sure there s no mistake somewhere!!!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        pic_upload.SaveAs(Server.MapPath("carpictures") & "/" & filename)
        Dim stringsql As String = "INSERT INTO userpictures (pictures, dinerid, uploaddate) VALUES(@a1, @a2,@a3)"
        Dim oleConnection As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        Dim oleComm As New OleDbCommand(stringsql, oleConnection)
        ' The stored path is relative to the site, so pages can use it directly as an image URL.
        oleComm.Parameters.AddWithValue("@a1", "carpictures/" & filename)
        oleComm.Parameters.AddWithValue("@a2", User.Identity.Name)
        ' Only the calendar date is stored; the time of day is cut to midnight.
        oleComm.Parameters.AddWithValue("@a3", Date.Now.Date)


        'Data cleaned, insert data into the database
        oleConnection.Open()
        ' The affected-row count converts to Boolean: one inserted row is True, zero is False.
        If oleComm.ExecuteNonQuery Then
            oleConnection.Close()
            oleComm.Dispose()
            oleConnection.Dispose()
            MsgBox("Picture saved!!!", MsgBoxStyle.Exclamation)
            ' Passing dinerid back keeps the owner on the same profile with the controls visible.
            Response.Redirect("profile.aspx?dinerid=" & Request.Params("dinerid"))
        Else
            MsgBox("Sorry, your Picture has not been saved.Check and be sure there s no mistake somewhere!!!", MsgBoxStyle.Exclamation)
        End If

    End Sub


    ''' <summary>
    ''' Takes the text after the last dot: "a.b.png" gives ".png", and "photo" with no dot gives
    ''' ".photo".
    ''' </summary>
    Public Function getsurfix(ByVal fn As String)
        Dim parts As String() = fn.Split(".")
        Return "." & parts(parts.Length - 1)
    End Function

    Private Function IsImageExtension(ByVal ext As String) As Boolean
        For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
            For Each pattern As String In codec.FilenameExtension.Split(";"c)
                ' Decoder patterns such as "*.BMP" lose the leading asterisk and match ".bmp"
                ' case-insensitively.
                If String.Equals(pattern.Trim().TrimStart("*"c), ext, StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    Protected Sub btn_addnewcars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_addnewcars.Click


        Response.Redirect("addnewcars.aspx")


    End Sub


End Class
