' Stand-in for the asp:Chart control of System.Web.DataVisualization, which Mono does not ship.
' It holds only the members that the site calls and draws nothing: it renders each point of each
' series as plain HTML, its label and its value.
Imports System.Collections.ObjectModel
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace System.Web.UI.DataVisualization.Charting
    Public Enum SeriesChartType
        Pie = 17
    End Enum

    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Add(New DataPoint With {.AxisLabel = Convert.ToString(xValue), .YValues = {Convert.ToDouble(yValue)}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartType As SeriesChartType
        Public ReadOnly Property Points As New DataPointCollection()
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                ' A name that no series has makes First throw InvalidOperationException in this
                ' stub, while the library's named collection throws ArgumentException.
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class ChartArea
        Public Property Name As String
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)
    End Class

    Public Class Chart
        Inherits WebControl

        Public ReadOnly Property Series As New SeriesCollection()
        Public ReadOnly Property ChartAreas As New ChartAreaCollection()

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For Each s In Series
                For Each p In s.Points
                    writer.Write("<div class=""chart-point""><span class=""chart-label"">")
                    writer.Write(HttpUtility.HtmlEncode(p.AxisLabel))
                    writer.Write("</span>: <span class=""chart-value"">")
                    writer.Write(HttpUtility.HtmlEncode(p.YValues(0).ToString("N0")))
                    writer.Write("</span></div>")
                Next
            Next
        End Sub
    End Class
End Namespace
