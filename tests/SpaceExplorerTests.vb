Imports System.Reflection
Imports C1.Win.C1Chart
Imports Microsoft.Win32

''' <summary>
''' Tests of FolderExplorerClass, which sums a folder's direct subfolders and reports through its
''' events.
''' </summary>
Public Class FolderScanTests
    ''' <summary>
    ''' The completed and error events both store their Hashtable in result, which is read right
    ''' after scanCurrentFolder returns, so the events must be raised before it returns; ScanStatus
    ''' names go into statuses.
    ''' </summary>
    Private Function scan(ByVal folder As String, ByVal statuses As List(Of String)) As Hashtable
        Dim result As Hashtable = Nothing
        Dim explorer As New FolderExplorerClass(folder)
        AddHandler explorer.ScanStatus, Sub(full As String, name As String) statuses.Add(name)
        AddHandler explorer.FolderScanCompleted, Sub(s As Object, ht As Hashtable) result = ht
        AddHandler explorer.FolderScanErrors, Sub(s As Object, ht As Hashtable) result = ht
        explorer.scanCurrentFolder(folder)
        Return result
    End Function

    <Fact>
    Public Sub SubfoldersAreSummedFromAllTheirFilesAndListedBiggestFirst()
        Dim root As String = newFolder()
        For Each name As String In {"small", "big", "twin1", "twin2", "big\inner"}
            Directory.CreateDirectory(Path.Combine(root, name))
        Next
        writeFile(Path.Combine(root, "small", "a"), 10)
        writeFile(Path.Combine(root, "big", "a"), 100)
        writeFile(Path.Combine(root, "big", "inner", "b"), 1000)
        writeFile(Path.Combine(root, "twin1", "a"), 50)
        writeFile(Path.Combine(root, "twin2", "a"), 50)
        ' loose lies in root itself, so it counts toward no subfolder and is not listed.
        writeFile(Path.Combine(root, "loose"), 5000)
        Dim statuses As New List(Of String)
        Dim sorted As SortedList(Of FolderInfoCls, String) = scan(root, statuses)("sortedlist")
        ' big sums its own file and the one in inner, 100 + 1000 = 1100; both twins stay although
        ' equal at 50, so the key comparer never treats equal sizes as one key, which SortedList
        ' would refuse as a duplicate.
        Assert.Equal({"big", "twin1", "twin2", "small"}, sorted.Keys.Select(Function(f) f.FolderName).ToArray)
        Assert.Equal(1100L, sorted.Keys(0).FolderSize)
        Assert.Equal(Path.Combine(root, "big"), sorted.Keys(0).FullPath)
        ' One status per direct subfolder gives four, with none for big\inner.
        Assert.Equal(4, statuses.Count)
    End Sub

    <Fact>
    Public Sub AFolderThatCannotBeReadReportsAnError()
        ' gone is never created, so the error Hashtable has "error" and no "sortedlist".
        Dim result As Hashtable = scan(Path.Combine(newFolder(), "gone"), New List(Of String))
        Assert.True(result.ContainsKey("error"))
        Assert.False(result.ContainsKey("sortedlist"))
    End Sub
End Class

''' <summary>
''' Tests of ChartManagerCls pies: their series, labels and legend, and the events raised by hover,
''' click and double-click; also SpaceExplorer turning a slice double-click into a folder scan.
''' </summary>
Public Class FolderChartTests
    ''' <summary>
    ''' OnMouseMove and the other handlers are protected members of Control, so they are called by
    ''' reflection; the args carry two clicks.
    ''' </summary>
    Private Sub mouse(ByVal chart As C1Chart, ByVal name As String, ByVal p As Point, ByVal button As MouseButtons)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(chart, New Object() {New MouseEventArgs(button, 2, p.X, p.Y, 0)})
    End Sub

    ''' <summary>
    ''' A point inside the slice of the series, found by scanning the chart as a user would.
    ''' </summary>
    Private Function pointOnSlice(ByVal chart As C1Chart, ByVal series As Integer) As Point
        ' Samples every fourth pixel; CoordToDataIndex reports series s, point p and distance d,
        ' and d = 0 means the pixel lies on a slice. The first hit is returned.
        For x As Integer = 0 To chart.Width - 1 Step 4
            For y As Integer = 0 To chart.Height - 1 Step 4
                Dim s, p, d As Integer
                If chart.ChartGroups(0).CoordToDataIndex(x, y, CoordinateFocusEnum.XandYCoord, s, p, d) AndAlso s = series AndAlso d = 0 Then Return New Point(x, y)
            Next
        Next
        Throw New Exception("slice not drawn")
    End Function

    <Fact>
    Public Sub PieShowsTheBiggestFoldersAndHoverAndDoubleClickGiveTheirPaths()
        Dim list As New SortedList(Of FolderInfoCls, String)
        For i As Integer = 1 To 14
            ' Fourteen folders of 1000 to 14000 bytes, each with its path as both FolderInfoCls
            ' path and list value.
            list.Add(New FolderInfoCls("folder" & i, "/data/folder" & i, i * 1000L), "/data/folder" & i)
        Next
        Dim manager As New ChartManagerCls
        Dim label As New System.Windows.Forms.Label
        manager.LblMsg = label
        Dim requested As String = Nothing
        AddHandler manager.FolderScanRequested, Sub(s As Object, p As String) requested = p
        manager.defaultInitialization("Folder Space Chart", "Series", False)
        Dim chart As C1Chart = manager.getPieChart(list, 45, True, 10, 16)
        ' Only ten series are built, biggest first: series 0 is folder14 and series 9 is folder5,
        ' and index 10 does not exist.
        Assert.Equal("folder5", chart.ChartGroups(0).ChartData.SeriesList(9).Label)
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() chart.ChartGroups(0).ChartData.SeriesList(10))
        ' A series' Tag holds its folder path, which hover and double-click then report.
        Assert.Equal("/data/folder14", chart.ChartGroups(0).ChartData.SeriesList(0).Tag)
        Assert.StartsWith("Folders,Total Size: ", chart.Legend.Text)
        Dim frm As Form = showInForm(chart)
        Dim onSecond As Point = pointOnSlice(chart, 1)
        mouse(chart, "OnMouseMove", onSecond, MouseButtons.None)
        ' Hovering over series 1 writes folder13's path into LblMsg.
        Assert.Equal("/data/folder13", label.Text)
        mouse(chart, "OnMouseUp", onSecond, MouseButtons.Left)
        ' A left mouse-up pulls that slice out to an Offset of 40.
        Assert.Equal(40, chart.ChartGroups(0).ChartData.SeriesList(1).Offset)
        mouse(chart, "OnMouseDoubleClick", pointOnSlice(chart, 2), MouseButtons.Left)
        ' A double-click on series 2 raises FolderScanRequested with folder12's path.
        Assert.Equal("/data/folder12", requested)
        ' A second pie on the same manager carries only its own size labels.
        manager.getPieChart(New SortedList(Of FolderInfoCls, String) From {{New FolderInfoCls("one", "/one", 2048), "/one"}})
        ' The labels are read through the private items field of LabelsCollection; the second
        ' pie's 2048 bytes give the only label, "2 KB", so the first pie's labels are gone.
        Dim labels As IList = GetType(LabelsCollection).GetField("items", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(chart.ChartLabels.LabelsCollection)
        Assert.Equal({"2 KB"}, labels.Cast(Of C1.Win.C1Chart.Label).Select(Function(l) l.Text).ToArray)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DoubleClickOnASliceOfAClosedFoldersPieSelectsAndScansTheSubfolder()
        freshProgram()
        Dim scanDir As String = Path.Combine(newFolder(), "scan")
        Directory.CreateDirectory(Path.Combine(scanDir, "videos", "inner"))
        Directory.CreateDirectory(Path.Combine(scanDir, "music"))
        Directory.CreateDirectory(Path.Combine(scanDir, "docs"))
        writeFile(Path.Combine(scanDir, "videos", "inner", "a"), 3000)
        writeFile(Path.Combine(scanDir, "music", "a"), 2000)
        writeFile(Path.Combine(scanDir, "docs", "a"), 1000)
        Dim explorer As New SpaceExplorer
        explorer.setAppKey(SamHistoryWiper.AppRegKey)
        Dim frm As Form = showInForm(explorer)
        ' Down the tree to scan as the user opens it, leaving scan's own node closed.
        Dim node As TreeNode = explorer.FolderTree.Nodes(0).Nodes.Cast(Of TreeNode).Where(Function(n) scanDir.StartsWith(CStr(n.Tag))).OrderBy(Function(n) CStr(n.Tag).Length).Last
        ' The rest of the path is split on "/", and each node is expanded before its child is
        ' looked up, so the scan node itself is never expanded.
        For Each name As String In scanDir.Substring(CStr(node.Tag).Length).Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = name)
        Next
        explorer.FolderTree.SelectedNode = node
        explorer.ChartStatisticToolStripMenuItem.PerformClick()
        ' The scan is over once a chart fills the panel and FolderTree is enabled again.
        Assert.True(waitFor(Function() explorer.GraphPanel.Controls.Count > 0 AndAlso TypeOf explorer.GraphPanel.Controls(0) Is C1Chart AndAlso explorer.FolderTree.Enabled))
        Assert.False(node.IsExpanded)
        Dim chart As C1Chart = explorer.GraphPanel.Controls(0)
        ' The videos slice is found by its Tag rather than by position.
        Dim videos As Integer = Enumerable.Range(0, 3).Single(Function(i) Path.Combine(scanDir, "videos").Equals(chart.ChartGroups(0).ChartData.SeriesList(i).Tag))
        mouse(chart, "OnMouseDoubleClick", pointOnSlice(chart, videos), MouseButtons.Left)
        ' The double-click selects videos in the tree and starts a scan whose first series is
        ' videos\inner, the folder holding its 3000 bytes.
        Assert.Equal("videos", explorer.FolderTree.SelectedNode.Text)
        Assert.True(waitFor(Function() explorer.GraphPanel.Controls(0) IsNot chart AndAlso explorer.FolderTree.Enabled))
        chart = explorer.GraphPanel.Controls(0)
        Assert.Equal(Path.Combine(scanDir, "videos", "inner"), chart.ChartGroups(0).ChartData.SeriesList(0).Tag)
        ' The scan node, never opened by hand, now lists its three subfolders.
        Assert.Equal({"docs", "music", "videos"}, node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(t) t).ToArray)
        ' After a refresh Windows leaves no node selected (Mono selects the first); a slice of the
        ' pie still shown then scans its folder.
        explorer.RefreshFolderTreeToolStripMenuItem.PerformClick()
        explorer.FolderTree.SelectedNode = Nothing
        mouse(chart, "OnMouseDoubleClick", pointOnSlice(chart, 0), MouseButtons.Left)
        ' With no node selected, the scan ends on "No Subfolder to scan".
        Assert.True(waitFor(Function() explorer.LabelMsg.Text = "No Subfolder to scan" AndAlso explorer.FolderTree.Enabled))
        frm.Close()
    End Sub
