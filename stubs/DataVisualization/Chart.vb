' Stand-in for the chart renderer of System.Web.DataVisualization, which Mono lacks: it binds the
' same data source and writes each series' points as a small HTML table instead of a picture.
Imports System.Collections.Generic
Imports System.Web.UI.WebControls

Namespace System.Web.UI.DataVisualization.Charting

    Public Enum SeriesChartType
        Column
        Bar
        Pie
        Line
        Point
    End Enum

    Public Class Series
        Public Property Name As String
        ''' <summary>
        ''' ChartType is stored but never read: every series renders as the same table rows, whereas
        ''' the real Chart draws a column, bar, pie, line or point chart by it.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public Property XValueMember As String
        Public Property YValueMembers As String
        Public ReadOnly Property Points As New List(Of KeyValuePair(Of String, Double))
    End Class

    Public Class ChartArea
        Public Property Name As String
    End Class

    <ParseChildren(True), PersistChildren(False)>
    Public Class Chart
        Inherits DataBoundControl

        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property Series As New List(Of Series)

        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property ChartAreas As New List(Of ChartArea)

        Protected Overrides Sub PerformDataBinding(data As IEnumerable)
            For Each s In Series
                s.Points.Clear()
                If data Is Nothing Then Continue For
                For Each item In data
                    Dim x = DataBinder.GetPropertyValue(item, s.XValueMember)
                    Dim y = DataBinder.GetPropertyValue(item, s.YValueMembers)
                    s.Points.Add(New KeyValuePair(Of String, Double)(Convert.ToString(x), If(IsDBNull(y), 0, Convert.ToDouble(y))))
                Next
            Next
        End Sub

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Table
            End Get
        End Property

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For Each s In Series
                For Each p In s.Points
                    writer.RenderBeginTag(HtmlTextWriterTag.Tr)
                    writer.RenderBeginTag(HtmlTextWriterTag.Td)
                    writer.WriteEncodedText(p.Key)
                    writer.RenderEndTag()
                    writer.RenderBeginTag(HtmlTextWriterTag.Td)
                    writer.WriteEncodedText(p.Value.ToString())
                    writer.RenderEndTag()
                    writer.RenderEndTag()
                Next
            Next
        End Sub
    End Class

End Namespace
