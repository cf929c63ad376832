' Lets the user switch the chart type of the first chart group of a C1Chart control by picking a
' name from a combo box, and show or hide the legend with a checkbox. On load the combo box is
' filled with nine lowercase type names. The selection handler lowercases the combo box text and
' matches it against those same names to set ChartGroups(0).ChartType. A private helper finds a
' label position near a data point by probing the chart's coordinate-to-data mapping.
Imports C1.Win.C1Chart
Imports System.Array

Public Class IfChartControl

    Private ChartTitle As String = "Folder Space Information"
    Private chMgr As ChartManagerCls
    Private arX As ArrayList
    Private arY As ArrayList


    ''' <summary>
    ''' Starts at point i of series 0 and steps down 10 pixels until a non-zero distance is found. It
    ''' then moves up by that distance and down 5. For example, a start at y=50 with hits only at y=70
    ''' (distance 7) gives 70-7+5=68.
    ''' </summary>
    Private Function GetDiskLabelPosition(ByVal i As Integer) As Point
        ' DataIndexToRect gives the rectangle of point i in series 0, and its top-left corner is
        ' the first probe.
        Dim pt As Point = C1Chart1.ChartGroups(0).DataIndexToRect(0, i).Location
        While True
            Dim seriesIndex As Integer = 0
            Dim pointIndex As Integer = 0
            Dim distance As Integer = 0
            ' The lookup is focused on the X coordinate, and only the distance it returns is used
            ' by the loop.
            C1Chart1.ChartGroups(0).CoordToDataIndex(pt.X, pt.Y, CoordinateFocusEnum.XCoord, seriesIndex, pointIndex, distance)
            If (distance = 0) Then
                pt.Offset(0, 10)
            Else
                pt.Offset(0, -distance)
                Exit While
            End If
        End While
        ' This final 5-pixel shift is applied once, whatever number of steps the loop took.
        pt.Offset(0, 5)
        Return pt
    End Function

    Private Sub IfChartControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'list chart type.
        initChartTypeCombo()
    End Sub

    Private Sub ChkShowLegend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowLegend.CheckedChanged
        C1Chart1.Legend.Visible = ChkShowLegend.Checked
    End Sub

    Public Sub initChartTypeCombo()
        With ComboBox1
            ' Clearing first keeps repeated calls to this public method from duplicating entries.
            .Items.Clear()
            With .Items
                ' These strings must match the comparisons in ComboBox1_SelectedIndexChanged
                ' exactly, or picking them has no effect.
                .Add("pie")
                .Add("bar")
                .Add("gantt")
                .Add("polar")
                .Add("histogram")
                .Add("hilo")
                .Add("candle")
                .Add("radar")
                .Add("step")
            End With
        End With
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        With Me
            ' Lowercasing lets typed text in any case match. Text not in the list falls through
            ' every branch and leaves the chart type unchanged.
            Dim ty As String = LCase(.ComboBox1.Text)
            If (ty = "pie") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.Pie
            ElseIf (ty = "bar") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.Bar
            ElseIf (ty = "polar") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.Polar
            ElseIf (ty = "gantt") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.Gantt
            ElseIf (ty = "histogram") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.Histogram
            ElseIf (ty = "hilo") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.HiLo
            ElseIf (ty = "candle") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.Candle
            ElseIf (ty = "radar") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.Radar
            ElseIf (ty = "step") Then
                .C1Chart1.ChartGroups(0).ChartType = Chart2DTypeEnum.Step
            End If
        End With
    End Sub
End Class
