Imports Dundas.Charting.WinControl
Module GeneralModule
    Public Delegate Sub setControlCursordelegate(ByVal ctrl As Control, ByVal cur As System.Windows.Forms.Cursor)
    Public Delegate Sub setControlEnableDelegate(ByVal ctrl As Control, ByVal enable As Boolean)
    Public Delegate Sub AddToControlWithClearDelegate(ByVal ctrl As Control, ByVal ctrl2 As Control)
    ''' <summary>
    ''' Resolved from the startup folder when the module is first used.
    ''' </summary>
    Public ReadOnly patchConfigFile As String = Application.StartupPath & "\lpatch.pch"
    ''' <summary>
    ''' Reduces a command line to an executable path by stripping quotes, then a trailing switch or
    ''' whatever follows a known extension.
    ''' </summary>
    Public Function getExecutable(ByVal ProcessValue As String) As String
        Dim fileName As String = ProcessValue
        If fileName.StartsWith("""") Then
            fileName = fileName.Trim(""""c)
        End If
        Dim frontslash As Integer = fileName.IndexOf(" /")

        ' Any exception here is swallowed and fileName keeps its last assigned value.
        Try
            ' A switch is a slash after a space; a slash inside the path, or one right after the
            ' file name, leaves the string to the extension search instead.
            If frontslash > 1 Then
                ' Cuts at the first switch. For "app.exe /s /q" the space is at 7, so
                ' Substring(0, 7) gives "app.exe".
                fileName = fileName.Substring(0, frontslash)
            Else

                frontslash = getExtensionIndex(fileName)
                If frontslash > 0 Then
                    ' Keeps the dot and three letters of the extension. For "C:\x\run.exe -q" the
                    ' index is 8, so the first 12 characters, "C:\x\run.exe", remain.
                    fileName = fileName.Substring(0, frontslash + 4)
                End If
            End If

        Catch ex As Exception

        End Try

        ' After the first trim a quoted path with a switch, such as C:\a.exe" /x, still ends in a
        ' quote once cut; this trim removes it.
        fileName = fileName.Trim(""""c)
        ' Mid is 1-based, so this tests the second and third characters. Only drive-rooted paths
        ' come back as they are; anything else is looked up by name.
        If Mid(fileName, 2, 2) <> ":\" Then
            Return getFullfilePath(fileName)
        Else
            Return fileName
        End If
    End Function

    Public Function getExtensionIndex(ByVal filename As String) As Integer
        Dim ind As Integer = -1
        ' The checks run in this fixed order, so an ".exe" anywhere wins over a ".com" and so on.
        ' Matching is case-sensitive, so ".EXE" is not found. Returns -1 when nothing matches.
        ind = filename.LastIndexOf(".exe")
        If ind > -1 Then
            Return ind
        End If

        ind = filename.LastIndexOf(".com")
        If ind > -1 Then
            Return ind
        End If

        ind = filename.LastIndexOf(".bat")
        If ind > -1 Then
            Return ind
        End If
        ind = filename.LastIndexOf(".cmd")
        If ind > -1 Then
            Return ind
        End If

        ind = filename.LastIndexOf(".dll")
        If ind > -1 Then
            Return ind
        End If

        ind = filename.LastIndexOf(".vbs")
        If ind > -1 Then
            Return ind
        End If
        Return ind
    End Function

    ''' <summary>
    ''' Tries the system folder, then windir, then Temp, and returns the first path that exists. If
    ''' none exists the name comes back unchanged.
    ''' </summary>
    Public Function getFullfilePath(ByVal fl As String) As String
        Dim flname As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), fl)

        If IO.File.Exists(flname) Then
            Return flname
        End If

        flname = IO.Path.Combine(Environment.GetEnvironmentVariable("windir"), fl)

        If IO.File.Exists(flname) Then
            Return flname
        End If

        flname = IO.Path.Combine(Environment.GetEnvironmentVariable("Temp"), fl)
        If IO.File.Exists(flname) Then
            Return flname
        End If
        Return fl

    End Function

    ''' <summary>
    ''' xVal holds the sizes and yVal the names, matched by index, so yVal needs at least as many
    ''' items as xVal.
    ''' </summary>
    Public Function getPieChart(ByVal xVal() As Long, ByVal yVal() As String, Optional ByVal enable3D As Boolean = True) As Chart
        Dim chart1 As Chart
        Dim chartArea1 As ChartArea
        Dim series1 As Series
        chart1 = New Chart()
        AddHandler chart1.CursorPositionChanging, AddressOf chart1_CursorPositionChanging
        AddHandler chart1.DoubleClick, AddressOf chart_DoubleClick
        AddHandler chart1.MouseDoubleClick, AddressOf chart_MouseDoubleClick
        '
        ' Series1
        '
        series1 = New Series()

        '
        ' ChartArea1
        '
        chartArea1 = New ChartArea()

        chartArea1.Area3DStyle.Enable3D = enable3D
        chartArea1.AxisX.Margin = False

        ' Populate series data
        series1.Points.DataBindXY(yVal, New System.Collections.IEnumerable() {xVal})

        ' The bind above takes yVal as X and xVal as Y, so names become the categories and sizes
        ' the slice values.
        series1.ChartType = "Pie"
        series1("PieRadius") = "45"
        Dim startind As Integer = 0
        If IsNothing(xVal(0)) Then
            startind = 1
        End If

        chart1.Legend.Alignment = StringAlignment.Center
        chart1.Legend.Font = New Font("Microsoft Sans Serif", 8.25!)
        For ind As Integer = startind To xVal.Length - 1
            ' A failure on one point is swallowed, and only that point keeps its defaults.
            Try
                ' Only points above 1023 get a converted label and legend text. The others keep
                ' their defaults.
                If xVal(ind) > 1023 Then
                    series1.Points(ind).Label = SamHistoryWiper.getInGMK(xVal(ind))
                    series1.Points(ind).LegendText = yVal(ind)
                End If

            Catch ex As Exception

            End Try
        Next

        series1.ShowLabelAsValue = True
        chartArea1.Area3DStyle.Enable3D = enable3D
        chart1.ChartAreas.Add(chartArea1)
        chart1.Series.Add(series1)
        chart1.Location = New Point(1, 2)
        Return chart1
    End Function
    Public Function getPieChart(ByVal xVal() As Double, ByVal yVal() As String, Optional ByVal enable3D As Boolean = True) As Chart
        Dim chart1 As Chart
        Dim chartArea1 As ChartArea
        Dim series1 As Series
        chart1 = New Chart()
        AddHandler chart1.CursorPositionChanging, AddressOf chart1_CursorPositionChanging
        AddHandler chart1.DoubleClick, AddressOf chart_DoubleClick
        AddHandler chart1.MouseDoubleClick, AddressOf chart_MouseDoubleClick
        '
        ' Series1
        '
        series1 = New Series()

        '
        ' ChartArea1
        '
        chartArea1 = New ChartArea()

        chartArea1.Area3DStyle.Enable3D = enable3D
        chartArea1.AxisX.Margin = False

        ' Populate series data
        series1.Points.DataBindXY(yVal, New System.Collections.IEnumerable() {xVal})

        series1.ChartType = "Pie"
        series1("PieRadius") = "45"

        For ind As Integer = 0 To xVal.Length - 1
            ' Values of 1023 or less keep the default label. Legend text is still set for every
            ' point, and with no Try a yVal shorter than xVal throws here.
            If xVal(ind) > 1023 Then
                series1.Points(ind).Label = SamHistoryWiper.getInGMK(xVal(ind))
            End If
            series1.Points(ind).LegendText = yVal(ind)
        Next
        series1.ShowLabelAsValue = False
        chartArea1.Area3DStyle.Enable3D = enable3D
        chart1.ChartAreas.Add(chartArea1)
        chart1.Series.Add(series1)
        chart1.Location = New Point(1, 2)
        Return chart1
    End Function


    Public Function getBarChart(ByVal xVal() As Double, ByVal yVal() As String, Optional ByVal charType As String = "column") As Chart
        Dim chart1 As Chart
        chart1 = New Chart()
        AddHandler chart1.CursorPositionChanging, AddressOf chart1_CursorPositionChanging
        AddHandler chart1.DoubleClick, AddressOf chart_DoubleClick
        AddHandler chart1.MouseDoubleClick, AddressOf chart_MouseDoubleClick
        Dim chartArea1 As ChartArea = New ChartArea()
        chart1.ChartAreas.Add(chartArea1)
        chartArea1.Area3DStyle.Enable3D = True
        chart1.Legend.InsideChartArea = "Default"
        ' One series per value, so each bar gets its own legend entry named from yVal.
        For ind As Integer = 0 To xVal.Length - 1
            Dim se As New Series
            se.Points.Add(xVal(ind))
            se.Name = yVal(ind)
            se.ChartType = charType
            se.Label = SamHistoryWiper.getInGMK(xVal(ind))
            chart1.Series.Add(se)
        Next
        Return chart1
    End Function
    Public Function getBarChart(ByVal xArVal As ArrayList, ByVal yArVal As ArrayList, Optional ByVal title As String = "", Optional ByVal charType As String = "column", Optional ByVal enable3D As Boolean = True) As Chart
        Dim chart1 As Chart
        chart1 = New Chart()
        AddHandler chart1.CursorPositionChanging, AddressOf chart1_CursorPositionChanging
        AddHandler chart1.DoubleClick, AddressOf chart_DoubleClick
        AddHandler chart1.MouseDoubleClick, AddressOf chart_MouseDoubleClick
        Dim chartArea1 As ChartArea = New ChartArea()
        chartArea1.AxisX.Margin = False
        chartArea1.AxisY.Margin = False
        chartArea1.AxisX.Title = title
        chart1.ChartAreas.Add(chartArea1)
        chart1.Legend.InsideChartArea = "Default"
        Dim xEnm As IEnumerator = xArVal.GetEnumerator
        Dim yEnm As IEnumerator = yArVal.GetEnumerator
        ' The loop follows xArVal. The result of yArVal's MoveNext is ignored, so yArVal must hold
        ' at least as many items or Current throws. Each x item must convert to Double.
        While xEnm.MoveNext
            yEnm.MoveNext()
            Dim se As New Series
            Dim valX As Double = xEnm.Current
            Dim valy As String = yEnm.Current
            se.Points.Add(valX)
            se.Name = valy
            se.ChartType = charType

            se.Label = SamHistoryWiper.getInGMK(valX)
            chart1.Series.Add(se)
        End While


        chartArea1.Area3DStyle.Enable3D = enable3D

        Return chart1
    End Function
    Private Function getLineChart(ByVal xArVal As ArrayList, ByVal yArVal As ArrayList, Optional ByVal charType As String = "line", Optional ByVal seriesName As String = "Wastes") As Chart
        Dim chart1 As Chart
        chart1 = New Chart()
        Dim chartArea1 As ChartArea = New ChartArea()
        chart1.ChartAreas.Add(chartArea1)

        chart1.Legend.InsideChartArea = "Default"
        Dim xEnm As IEnumerator = xArVal.GetEnumerator
        Dim yEnm As IEnumerator = yArVal.GetEnumerator
        ' Every value goes into this single series as a Y value, in list order.
        Dim se As New Series
        While xEnm.MoveNext
            yEnm.MoveNext()
            Dim valX As Double = xEnm.Current
            Dim valy As String = yEnm.Current
            se.Points.AddY(valX)


        End While

        se.Name = seriesName
        se.ChartType = charType
        se.ShowLabelAsValue = False
        chart1.Series.Add(se)
        chartArea1.Area3DStyle.Enable3D = False
        Return chart1
    End Function
    Public Sub clearControl(ByVal ctrl As Control)
        If ctrl.InvokeRequired Then
            ' Re-enters itself on the UI thread. Invoke blocks the caller until that call has run.
            ' The setters below follow the same pattern.
            ctrl.Invoke(New Action(Of Control)(AddressOf clearControl), ctrl)
        Else
            ctrl.Controls.Clear()
        End If
    End Sub
    Public Sub AddToControl(ByVal ctrl1 As Control, ByVal ctrl2 As Control)
        If ctrl1.InvokeRequired Then
            Dim addtocon As New AddToControlWithClearDelegate(AddressOf AddToControl)

            ctrl1.Invoke(addtocon, ctrl1, ctrl2)
        Else
            ctrl1.Controls.Add(ctrl2)
            Try
                ' A failure to dock is ignored, and the child stays added.
                ctrl2.Dock = DockStyle.Fill

            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Sub setControlEnable(ByVal ctrl1 As Control, ByVal enable As Boolean)
        If ctrl1.InvokeRequired Then
            Dim setctrlenable As New setControlEnableDelegate(AddressOf setControlEnable)

            ctrl1.Invoke(setctrlenable, ctrl1, enable)
        Else
            ctrl1.Enabled = enable

        End If
    End Sub
    Public Sub setControlCursor(ByVal ctrl As Control, ByVal cur As System.Windows.Forms.Cursor)
        If ctrl.InvokeRequired Then
            Dim setCtrlCursor As New setControlCursordelegate(AddressOf setControlCursor)
            ctrl.Invoke(setCtrlCursor, ctrl, cur)
        Else
            ctrl.Cursor = cur
        End If
    End Sub
    Private Sub chart1_CursorPositionChanging(ByVal sender As Object, ByVal e As CursorEventArgs)
        SetPosition(e.Axis, e.NewPosition)
    End Sub  ' chart1_CursorPositionChanging

    Private Sub SetPosition(ByVal axis As Axis, ByVal position As Double)
        ' Make sure the value is valid
        If [Double].IsNaN(position) Then
            Return
        End If
        If axis.Type = AxisName.X Then
            Dim valueAsOADate As DateTime = DateTime.FromOADate(position)

        End If
    End Sub  ' SetPosition

    Private Sub chart_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub  ' chart_DoubleClick
    Private Sub chart_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub
End Module
