' Fills the profile form from the signed-in user's Userprofile row on first load, and on Button1
' writes the form back to that row, then redirects to profile.aspx. An uploaded file is kept only
' if it decodes as an image. In that case it is saved under carpictures with a GUID name, and its
' relative path goes into the portrait column. getsurfix supplies the extension from the file name
' and imagesurfix checks it against the decoded format.
Imports System.Data.OleDb
Imports System.Configuration

Partial Class editprofile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'when the page loads, read the fields with the existing values

        If Not IsPostBack Then
            Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
            Dim sqlCommand As String
            sqlCommand = "SELECT * FROM Userprofile where dinerid=@a6"
            Dim command As OleDbCommand = New OleDbCommand(sqlCommand, conn)
            command.CommandType = System.Data.CommandType.Text
            command.Parameters.AddWithValue("@a6", User.Identity.Name)
            conn.Open()
            Dim reader As OleDbDataReader = command.ExecuteReader()
            ' A user with no Userprofile row yet gets empty fields.
            If reader.Read() Then

                'check if this field is null
                If Not IsDBNull(reader("firstname")) Then
                    TextBox1.Text = CStr(reader("firstname"))
                End If
                If Not IsDBNull(reader("lastname")) Then
                    TextBox2.Text = CStr(reader("lastname"))
                End If
                If Not IsDBNull(reader("gender")) Then
                    TextBox3.Text = CStr(reader("gender"))
                End If
                If Not IsDBNull(reader("dateofbirth")) Then
                    TextBox4.Text = CStr(reader("dateofbirth"))
                End If
            End If
            reader.Close()
            conn.Close()

        End If
    End Sub

    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim filename As String = ""
        Dim hasportrait As Boolean = False
        If FileUpload1.HasFile Then
            ' A Nothing result means the upload is not a decodable image, so no file is saved and
            ' the rest of the profile still updates.
            Dim surfix As String = imagesurfix(FileUpload1.PostedFile.InputStream, CStr(getsurfix(FileUpload1.FileName)))
            If surfix IsNot Nothing Then
                ' A GUID name keeps uploads from overwriting each other, while the user's
                ' extension is kept when it matches the format.
                filename = Guid.NewGuid.ToString & surfix
                FileUpload1.SaveAs(Server.MapPath("carpictures") & "/" & filename)
                hasportrait = True
            End If
        End If

        ' The text is read in the current culture; empty or unreadable text stores no date of birth.
        Dim sqldateofbirth As Object = If(IsDate(Me.TextBox4.Text), CObj(CDate(Me.TextBox4.Text).Date), DBNull.Value)

        Dim sqlCmd As String
        ' The portrait column is left out of the SET clause when nothing was saved, so an existing
        ' portrait stays as it is.
        If hasportrait Then
            sqlCmd = "UPDATE userprofile SET firstname=@a1, lastname=@a2, portrait=@a3, dateofbirth=@a4, gender=@a5 where dinerid=@a6"
        Else
            sqlCmd = "UPDATE userprofile SET firstname=@a1, lastname=@a2, dateofbirth=@a4, gender=@a5 where dinerid=@a6"
        End If

        Dim connection As New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        connection.Open()
        Dim command As OleDbCommand = New OleDbCommand(sqlCmd, connection)
        ' OleDb binds parameters by position, not name, so the order of these adds must follow the
        ' placeholders in the SQL, which is why @a3 is added only when the query contains it.
        command.Parameters.AddWithValue("@a1", Me.TextBox1.Text)
        command.Parameters.AddWithValue("@a2", Me.TextBox2.Text)
        If hasportrait Then
            command.Parameters.AddWithValue("@a3", "carpictures/" + filename)
        End If
        command.Parameters.AddWithValue("@a4", sqldateofbirth)
        command.Parameters.AddWithValue("@a5", Me.TextBox3.Text)
        command.Parameters.AddWithValue("@a6", User.Identity.Name)

        command.ExecuteNonQuery()
        connection.Close()
        command.Dispose()
        connection.Dispose()
        MsgBox("Profile updated", MsgBoxStyle.Exclamation)
        Response.Redirect("profile.aspx?dinerid=" + User.Identity.Name)

    End Sub

    Function getsurfix(ByVal fn As String)
        ' The text after the last dot is taken, so "car.photo.png" gives ".png", and a name with
        ' no dot, such as "photo", gives ".photo".
        Dim parts() = fn.Split(".")
        Return "." + parts(parts.Length - 1)
    End Function

    Private Function imagesurfix(ByVal data As System.IO.Stream, ByVal surfix As String) As String
        Try
            Using img As System.Drawing.Image = System.Drawing.Image.FromStream(data, False, False)
                For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
                    If codec.FormatID = img.RawFormat.Guid Then
                        Dim extensions() As String = codec.FilenameExtension.Split(";"c)
                        For Each ext As String In extensions
                            ' Decoder extension lists hold entries such as "*.JPG", so the star is
                            ' trimmed and case is ignored, letting ".jpg" match.
                            If String.Equals(ext.TrimStart("*"c), surfix, StringComparison.OrdinalIgnoreCase) Then
                                Return surfix
                            End If
                        Next
                        ' A mismatched name gets the format's first extension, so a PNG uploaded
                        ' as "x.jpg" is stored as ".png".
                        Return extensions(0).TrimStart("*"c).ToLowerInvariant()
                    End If
                Next
            End Using
        Catch ex As ArgumentException
        Finally
            ' The stream is rewound after decoding, whether or not decoding succeeded.
            data.Position = 0
        End Try
        ' An ArgumentException from decoding means the data is not a readable image and ends here,
        ' as does a format with no matching decoder.
        Return Nothing
    End Function
End Class
