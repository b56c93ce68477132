''' <summary>
''' Page whose load handler is empty, so it runs no server-side code.
''' </summary>
Public Class carsaddedbyperson
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
