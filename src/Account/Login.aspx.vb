Public Class Login
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Checks the name and password against the users of Web.config's forms credentials; the Login
    ''' control then sends the user to the page asked for, else Default.aspx.
    ''' </summary>
    Protected Sub LoginUser_Authenticate(ByVal sender As Object, ByVal e As AuthenticateEventArgs) Handles LoginUser.Authenticate
        e.Authenticated = FormsAuthentication.Authenticate(LoginUser.UserName, LoginUser.Password)
    End Sub

End Class
