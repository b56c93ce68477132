' Saves a new car from the form: an uploaded picture is stored under carpictures with a random
' GUID name, then the form values, that picture path and the signed-in user's name go into one row
' of the cars table. When a file is present, its extension comes from the decoded image format,
' not the client's file name.
Imports System.Data.OleDb
Imports System.Configuration
Public Class addnewcars
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub button_save_Click(sender As Object, e As EventArgs) Handles button_save.Click
        Dim sqlcom As OleDbCommand
        Dim sqlconn As OleDbConnection
        Dim sqlquery As String

        'now we are going to save the picture that was uploaded
        'filename of uploaded picture

        Dim picname As String = Guid.NewGuid().ToString() & getsurfix(pic_upload.FileName)

        If pic_upload.HasFile Then
            'name the stored picture after the image format found in its content
            picname = Guid.NewGuid().ToString() & getimagesurfix(pic_upload)
            pic_upload.SaveAs(Server.MapPath("carpictures") & "/" & picname)
        End If

        'query to insert record into cars table

        sqlquery = "INSERT INTO cars (model,production_year,body_type,price,features,official_site_link,car_picture,michelin_stars, addedby) VALUES(@a1,@a2,@a3,@a4,@a5,@a6,@a7,@a8,@a9)"

        'make connection to database
        sqlconn = New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)

        'make a command

        sqlcom = New OleDbCommand(sqlquery, sqlconn)
        ' OleDb binds parameters by position, not by name, so these calls must stay in the same
        ' order as the VALUES list.
        sqlcom.Parameters.AddWithValue("@a1", txt_model.Text)
        sqlcom.Parameters.AddWithValue("@a2", txt_productionyear.Text)
        sqlcom.Parameters.AddWithValue("@a3", dd_body_type.Text)
        ' Both price parts are joined with no separator into one value.
        sqlcom.Parameters.AddWithValue("@a4", dd_price1.Text & txt_price2.Text)
        sqlcom.Parameters.AddWithValue("@a5", txt_specification.Text)
        sqlcom.Parameters.AddWithValue("@a6", txt_weblink.Text)
        sqlcom.Parameters.AddWithValue("@a7", "carpictures/" & picname)
        sqlcom.Parameters.AddWithValue("@a8", rbl_michelinstars.SelectedValue)
        sqlcom.Parameters.AddWithValue("@a9", User.Identity.Name)

        ' execute the command
        'we must first open the connection
        sqlconn.Open()
        ' ExecuteNonQuery returns the affected row count, and VB treats any nonzero count as True,
        ' so zero rows takes the Else branch.
        If sqlcom.ExecuteNonQuery Then
            sqlconn.Close()
            sqlcom.Dispose()
            sqlconn.Dispose()
            MsgBox("Record saved!!!", MsgBoxStyle.Exclamation)
        Else
            MsgBox("Sorry, your record has not been saved.Check and be sure there s no mistake somewhere!!!", MsgBoxStyle.Exclamation)
            txt_model.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Returns the text after the last dot with a dot in front, e.g. "car.photo.jpg" gives ".jpg";
    ''' a name with no dot gives "." plus the whole name.
    ''' </summary>
    Function getsurfix(ByVal fn As String)

        Dim surfix As String, arrfn() As String
        arrfn = fn.Split(".")
        surfix = arrfn(arrfn.Length - 1)
        Return "." & surfix
    End Function

    ''' <summary>
    ''' Decodes the upload as an image and finds the decoder whose format matches it. That decoder's
    ''' first listed pattern, e.g. "*.JPG" from "*.JPG;*.JPEG", becomes ".jpg". Returns an empty
    ''' string when no decoder matches.
    ''' </summary>
    Private Function getimagesurfix(ByVal upload As System.Web.UI.WebControls.FileUpload) As String
        Using img As System.Drawing.Image = System.Drawing.Image.FromStream(upload.FileContent)
            For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
                If codec.FormatID = img.RawFormat.Guid Then
                    Return codec.FilenameExtension.Split(";"c)(0).TrimStart("*"c).ToLowerInvariant()
                End If
            Next
        End Using
        Return String.Empty
    End Function
End Class
