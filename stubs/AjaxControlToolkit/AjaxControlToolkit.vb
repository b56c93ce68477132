' Stand-in for the AjaxControlToolkit controls that the site's pages use. No package registry serves
' the toolkit here, so these plain server controls do their work without its client scripts.
Imports System.Collections.Specialized
Imports System.Web.UI.WebControls

Namespace AjaxControlToolkit

    ''' <summary>The toolkit's script manager: the plain ASP.NET one.</summary>
    Public Class ToolkitScriptManager
        Inherits ScriptManager
    End Class

    ''' <summary>
    ''' The toolkit's pop-up date picker lives in the browser; without it the date is typed into
    ''' the target TextBox, so this renders nothing.
    ''' </summary>
    Public Class CalendarExtender
        Inherits Control

        Public Property TargetControlID As String

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    ''' <summary>A star rating: a radio input for each star, its posted choice read back into CurrentRating.</summary>
    Public Class Rating
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Property MaxRating As Integer
            Get
                Return If(ViewState("MaxRating"), 5)
            End Get
            Set(value As Integer)
                ViewState("MaxRating") = value
            End Set
        End Property

        Public Property CurrentRating As Integer
            Get
                Return If(ViewState("CurrentRating"), 0)
            End Get
            Set(value As Integer)
                ViewState("CurrentRating") = value
            End Set
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Span
            End Get
        End Property

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For star = 1 To MaxRating
                writer.AddAttribute(HtmlTextWriterAttribute.Type, "radio")
                writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
                writer.AddAttribute(HtmlTextWriterAttribute.Value, star.ToString())
                writer.AddAttribute(HtmlTextWriterAttribute.Title, star.ToString())
                If star = CurrentRating Then writer.AddAttribute(HtmlTextWriterAttribute.Checked, "checked")
                writer.RenderBeginTag(HtmlTextWriterTag.Input)
                writer.RenderEndTag()
            Next
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim chosen As Integer
            If Integer.TryParse(postCollection(postDataKey), chosen) AndAlso chosen >= 1 AndAlso chosen <= MaxRating Then
                CurrentRating = chosen
            End If
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub
    End Class

End Namespace
