Imports C1.Win.C1Chart

Imports ObvaZo.SamHistoryWiper

Public Class ChartManagerCls

    Public Event FolderScanRequested(sender As Object, FullPath As String)
    ''' <summary>
    ''' The same chart instance is reconfigured and returned by every getPieChart call.
    ''' </summary>
    Protected WithEvents c1Chart1 As C1.Win.C1Chart.C1Chart = New C1Chart
    Protected MxEntry As Short = 10
    Protected lbl As Control

    Public Sub New()
        ' Applies default styling with the header hidden and the title "No Title".
        defaultInitialization("No Title")
    End Sub

    Public Property MaxEntry As Short
        Get
            Return MxEntry
        End Get
        Set(value As Short)
            ' Zero is accepted; anything negative throws.
            If value > -1 Then
                MxEntry = value
            Else
                Throw New Exception("Invalid Value given, must be greater than -1")
            End If
        End Set
    End Property

    Public Property LblMsg As Control
        Get
            Return lbl
        End Get
        Set(value As Control)
            lbl = value
        End Set
    End Property


    Public Sub defaultInitialization(ByVal title As String, Optional ByVal legendTitle As String = "Series", Optional ByVal headerVisible As Boolean = False)

        c1Chart1.Style.BackColor = Color.CadetBlue
        c1Chart1.Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Emboss

        'minor adjustments to tune the eye candy

        With c1Chart1.Header
            .Text = title
            .Style.Font = New Font("Arial Black", 12)
            .Style.BackColor = Color.Tan
            .Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Double
            .Style.Border.Thickness = 2
            .Visible = headerVisible
        End With

        With c1Chart1.Footer
            .Text = "Nowhere"
            .Style.Font = New Font("Arial Narrow", 12, FontStyle.Bold)
            .LocationDefault = New Point(10, -1)
            .Visible = False
        End With

        With c1Chart1.Legend
            .Compass = C1.Win.C1Chart.CompassEnum.East
            .Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Double
            .Style.Border.Color = Color.CadetBlue
            .Style.Border.Thickness = 2
            .Style.Font = New Font("Microsoft Sans Serif", 8.25!)
            .Style.HorizontalAlignment = C1.Win.C1Chart.AlignHorzEnum.Center
            .Text = legendTitle
            .Visible = False
        End With

        'chart area properties
        With c1Chart1.ChartArea
            .Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Double
            .Style.Border.Thickness = 2
        End With

        'labels that appear in the chart -eye candy
        c1Chart1.ChartLabels.DefaultLabelStyle.BackColor = SystemColors.Info
        c1Chart1.ChartLabels.DefaultLabelStyle.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Dashed

        With c1Chart1.ChartGroups(0)
            .ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie
            .Pie.OtherOffset = 0
            .Pie.Start = 45
        End With
        ' Applies the default 3D depth of 25 and elevation of 75.
        set3D()
    End Sub

    Public Sub set3D(Optional ByVal depth As Integer = 25, Optional ByVal elev As Integer = 75)
        c1Chart1.ChartArea.PlotArea.View3D.Depth = depth
        c1Chart1.ChartArea.PlotArea.View3D.Elevation = elev

    End Sub

    Private Sub c1Chart1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c1Chart1.MouseDoubleClick
        'offset the slice we selected to be nicely highlighted
        'or the one that was hidden to be highlighted
        Dim chart As C1Chart = CType(sender, C1Chart)     'cast the sender to the appropriate c1chart control
        If e.Button.Equals(MouseButtons.Left) Then
            Dim seriesIndexTest As Integer = -1
            Dim groupIndexTest As Integer = -1
            Dim pointIndexTest As Integer = -1
            Dim distance As Integer = -1

            ' All series live in group 0, so that group alone is queried.
            Dim grp As ChartGroup = chart.ChartGroups(0)
            Dim ds As ChartDataSeries = Nothing

            Dim region As ChartRegionEnum = chart.ChartRegionFromCoord(e.X, e.Y)

            ' Legend hits are handled first and return, so they never fall through to the slice
            ' branch.
            If region.Equals(ChartRegionEnum.Legend) Then 'see if series was selected from legend
                If chart.Legend.SeriesFromCoord(e.X, e.Y, groupIndexTest, seriesIndexTest) Then
                    ds = grp.ChartData.SeriesList(seriesIndexTest)

                    ' A hidden series is reset to offset 0 instead of popping out.
                    If ds.Display.Equals(SeriesDisplayEnum.Show) Then
                        'just make it pop out
                        ds.Offset = 10
                        ' Double-clicking a shown legend entry both pops it out and requests a
                        ' scan of its folder.
                        RaiseEvent FolderScanRequested(Me, ds.Tag)
                    Else
                        ds.Offset = 0
                    End If

                    Return
                End If
            ElseIf grp.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.XandYCoord, seriesIndexTest, pointIndexTest, distance) Then
                ' Indexes are checked before SeriesList is indexed, and only a direct hit is accepted.
                If distance = 0 AndAlso seriesIndexTest >= 0 AndAlso pointIndexTest >= 0 Then
                    ds = grp.ChartData.SeriesList(seriesIndexTest)
                    ' The slice offset itself is toggled by MouseUp; this handler only requests
                    ' the scan for the slice's path.
                    RaiseEvent FolderScanRequested(Me, ds.Tag)
                End If
            End If

        End If
    End Sub

    Private Sub c1Chart1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c1Chart1.MouseUp
        'offset the slice we selected to be nicely highlighted
        'or the one that was hidden to be highlighted
        Dim chart As C1Chart = CType(sender, C1Chart)     'cast the sender to the appropriate c1chart control
        ' Only the left button toggles slice offsets.
        If e.Button.Equals(MouseButtons.Left) Then
            Dim seriesIndexTest As Integer = -1
            Dim groupIndexTest As Integer = -1
            Dim pointIndexTest As Integer = -1
            Dim distance As Integer = -1

            Dim grp As ChartGroup = chart.ChartGroups(0)
            Dim ds As ChartDataSeries = Nothing

            Dim region As ChartRegionEnum = chart.ChartRegionFromCoord(e.X, e.Y)

            If region.Equals(ChartRegionEnum.Legend) Then 'see if series was selected from legend
                If chart.Legend.SeriesFromCoord(e.X, e.Y, groupIndexTest, seriesIndexTest) Then
                    ds = grp.ChartData.SeriesList(seriesIndexTest)

                    If ds.Display.Equals(SeriesDisplayEnum.Show) Then
                        'just make it pop out
                        ds.Offset = 10
                    Else
                        ds.Offset = 0
                    End If


                    Return
                End If
            ElseIf grp.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.XandYCoord, seriesIndexTest, pointIndexTest, distance) Then
                If distance = 0 AndAlso seriesIndexTest >= 0 AndAlso pointIndexTest >= 0 Then
                    ds = grp.ChartData.SeriesList(seriesIndexTest)

                    Dim offSet As Integer
                    offSet = ds.Offset
                    ' Slice clicks toggle between 0 and 40. Any nonzero offset, including the 10
                    ' from a legend click, goes back to 0.
                    If offSet = 0 Then
                        offSet = 40
                    Else
                        offSet = 0
                    End If
                    ds.Offset = offSet
                End If
            End If

        End If
    End Sub

    Private Sub SetTextBoxSliceOffsetValue(ByVal series As Integer,
    ByVal offset As Integer)

    End Sub

    Private Sub c1Chart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c1Chart1.MouseMove

        ' Only plain hovering with no button held updates the message control and footer.
        If e.Button.Equals(MouseButtons.None) Then
            Dim chart As C1Chart = CType(sender, C1Chart)     'cast the sender to the appropriate c1chart control
            Dim region As ChartRegionEnum = chart.ChartRegionFromCoord(e.X, e.Y)
            Dim ds As ChartDataSeries = Nothing
            Dim seriesIndex As Integer = -1
            Dim distance As Integer = -1
            Dim pointIndex As Integer = -1

            Dim groupIndexTest As Integer = -1
            Dim grp As ChartGroup


            If region.Equals(ChartRegionEnum.Legend) Then

                If chart.Legend.SeriesFromCoord(e.X, e.Y, groupIndexTest, seriesIndex) Then
                    If groupIndexTest >= 0 AndAlso seriesIndex >= 0 Then
                        chart.Footer.Text = "Series #" & seriesIndex.ToString
                    End If

                End If

            Else
                grp = chart.ChartGroups(0)
                If grp.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.XandYCoord, seriesIndex, pointIndex, distance) Then

                    If distance = 0 AndAlso seriesIndex >= 0 AndAlso pointIndex >= 0 Then

                        ' LblMsg is optional; without it, hovering over a slice shows nothing.
                        If Not IsNothing(lbl) Then
                            ds = grp.ChartData.SeriesList(seriesIndex)
                            lbl.Text = ds.Tag

                        End If
                    Else

                        ' "Nowhere" is the footer text set in defaultInitialization, used here as
                        ' the idle value.
                        If Not chart.Footer.Text.Equals("Nowhere") Then
                            chart.Footer.Text = "Nowhere"
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    'generate pie chart based of given collection 
    Public Function getPieChart(ByVal sList As SortedList(Of FolderInfoCls, String), Optional ByVal angle As Integer = 45, Optional ByVal showLegend As Boolean = True, Optional ByVal labelOffSet As Integer = 10, Optional ByVal legTextSize As Integer = 16) As C1Chart
        'set the pie chart attributes
        With c1Chart1.ChartGroups(0)
            .ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie
            .Pie.OtherOffset = 0
            .Pie.Start = angle
        End With

        Dim kvp As KeyValuePair(Of FolderInfoCls, String)

        'setup the Legend control Legend - displays as a vertical list
        Dim size As Long = 0
        With c1Chart1.Legend  '
            .Text = "Folders"
            .Visible = showLegend
        End With

        Dim sldData As ChartData = c1Chart1.ChartGroups(0).ChartData
        ' Clearing restarts series indexes at 0, which the label attach indexes below and the
        ' mouse handlers rely on; the size labels of an earlier call go with their series.
        sldData.SeriesList.Clear()
        Me.c1Chart1.ChartLabels.LabelsCollection.Clear()

        'add the default slices to the pie
        'plotdata structure = 1 point, x,y location, glan(changes with ChartType)
        '        point structure is stored in the src variable
        Dim id As Short = 0

        For Each kvp In sList
            ' id counts the series added so far, so the loop stops at MaxEntry slices.
            If id >= MaxEntry Then
                Exit For
            End If
            Dim ds As ChartDataSeries = sldData.SeriesList.AddNewSeries
            ds.PointData.Length = 1
            ' The pie sizes each slice from the Y value; X is fixed at 1. FolderSize is narrowed
            ' to Single by PointF.
            ds.PointData(0) = New PointF(1, kvp.Key.FolderSize)
            size += kvp.Key.FolderSize

            ' For example, with legTextSize 16 a 20-character name shows its first 16 characters
            ' plus "...", and the full name goes to both tooltips.
            If Len(kvp.Key.FolderName) > legTextSize Then
                ds.Label = Microsoft.VisualBasic.Left(kvp.Key.FolderName, legTextSize) + "..."
                ds.TooltipTextLegend = kvp.Key.FolderName
                ds.TooltipText = kvp.Key.FolderName
            Else
                ds.Label = kvp.Key.FolderName
            End If

            ' The full path kept in Tag is what hover shows in LblMsg and what double-click passes
            ' to FolderScanRequested.
            ds.Tag = kvp.Key.FullPath

            Dim lbl As C1.Win.C1Chart.Label = Me.c1Chart1.ChartLabels.LabelsCollection.AddNewLabel()
            lbl.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
            Dim atd As AttachMethodData = lbl.AttachMethodData
            atd.GroupIndex = 0
            atd.PointIndex = 0
            ' The series index must match the series just added. Because SeriesList was cleared,
            ' the nth item gets index n, and id is assigned here before being incremented.
            atd.SeriesIndex = id
            id += 1
            lbl.Text = getInGMK(kvp.Key.FolderSize)
            lbl.Compass = LabelCompassEnum.Radial
            lbl.Connected = True
            lbl.Offset = labelOffSet
            lbl.Visible = True
            'attach the scaled data to the series along with tags, labels etc
        Next
        ' size only sums the slices actually added before the MaxEntry cutoff, so the total covers
        ' just the visible folders.
        c1Chart1.Legend.Text = "Folders" & ",Total Size: " & getInGMK(size)
        Return c1Chart1
    End Function

    ''' <summary>
    ''' Names in arX are paired with values in arY by index, so arX needs at least arY.Count items.
    ''' Unlike the other overload, MaxEntry is not applied and Tag is not set.
    ''' </summary>
    Public Function getPieChart(ByVal arY As ArrayList, ByVal arX As ArrayList, Optional ByVal angle As Integer = 45, Optional ByVal showLegend As Boolean = True, Optional ByVal labelOffSet As Integer = 10, Optional ByVal legTextSize As Integer = 16) As C1Chart
        'set the pie chart attributes
        With c1Chart1.ChartGroups(0)
            .ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie
            .Pie.OtherOffset = 0
            .Pie.Start = angle
        End With

        'setup the Legend control Legend - displays as a vertical list
        With c1Chart1.Legend  '
            .Text = "Folders"
            .Visible = showLegend
        End With

        Dim sldData As ChartData = c1Chart1.ChartGroups(0).ChartData
        sldData.SeriesList.Clear()

        'add the default slices to the pie

        Dim idX As Integer
        ' An empty arY runs no iterations and leaves the pie with no series.
        For idX = 0 To arY.Count - 1
            Dim ds As ChartDataSeries = sldData.SeriesList.AddNewSeries
            ds.PointData.Length = 1
            ' Each arY item must convert to a number, since it is read as Single here and as Long
            ' for the label.
            ds.PointData(0) = New PointF(1, CSng(arY.Item(idX)))

            If Len(arX(idX)) > legTextSize Then
                ds.Label = Microsoft.VisualBasic.Left(CStr(arX(idX)), legTextSize) + "..."
                ds.TooltipTextLegend = CStr(arX(idX))
                ds.TooltipText = CStr(arX(idX))
            Else
                ds.Label = arX(idX)
            End If

            Dim lbl As C1.Win.C1Chart.Label = Me.c1Chart1.ChartLabels.LabelsCollection.AddNewLabel()
            lbl.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
            Dim atd As AttachMethodData = lbl.AttachMethodData
            atd.GroupIndex = 0
            atd.PointIndex = 0
            atd.SeriesIndex = idX
            lbl.Text = getInGMK(CLng(arY(idX)))
            lbl.Compass = LabelCompassEnum.Radial
            lbl.Connected = True
            lbl.Offset = labelOffSet
            lbl.Visible = True

            'attach the scaled data to the series along with tags, labels etc
        Next
        Return c1Chart1
    End Function
End Class
