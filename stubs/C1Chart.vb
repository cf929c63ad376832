' Stand-in for the chart control C1.Win.C1Chart.C1Chart of the outside library C1.Win.C1Chart,
' which no package registry serves. A small stand-in with only the members the project calls: it
' draws a plain pie and legend and does hit tests so the Folder Space Explorer works.
Imports System.ComponentModel

Namespace C1.Win.C1Chart
    Public Enum BorderStyleEnum : None : Solid : Dashed : [Double] : Emboss : End Enum
    Public Enum CompassEnum : North : South : East : West : End Enum
    Public Enum AlignHorzEnum : Near : Center : Far : End Enum
    Public Enum Chart2DTypeEnum : Pie : Bar : Polar : Gantt : Histogram : HiLo : Candle : [Step] : Radar : End Enum
    Public Enum ChartRegionEnum : ChartArea : PlotArea : Legend : Header : Footer : End Enum
    Public Enum SeriesDisplayEnum : Show : Hide : End Enum
    Public Enum CoordinateFocusEnum : XandYCoord : XCoord : YCoord : End Enum
    Public Enum AttachMethodEnum : Coordinate : DataIndex : End Enum
    Public Enum LabelCompassEnum : Radial : North : South : East : West : End Enum

    Public Class Border
        Public Property BorderStyle As BorderStyleEnum = BorderStyleEnum.None
        Public Property Thickness As Integer = 1
        Public Property Color As Color = Color.Black
    End Class

    Public Class Style
        Public Property BackColor As Color = Color.Empty
        Public Property Font As Font
        Public Property HorizontalAlignment As AlignHorzEnum = AlignHorzEnum.Center
        Public ReadOnly Property Border As New Border
    End Class

    ' Header and footer. Only the header is drawn, and only with text.
    Public Class Title
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' Never read here, so the header is always centred at the top, unlike C1Chart, which
        ''' places a title at LocationDefault when that is not (-1, -1).
        ''' </summary>
        Public Property LocationDefault As Point = New Point(-1, -1)
        Public ReadOnly Property Style As New Style
    End Class

    Public Class Legend
        Friend chart As C1Chart
        Private isVisible As Boolean
        ''' <summary>
        ''' Ignored in this stub: the legend is always placed at the right of the chart, centred top
        ''' to bottom, unlike C1Chart, which puts it on the side Compass names.
        ''' </summary>
        Public Property Compass As CompassEnum = CompassEnum.East
        Public Property Text As String = ""
        Public ReadOnly Property Style As New Style

        Friend Sub New(ByVal owner As C1Chart)
            chart = owner
        End Sub

        Public Property Visible As Boolean
            Get
                Return isVisible
            End Get
            Set(ByVal value As Boolean)
                isVisible = value
                chart.repaint()
            End Set
        End Property

        ' Group 0 and the series of the legend row under the point.
        Public Function SeriesFromCoord(ByVal x As Integer, ByVal y As Integer, ByRef groupIndex As Integer, ByRef seriesIndex As Integer) As Boolean
            Dim rows() As Rectangle = chart.computeLayout().Rows
            groupIndex = -1
            seriesIndex = Array.FindIndex(rows, Function(r As Rectangle) r.Contains(x, y))
            If seriesIndex >= 0 Then groupIndex = 0
            Return seriesIndex >= 0
        End Function
    End Class

    ''' <summary>
    ''' Depth and Elevation are kept but never read, so the pie is always drawn flat, unlike
    ''' C1Chart, which gives the chart a 3D look when Depth is set.
    ''' </summary>
    Public Class View3D
        Public Property Depth As Integer
        Public Property Elevation As Integer
    End Class

    Public Class PlotArea
        Public ReadOnly Property View3D As New View3D
    End Class

    Public Class ChartArea
        Public ReadOnly Property Style As New Style
        Public ReadOnly Property PlotArea As New PlotArea
    End Class

    Public Class AttachMethodData
        Public Property GroupIndex As Integer
        Public Property SeriesIndex As Integer
        Public Property PointIndex As Integer
    End Class

    ' A chart label; every compass is drawn as Radial, just outside the slice.
    Public Class Label
        Public Property AttachMethod As AttachMethodEnum = AttachMethodEnum.Coordinate
        Public ReadOnly Property AttachMethodData As New AttachMethodData
        Public Property Text As String = ""
        Public Property Compass As LabelCompassEnum = LabelCompassEnum.Radial
        Public Property Connected As Boolean
        Public Property Offset As Integer
        Public Property Visible As Boolean
    End Class

    Public Class LabelsCollection
        Friend ReadOnly items As New List(Of Label)

        Public Function AddNewLabel() As Label
            Dim lbl As Label = New Label()
            items.Add(lbl)
            Return lbl
        End Function

        Public Sub Clear()
            items.Clear()
        End Sub
    End Class

    Public Class ChartLabels
        Public ReadOnly Property DefaultLabelStyle As New Style
        Public ReadOnly Property LabelsCollection As New LabelsCollection
    End Class

    Public Class ChartDataArray
        Friend values() As PointF = New PointF() {}

        Public WriteOnly Property Length As Integer
            Set(ByVal value As Integer)
                ReDim Preserve values(value - 1)
            End Set
        End Property

        Default Public Property Item(ByVal index As Integer) As PointF
            Get
                Return values(index)
            End Get
            Set(ByVal value As PointF)
                values(index) = value
            End Set
        End Property
    End Class

    Public Class ChartDataSeries
        Friend chart As C1Chart
        Private sliceOffset As Integer
        Private shown As SeriesDisplayEnum = SeriesDisplayEnum.Show
        Public ReadOnly Property PointData As New ChartDataArray
        Public Property Label As String = ""
        Public Property TooltipText As String = ""
        Public Property TooltipTextLegend As String = ""
        Public Property Tag As Object

        Friend Sub New(ByVal owner As C1Chart)
            chart = owner
        End Sub

        ' Pixels the slice is pushed out along its mid-angle.
        Public Property Offset As Integer
            Get
                Return sliceOffset
            End Get
            Set(ByVal value As Integer)
                sliceOffset = value
                chart.repaint()
            End Set
        End Property

        Public Property Display As SeriesDisplayEnum
            Get
                Return shown
            End Get
            Set(ByVal value As SeriesDisplayEnum)
                shown = value
                chart.repaint()
            End Set
        End Property

        ' The slice size: Y of point 0; 0 when hidden, missing or negative.
        Friend Function sliceValue() As Double
            If shown = SeriesDisplayEnum.Hide OrElse PointData.values.Length = 0 Then Return 0
            Return Math.Max(0.0, CDbl(PointData(0).Y))
        End Function
    End Class

    Public Class ChartDataSeriesCollection
        Friend chart As C1Chart
        Friend ReadOnly items As New List(Of ChartDataSeries)

        Friend Sub New(ByVal owner As C1Chart)
            chart = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ChartDataSeries
            Get
                Return items(index)
            End Get
        End Property

        Public Sub Clear()
            items.Clear()
            chart.repaint()
        End Sub

        Public Function AddNewSeries() As ChartDataSeries
            Dim ds As ChartDataSeries = New ChartDataSeries(chart)
            items.Add(ds)
            chart.repaint()
            Return ds
        End Function
    End Class

    Public Class ChartData
        Public ReadOnly Property SeriesList As ChartDataSeriesCollection

        Friend Sub New(ByVal owner As C1Chart)
            SeriesList = New ChartDataSeriesCollection(owner)
        End Sub
    End Class

    Public Class Pie
        ''' <summary>
        ''' Kept but never read. This stub never gathers small slices into an "Other" slice, which
        ''' C1Chart's pie can do.
        ''' </summary>
        Public Property OtherOffset As Integer

        ' Leading edge of the first slice, in degrees clockwise from 3 o'clock.
        Public Property Start As Integer
    End Class

    Public Class ChartGroup
        Friend chart As C1Chart
        Private kind As Chart2DTypeEnum = Chart2DTypeEnum.Pie
        Public ReadOnly Property Pie As New Pie
        Public ReadOnly Property ChartData As ChartData

        Friend Sub New(ByVal owner As C1Chart)
            chart = owner
            ChartData = New ChartData(owner)
        End Sub

        ' Only Pie is drawn; other types show a note and have no slices to hit.
        Public Property ChartType As Chart2DTypeEnum
            Get
                Return kind
            End Get
            Set(ByVal value As Chart2DTypeEnum)
                kind = value
                chart.repaint()
            End Set
        End Property

        ' The slice under the point with distance 0; else the slice nearest by angle, with the
        ' distance in pixels outside its edge (at least 1). The focus is ignored.
        Public Function CoordToDataIndex(ByVal x As Integer, ByVal y As Integer, ByVal focus As CoordinateFocusEnum, ByRef seriesIndex As Integer, ByRef pointIndex As Integer, ByRef distance As Integer) As Boolean
            Dim lay As ChartLayout = chart.computeLayout()
            Dim bestMiss As Double = Double.MaxValue
            Dim bestGap As Double = Double.MaxValue
            seriesIndex = -1
            For i As Integer = 0 To lay.Sweeps.Length - 1
                If lay.Sweeps(i) > 0 Then
                    Dim c As PointF = lay.pointOn(i, 0)
                    Dim gap As Double = Math.Sqrt((x - c.X) ^ 2 + (y - c.Y) ^ 2) - lay.Pie.Width / 2
                    Dim into As Double = ChartLayout.normalise(Math.Atan2(y - c.Y, x - c.X) * 180 / Math.PI - lay.Starts(i))
                    Dim miss As Double = 0
                    If into >= lay.Sweeps(i) Then miss = Math.Min(into - lay.Sweeps(i), 360 - into)
                    If miss < bestMiss OrElse (miss = bestMiss AndAlso gap < bestGap) Then
                        seriesIndex = i
                        bestMiss = miss
                        bestGap = gap
                    End If
                End If
            Next
            pointIndex = Math.Min(seriesIndex, 0)
            If seriesIndex < 0 Then
                distance = Integer.MaxValue
            ElseIf bestMiss = 0 AndAlso bestGap <= 0 Then
                distance = 0
            Else
                distance = Math.Max(1, CInt(Math.Ceiling(bestGap)))
            End If
            Return seriesIndex >= 0
        End Function

        ' A small box around the point where the slice's mid-angle meets its edge.
        Public Function DataIndexToRect(ByVal series As Integer, ByVal point As Integer) As Rectangle
            Dim lay As ChartLayout = chart.computeLayout()
            If series < 0 OrElse series >= lay.Sweeps.Length OrElse point <> 0 Then Return Rectangle.Empty
            If lay.Sweeps(series) <= 0 Then Return Rectangle.Empty
            Dim p As PointF = lay.pointOn(series, lay.Pie.Width / 2)
            Return New Rectangle(CInt(p.X) - 4, CInt(p.Y) - 4, 8, 8)
        End Function
    End Class

    ' Where everything is; painting and every hit test use the same one.
    Friend Class ChartLayout
        Public Header, Legend, Plot, Pie As Rectangle
        Public RowHeight As Integer
        Public Rows() As Rectangle
        Public Starts(), Sweeps() As Double
        Public Offsets() As Integer

        Public Shared Function normalise(ByVal degrees As Double) As Double
            degrees = degrees Mod 360
            If degrees < 0 Then degrees += 360
            Return degrees
        End Function

        Public Function midAngle(ByVal i As Integer) As Double
            Return (Starts(i) + Sweeps(i) / 2) * Math.PI / 180
        End Function

        ' The point at a radius along slice i's mid-angle, from the slice's pushed-out centre.
        Public Function pointOn(ByVal i As Integer, ByVal radius As Double) As PointF
            Dim r As Double = radius + Offsets(i)
            Return New PointF(CSng(Pie.X + Pie.Width / 2 + r * Math.Cos(midAngle(i))), CSng(Pie.Y + Pie.Height / 2 + r * Math.Sin(midAngle(i))))
        End Function
    End Class

    Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize
        Private Shared ReadOnly palette() As Color = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.Sienna, Color.HotPink, Color.OliveDrab, Color.SlateGray, Color.DodgerBlue}
        Private ReadOnly group As ChartGroup
        ''' <summary>
        ''' Only stored. Nothing in this stub reads it, unlike C1Chart, where setting PropBag loads
        ''' a saved chart layout and its settings.
        ''' </summary>
        Public Property PropBag As String
        Public ReadOnly Property Style As New Style
        Public ReadOnly Property Header As New Title
        Public ReadOnly Property Footer As New Title
        Public ReadOnly Property Legend As Legend
        Public ReadOnly Property ChartArea As New ChartArea
        Public ReadOnly Property ChartLabels As New ChartLabels

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Legend = New Legend(Me)
            group = New ChartGroup(Me)
        End Sub

        ' Only group 0 exists here.
        Public ReadOnly Property ChartGroups(ByVal index As Integer) As ChartGroup
            Get
                ' Index 1 throws here, unlike C1Chart, whose ChartGroups hold two groups, Group0
                ' and Group1.
                If index <> 0 Then Throw New ArgumentOutOfRangeException("index")
                Return group
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            repaint()
        End Sub

        ' Safe from any thread, and a no-op before the handle exists.
        Friend Sub repaint()
            If Not IsHandleCreated Then Return
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf Invalidate))
            Else
                Invalidate()
            End If
        End Sub

        Public Function ChartRegionFromCoord(ByVal x As Integer, ByVal y As Integer) As ChartRegionEnum
            Dim lay As ChartLayout = computeLayout()
            If lay.Legend.Contains(x, y) Then Return ChartRegionEnum.Legend
            If lay.Header.Contains(x, y) Then Return ChartRegionEnum.Header
            If lay.Pie.Contains(x, y) Then Return ChartRegionEnum.PlotArea
            Return ChartRegionEnum.ChartArea
        End Function

        Friend Function computeLayout() As ChartLayout
            Dim lay As ChartLayout = New ChartLayout()
            Dim list As List(Of ChartDataSeries) = group.ChartData.SeriesList.items
            Dim n As Integer = list.Count
            Dim area As Rectangle = Rectangle.Inflate(ClientRectangle, -6, -6)
            ReDim lay.Rows(n - 1), lay.Starts(n - 1), lay.Sweeps(n - 1), lay.Offsets(n - 1)
            If Header.Visible AndAlso Not String.IsNullOrEmpty(Header.Text) Then
                Dim sz As Size = TextRenderer.MeasureText(Header.Text, fontOf(Header.Style)) + New Size(12, 6)
                lay.Header = New Rectangle(area.X + (area.Width - sz.Width) \ 2, area.Y, sz.Width, sz.Height)
                area = Rectangle.FromLTRB(area.Left, lay.Header.Bottom + 4, area.Right, area.Bottom)
            End If
            If Legend.Visible Then
                Dim f As Font = fontOf(Legend.Style)
                lay.RowHeight = f.Height + 4
                Dim w As Integer = TextRenderer.MeasureText(Legend.Text, f).Width
                For Each ds As ChartDataSeries In list
                    w = Math.Max(w, TextRenderer.MeasureText(ds.Label, f).Width + lay.RowHeight + 4)
                Next
                w = Math.Min(w + 12, area.Width \ 2)
                Dim h As Integer = Math.Min(lay.RowHeight * (n + 1) + 8, area.Height)
                lay.Legend = New Rectangle(area.Right - w, area.Y + (area.Height - h) \ 2, w, h)
                For i As Integer = 0 To n - 1
                    Dim row As Rectangle = New Rectangle(lay.Legend.X + 4, lay.Legend.Y + 4 + lay.RowHeight * (i + 1), w - 8, lay.RowHeight)
                    If row.Bottom <= lay.Legend.Bottom Then lay.Rows(i) = row
                Next
                area.Width -= w + 8
            End If
            lay.Plot = area
            Dim total As Double = 0
            Dim pushed As Integer = 40
            For Each ds As ChartDataSeries In list
                total += ds.sliceValue()
                pushed = Math.Max(pushed, ds.Offset)
            Next
            If group.ChartType <> Chart2DTypeEnum.Pie OrElse total <= 0 Then Return lay
            ' Room around the pie for a slice pushed out by 40 (or more) and for the labels.
            Dim room As Size = New Size(pushed + 4, pushed + 4)
            For Each lb As Label In ChartLabels.LabelsCollection.items
                If lb.Visible AndAlso lb.AttachMethod = AttachMethodEnum.DataIndex Then
                    Dim sz As Size = labelSize(lb) + New Size(pushed + 4 + lb.Offset, pushed + 4 + lb.Offset)
                    room = New Size(Math.Max(room.Width, sz.Width), Math.Max(room.Height, sz.Height))
                End If
            Next
            Dim side As Integer = Math.Min(area.Width - 2 * room.Width, area.Height - 2 * room.Height)
            If side < 20 Then side = Math.Min(area.Width, area.Height)
            If side < 1 Then Return lay
            lay.Pie = New Rectangle(area.X + (area.Width - side) \ 2, area.Y + (area.Height - side) \ 2, side, side)
            Dim angle As Double = group.Pie.Start
            For i As Integer = 0 To n - 1
                lay.Sweeps(i) = 360 * list(i).sliceValue() / total
                lay.Starts(i) = angle
                lay.Offsets(i) = list(i).Offset
                angle += lay.Sweeps(i)
            Next
            Return lay
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim lay As ChartLayout = computeLayout()
            Dim list As List(Of ChartDataSeries) = group.ChartData.SeriesList.items
            g.Clear(BackColor)
            drawBox(g, ClientRectangle, Style, Nothing)
            If Not lay.Header.IsEmpty Then drawBox(g, lay.Header, Header.Style, Header.Text)
            If group.ChartType <> Chart2DTypeEnum.Pie Then
                TextRenderer.DrawText(g, group.ChartType.ToString() & " charts are not drawn here", Font, lay.Plot, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For i As Integer = 0 To list.Count - 1
                If lay.Sweeps(i) > 0 Then
                    Dim c As PointF = lay.pointOn(i, 0)
                    Dim r As RectangleF = New RectangleF(c.X - lay.Pie.Width / 2.0F, c.Y - lay.Pie.Height / 2.0F, lay.Pie.Width, lay.Pie.Height)
                    Using b As New SolidBrush(palette(i Mod palette.Length))
                        g.FillPie(b, r.X, r.Y, r.Width, r.Height, CSng(lay.Starts(i)), CSng(lay.Sweeps(i)))
                    End Using
                    g.DrawPie(Pens.DimGray, r.X, r.Y, r.Width, r.Height, CSng(lay.Starts(i)), CSng(lay.Sweeps(i)))
                End If
            Next
            For Each lb As Label In ChartLabels.LabelsCollection.items
                Dim i As Integer = lb.AttachMethodData.SeriesIndex
                If lb.Visible AndAlso lb.AttachMethod = AttachMethodEnum.DataIndex AndAlso i >= 0 AndAlso i < list.Count Then
                    If lay.Sweeps(i) > 0 Then drawLabel(g, lay, i, lb)
                End If
            Next
            If Not lay.Legend.IsEmpty Then drawLegend(g, lay, list)
            MyBase.OnPaint(e)
        End Sub

        ' The label box sits just outside the slice along its mid-angle, Offset pixels out.
        Private Sub drawLabel(ByVal g As Graphics, ByVal lay As ChartLayout, ByVal i As Integer, ByVal lb As Label)
            Dim sz As Size = labelSize(lb)
            Dim a As Double = lay.midAngle(i)
            Dim radius As Double = lay.Pie.Width / 2
            Dim reach As Double = Math.Abs(Math.Cos(a)) * sz.Width / 2 + Math.Abs(Math.Sin(a)) * sz.Height / 2
            Dim c As PointF = lay.pointOn(i, radius + lb.Offset + reach)
            If lb.Connected Then g.DrawLine(Pens.DimGray, lay.pointOn(i, radius), lay.pointOn(i, radius + lb.Offset))
            drawBox(g, New Rectangle(CInt(c.X - sz.Width / 2), CInt(c.Y - sz.Height / 2), sz.Width, sz.Height), ChartLabels.DefaultLabelStyle, lb.Text)
        End Sub

        Private Function labelSize(ByVal lb As Label) As Size
            Return TextRenderer.MeasureText(lb.Text, fontOf(ChartLabels.DefaultLabelStyle)) + New Size(6, 4)
        End Function

        Private Sub drawLegend(ByVal g As Graphics, ByVal lay As ChartLayout, ByVal list As List(Of ChartDataSeries))
            Dim f As Font = fontOf(Legend.Style)
            Dim title As Rectangle = New Rectangle(lay.Legend.X + 4, lay.Legend.Y + 4, lay.Legend.Width - 8, lay.RowHeight)
            drawBox(g, lay.Legend, Legend.Style, Nothing)
            TextRenderer.DrawText(g, Legend.Text, f, title, ForeColor, alignOf(Legend.Style) Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            For i As Integer = 0 To list.Count - 1
                Dim row As Rectangle = lay.Rows(i)
                If row.IsEmpty Then Exit For
                Dim swatch As Rectangle = New Rectangle(row.X + 2, row.Y + 3, row.Height - 6, row.Height - 6)
                If list(i).Display = SeriesDisplayEnum.Show Then
                    Using b As New SolidBrush(palette(i Mod palette.Length))
                        g.FillRectangle(b, swatch)
                    End Using
                End If
                g.DrawRectangle(Pens.DimGray, swatch)
                row = Rectangle.FromLTRB(swatch.Right + 4, row.Top, row.Right, row.Bottom)
                TextRenderer.DrawText(g, list(i).Label, f, row, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        ' Fills with the style's back colour, writes the text if there is one, draws the border.
        Private Sub drawBox(ByVal g As Graphics, ByVal r As Rectangle, ByVal st As Style, ByVal text As String)
            Dim bd As Border = st.Border
            If Not st.BackColor.IsEmpty Then
                Using b As New SolidBrush(st.BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            If Not IsNothing(text) Then TextRenderer.DrawText(g, text, fontOf(st), r, ForeColor, alignOf(st) Or TextFormatFlags.VerticalCenter)
            If bd.BorderStyle = BorderStyleEnum.Emboss Then ControlPaint.DrawBorder3D(g, r, Border3DStyle.Raised)
            If bd.BorderStyle = BorderStyleEnum.None OrElse bd.BorderStyle = BorderStyleEnum.Emboss Then Return
            Using p As New Pen(bd.Color, Math.Max(1, bd.Thickness))
                If bd.BorderStyle = BorderStyleEnum.Dashed Then p.DashStyle = Drawing2D.DashStyle.Dash
                If bd.BorderStyle = BorderStyleEnum.Double Then p.Width = 1
                g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim gap As Integer = Math.Max(1, bd.Thickness) + 1
                If bd.BorderStyle = BorderStyleEnum.Double Then g.DrawRectangle(p, r.X + gap, r.Y + gap, r.Width - 1 - 2 * gap, r.Height - 1 - 2 * gap)
            End Using
        End Sub

        Private Function fontOf(ByVal st As Style) As Font
            If IsNothing(st.Font) Then Return Font
            Return st.Font
        End Function

        Private Shared Function alignOf(ByVal st As Style) As TextFormatFlags
            If st.HorizontalAlignment = AlignHorzEnum.Near Then Return TextFormatFlags.Left
            If st.HorizontalAlignment = AlignHorzEnum.Far Then Return TextFormatFlags.Right
            Return TextFormatFlags.HorizontalCenter
        End Function
    End Class
End Namespace
