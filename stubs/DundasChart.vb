' Stand-in for the outside chart library Dundas.Charting.WinControl, which no package registry
' serves. A plain stand-in that keeps what it is given (series, points, labels, areas); it draws
' nothing.
Namespace Dundas.Charting.WinControl
    Public Enum AxisName
        X
        Y
    End Enum

    Public Class Chart
        Inherits Control
        Public Event CursorPositionChanging(ByVal sender As Object, ByVal e As CursorEventArgs)
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property ChartAreas As New List(Of ChartArea)
        Public ReadOnly Property Series As New List(Of Series)
    End Class

    Public Class Legend
        Public Property Alignment As StringAlignment
        Public Property Font As Font
        Public Property InsideChartArea As String
    End Class

    Public Class ChartArea
        Public ReadOnly Property Area3DStyle As New Area3DStyle
        Public ReadOnly Property AxisX As New Axis With {.Type = AxisName.X}
        Public ReadOnly Property AxisY As New Axis With {.Type = AxisName.Y}
    End Class

    Public Class Area3DStyle
        Public Property Enable3D As Boolean
    End Class

    Public Class Axis
        Public Property Type As AxisName
        Public Property Margin As Boolean = True
        Public Property Title As String = ""
    End Class

    Public Class CursorEventArgs
        Inherits EventArgs
        Public Property Axis As Axis
        Public Property NewPosition As Double
    End Class

    Public Class Series
        Public ReadOnly Property Points As New DataPointCollection
        Public Property ChartType As String = "Column"
        Public Property Name As String = ""
        Public Property Label As String = ""
        Public Property ShowLabelAsValue As Boolean
        Private attributes As New Dictionary(Of String, String)

        ''' <summary>
        ''' A custom attribute such as "PieRadius".
        ''' </summary>
        Default Public Property Item(ByVal attributeName As String) As String
            Get
                If attributes.ContainsKey(attributeName) Then Return attributes(attributeName)
                Return ""
            End Get
            Set(ByVal value As String)
                attributes(attributeName) = value
            End Set
        End Property
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        Public Property YValues As Double()
        Public Property Label As String = ""
        Public Property LegendText As String = ""
    End Class

    Public Class DataPointCollection
        Inherits List(Of DataPoint)

        ''' <summary>
        ''' One point per x value, taking its Y from the first y list at the same index.
        ''' </summary>
        Public Sub DataBindXY(ByVal xValues As IEnumerable, ByVal ParamArray yValues() As IEnumerable)
            Clear()
            Dim ys As IEnumerator = yValues(0).GetEnumerator
            For Each x As Object In xValues
                If Not ys.MoveNext Then Exit For
                Add(New DataPoint With {.AxisLabel = CStr(x), .YValues = New Double() {CDbl(ys.Current)}})
            Next
        End Sub

        Public Overloads Sub Add(ByVal y As Double)
            AddY(y)
        End Sub

        Public Sub AddY(ByVal y As Double)
            Add(New DataPoint With {.YValues = New Double() {y}})
        End Sub
    End Class
End Namespace
