Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Data.OleDb

Public Class rss
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Declares and instatiates the connection and command object.
        Dim oleDbCon As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("mercedesbenzconnectionstring").ConnectionString)
        Dim sql As String = "SELECT model,body_type, id FROM cars ORDER BY id desc"
        Dim oleDbCom As New OleDbCommand(sql, oleDbCon)
        oleDbCon.Open()
        ' The reader needs the open connection, so DataBind must run before Close.
        rptRSS.DataSource = oleDbCom.ExecuteReader
        rptRSS.DataBind()
        oleDbCon.Close()

    End Sub

    ''' <summary>
    ''' ByRef, so the caller's variable is changed too.
    ''' </summary>
    Function FormatForXML(ByRef data As String) As String
        ' Ampersand goes first so the entities added below are not escaped again: A&B <C> becomes
        ' A&amp;B &lt;C&gt;.
        data = data.Replace("&", "&amp;")
        data = data.Replace("""", "&quot;")
        data = data.Replace("'", "&apos;")
        data = data.Replace("<", "&lt;")
        data = data.Replace(">", "&gt;")
        'Replaces responsible characters with XML escapes.
        Return data
        'Carrys the result.
    End Function
End Class