End Class

''' <summary>
''' Tests SpaceExplorer as a whole: its start view, a scan, a failing scan and the width it saves on
''' exit.
''' </summary>
Public Class SpaceExplorerTests
    <Fact>
    Public Sub ScanOfAFolderShowsItsPieAndCloseWritesThePanelSize()
        freshProgram()
        Dim root As String = newFolder()
        Directory.CreateDirectory(Path.Combine(root, "one"))
        writeFile(Path.Combine(root, "one", "a"), 2048)
        Dim explorer As New SpaceExplorer
        explorer.setAppKey(SamHistoryWiper.AppRegKey)
        Dim frm As Form = showInForm(explorer)
        ' Before any scan the graph panel shows a RichTextBox, and the tree's root is My Computer.
        Assert.IsType(Of RichTextBox)(explorer.GraphPanel.Controls(0))
        Assert.Equal("My Computer", explorer.FolderTree.Nodes(0).Text)
        ' StartFolderScan returns before the scan ends, so the chart and the re-enabled tree are
        ' waited for.
        explorer.StartFolderScan(root)
        Assert.True(waitFor(Function() explorer.GraphPanel.Controls.Count > 0 AndAlso TypeOf explorer.GraphPanel.Controls(0) Is C1Chart))
        Assert.True(waitFor(Function() explorer.FolderTree.Enabled))
        Dim chart As C1Chart = explorer.GraphPanel.Controls(0)
        Assert.Equal(Path.Combine(root, "one"), chart.ChartGroups(0).ChartData.SeriesList(0).Tag)
        explorer.StartFolderScan(Path.Combine(root, "gone"))
        Assert.True(waitFor(Function() explorer.FolderTree.Enabled))
        ' waitFor on False only lets time pass before the status text is read.
        waitFor(Function() False, 1)
        Assert.Equal("Scan completed with error.", explorer.LabelMsg.Text)
        Dim closed As Boolean = False
        AddHandler explorer.closing, Sub(s As Object, e As Object) closed = True
        ' tExit raises closing and stores the control's Width under SpaceExplorerWidth in the app
        ' key.
        explorer.tExit.PerformClick()
        Assert.True(closed)
        Assert.Equal(explorer.Width, Registry.CurrentUser.OpenSubKey(SamHistoryWiper.AppRegKey).GetValue("SpaceExplorerWidth"))
        frm.Close()
    End Sub
End Class

''' <summary>
''' Checks IfChartControl's type list and legend check box against its C1Chart.
''' </summary>
Public Class ChartControlTests
    <Fact>
    Public Sub ChartTypeListAndLegendBoxDriveTheChart()
        Dim ctl As New IfChartControl
        Dim frm As Form = showInForm(ctl)
        Assert.Equal("pie", ctl.ComboBox1.Items(0))
        ' Type names are matched without regard to case: BAR gives Bar.
        ctl.ComboBox1.Text = "BAR"
        Assert.Equal(Chart2DTypeEnum.Bar, ctl.C1Chart1.ChartGroups(0).ChartType)
        ctl.ComboBox1.Text = "radar"
        Assert.Equal(Chart2DTypeEnum.Radar, ctl.C1Chart1.ChartGroups(0).ChartType)
        ctl.ChkShowLegend.Checked = False
        Assert.False(ctl.C1Chart1.Legend.Visible)
        frm.Close()
    End Sub
End Class
