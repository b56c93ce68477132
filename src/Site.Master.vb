' Marks calendar days that have events and lists the events of a selected day in a grid. On each
' request, Page_Load loads every Events row into the shared DataSet `ds`. Calendar13_DayRender
' runs later, during rendering, and reads `ds` to color days. Calendar13_SelectionChanged runs its
' own date-range query and binds the result to GridView1.
Imports System.Data.OleDb
Imports System.Drawing

Public Class Site
    Inherits System.Web.UI.MasterPage

    Dim myconnection As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
    Dim myda As New OleDbDataAdapter("Select * from Events", myconnection)
    Dim ds As New DataSet
    Dim dsSelDate As DataSet


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' This runs on every request, postbacks included, so DayRender always scans freshly loaded
        ' rows.
        myda.Fill(ds, "Events")

    End Sub


    Protected Sub Calendar13_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles Calendar13.DayRender
        If (e.Day.IsOtherMonth = False) Then
            ' Each in-month day scans every event row, so rendering cost grows with days times
            ' rows.
            For Each daterow As DataRow In ds.Tables(0).Rows

                Dim d As Date

                If Not daterow("date_and_time") Is DBNull.Value Then
                    d = CDate(daterow("date_and_time"))
                    ' Only the date is compared, so an event colors its day whatever its time.
                    If d.Date.Equals(e.Day.Date) Then
                        e.Cell.BackColor = Color.Chocolate
                    End If
                End If
            Next daterow
        Else
            ' Blanking the text hides day numbers from adjacent months, so they look empty.
            e.Cell.Text = ""
        End If

    End Sub


    Public Sub Calendar13_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendar13.SelectionChanged
        Dim myconnectiontoevents As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        ' The half-open range takes midnight of the selected day up to, but not including, the
        ' next midnight, so an event at 23:59 is listed.
        Dim myeventsadapter As New OleDbDataAdapter("SELECT eventname, date_and_time FROM Events WHERE date_and_time >= ? AND date_and_time < ?", myconnectiontoevents)
        ' OleDb parameters bind by position, so the Add order must match the order of the
        ' placeholders.
        myeventsadapter.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = Calendar13.SelectedDate
        myeventsadapter.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = Calendar13.SelectedDate.AddDays(1)
        Dim dsSelDate As New DataSet

        myeventsadapter.Fill(dsSelDate)


        If dsSelDate.Tables(0).Rows.Count = 0 Then
            Me.GridView1.Visible = False
        Else
            Me.GridView1.Visible = True

            Me.GridView1.DataSource = dsSelDate
            Me.GridView1.DataBind()
        End If

    End Sub

End Class
