Namespace C1.Win.C1Chart
    Public Enum BorderStyleEnum : None : Solid : Emboss : [Double] : Dashed : End Enum
    Public Enum CompassEnum : North : South : East : West : End Enum
    Public Enum AlignHorzEnum : Near : Center : Far : End Enum
    Public Enum Chart2DTypeEnum : Pie : Bar : Polar : Gantt : Histogram : HiLo : Candle : [Step] : End Enum
    Public Enum ChartRegionEnum : ChartArea : PlotArea : Legend : Header : Footer : End Enum
    Public Enum SeriesDisplayEnum : Show : Hide : End Enum
    Public Enum CoordinateFocusEnum : XandYCoord : XCoord : YCoord : End Enum
    Public Enum AttachMethodEnum : Coordinate : DataIndex : End Enum
    Public Enum LabelCompassEnum : Radial : North : South : East : West : End Enum
    Public Class Border : Public BorderStyle As BorderStyleEnum : Public Thickness As Integer : Public Color As Color : End Class
    Public Class Style : Public BackColor As Color : Public Font As Font : Public HorizontalAlignment As AlignHorzEnum : Public Border As New Border : End Class
    Public Class Title : Public Text As String = "" : Public Style As New Style : Public Visible As Boolean : Public LocationDefault As Point : End Class
    Public Class Legend
        Public Compass As CompassEnum : Public Style As New Style : Public Text As String : Public Visible As Boolean
        Public Function SeriesFromCoord(ByVal x As Integer, ByVal y As Integer, ByRef g As Integer, ByRef s As Integer) As Boolean
            Return False
        End Function
    End Class
    Public Class View3D : Public Depth As Integer : Public Elevation As Integer : End Class
    Public Class PlotArea : Public View3D As New View3D : End Class
    Public Class Area : Public Style As New Style : Public PlotArea As New PlotArea : End Class
    Public Class AttachMethodData : Public GroupIndex As Integer : Public SeriesIndex As Integer : Public PointIndex As Integer : End Class
    Public Class Label
        Public AttachMethod As AttachMethodEnum : Public AttachMethodData As New AttachMethodData : Public Text As String
        Public Compass As LabelCompassEnum : Public Connected As Boolean : Public Offset As Integer : Public Visible As Boolean
    End Class
    Public Class LabelsCollection : Inherits List(Of Label)
        Public Function AddNewLabel() As Label
            Dim l As New Label : Add(l) : Return l
        End Function
    End Class
    Public Class ChartLabels : Public DefaultLabelStyle As New Style : Public LabelsCollection As New LabelsCollection : End Class
    Public Class ChartDataArray
        Private pts As New List(Of Object)
        Public Property Length As Integer
            Get
                Return pts.Count
            End Get
            Set(ByVal value As Integer)
                While pts.Count < value : pts.Add(Nothing) : End While
            End Set
        End Property
        Default Public Property Item(ByVal i As Integer) As Object
            Get
                Return pts(i)
            End Get
            Set(ByVal value As Object)
                pts(i) = value
            End Set
        End Property
    End Class
    Public Class ChartDataSeries
        Public PointData As New ChartDataArray : Public Label As String : Public TooltipText As String : Public TooltipTextLegend As String
        Public Tag As Object : Public Offset As Integer : Public Display As SeriesDisplayEnum
    End Class
    Public Class ChartDataSeriesCollection : Inherits List(Of ChartDataSeries)
        Public Function AddNewSeries() As ChartDataSeries
            Dim s As New ChartDataSeries : Add(s) : Return s
        End Function
    End Class
    Public Class ChartData : Public SeriesList As New ChartDataSeriesCollection : End Class
    Public Class PieOptions : Public OtherOffset As Integer : Public Start As Integer : End Class
    Public Class ChartGroup
        Public ChartType As Chart2DTypeEnum : Public Pie As New PieOptions : Public ChartData As New ChartData
        Public Function CoordToDataIndex(ByVal x As Integer, ByVal y As Integer, ByVal f As CoordinateFocusEnum, ByRef s As Integer, ByRef p As Integer, ByRef d As Integer) As Boolean
            Return False
        End Function
        Public Function DataIndexToRect(ByVal s As Integer, ByVal p As Integer) As Rectangle
            Return Rectangle.Empty
        End Function
    End Class
    Public Class C1Chart : Inherits Control : Implements ComponentModel.ISupportInitialize
        Public PropBag As String : Public Style As New Style : Public Header As New Title : Public Footer As New Title
        Public Legend As New Legend : Public ChartArea As New Area : Public ChartLabels As New ChartLabels
        Public ChartGroups As New List(Of ChartGroup) From {New ChartGroup, New ChartGroup}
        Public Function ChartRegionFromCoord(ByVal x As Integer, ByVal y As Integer) As ChartRegionEnum
            Return ChartRegionEnum.ChartArea
        End Function
        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
