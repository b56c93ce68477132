' Inserts one events row through a parameterized OLE DB command, using the configured connection
' string. The row's values come from the form's text boxes and drop-down lists, plus the signed-in
' user's name.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.UI


Public Class createevents
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Dim str As String = "INSERT INTO events (eventname, venue, cars_to_use, event_planner, date_and_time) VALUES(@a1,@a2,@a3,@a4,@a5)"

        Dim dconn As OleDbConnection = New OleDbConnection(ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)

        Dim cmd As OleDbCommand = New OleDbCommand(str, dconn)

        ' OLE DB binds parameters by position, not by name, so these must be added in the VALUES
        ' order.
        cmd.Parameters.AddWithValue("@a1", TextBox1.Text)
        cmd.Parameters.AddWithValue("@a2", TextBox2.Text)
        cmd.Parameters.AddWithValue("@a3", TextBox3.Text)
        cmd.Parameters.AddWithValue("@a4", User.Identity.Name)

        ' Joins the date, hour, minutes, seconds and second list's text into one string, such as
        ' the date then 9:30:00 then that text. Text that DateTime.Parse cannot read throws here,
        ' before the connection opens.
        cmd.Parameters.AddWithValue("@a5", DateTime.Parse(TextBox4.Text & " " & DropDownList1.SelectedItem.Text & ":" & TextBox5.Text & ":" & TextBox6.Text & " " & DropDownList2.SelectedItem.Text))
        dconn.Open()

        ' A nonzero row count converts to True.
        If cmd.ExecuteNonQuery Then
            dconn.Close()
            cmd.Dispose()
            dconn.Dispose()
            MsgBox("Record saved!!!", MsgBoxStyle.Exclamation)
        Else
            MsgBox("Sorry, your Event has not been saved.Check and be sure there s no mistake somewhere!!!", MsgBoxStyle.Exclamation)

            TextBox1.Focus()
        End If

    End Sub
End Class
