Imports ObvaZo.Org.Mentalis.Files

''' <summary>
''' These tests drive frmMain through its toolbar. Each tool docks as the DockPanel's only control
''' and gives way to ctlShowTip once it closes.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub EachToolbarButtonDocksItsToolAndClosingItShowsTheTipAgain()
        freshProgram()
        Dim main As frmMain = showMainWindow()
        ' Maps each toolbar caption to the tool type it docks.
        Dim tools As New Dictionary(Of String, Type) From {
            {"Folder Space Explorer", GetType(SpaceExplorer)}, {"Cookie Manager", GetType(CookieManager)},
            {"Startup Manager", GetType(WinStartupManager)}, {"Shredder", GetType(CtlShredderMain)},
            {"Junk Items", GetType(ctlWasteFolder)}, {"Profiles", GetType(ctlProfileEditor)}}
        For Each tool As KeyValuePair(Of String, Type) In tools
            clickToolBar(main.ToolBar1, tool.Key)
            ' Opening a tool replaces whatever was docked, so the panel holds exactly one control
            ' after each click.
            Assert.IsType(tool.Value, main.DockPanel.Controls(0))
            Assert.Equal(1, main.DockPanel.Controls.Count)
        Next
        ' currentTool is the docked tool. Asking it to close brings the tip back and leaves no
        ' current tool.
        main.currentTool().closeRequested()
        Assert.IsType(Of ctlShowTip)(main.DockPanel.Controls(0))
        Assert.Null(main.currentTool())
        main.Close()
    End Sub

    <Fact>
    Public Sub UndockedToolClosesWithItsWindowAndEventsOfAGoneToolDoNothing()
        freshProgram()
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Shredder")
        Dim shredder As CtlShredderMain = main.DockPanel.Controls(0)
        ' Undock moves the tool into a FormUndockable titled Advanced Shredder and puts the tip
        ' back in the panel.
        clickToolBar(main.ToolBar1, "Undock")
        Dim frm As FormUndockable = shredder.FindForm()
        Assert.NotNull(frm)
        Assert.Equal("Advanced Shredder", frm.Text)
        Assert.IsType(Of ctlShowTip)(main.DockPanel.Controls(0))
        frm.Close()
        ' The window counts as closed whether it ends up hidden or disposed.
        Assert.True(waitFor(Function() frm.IsDisposed Or Not frm.Visible))
        Assert.Null(shredder.FindForm())
        ' The shredder's Close button raises eventOccured, eventHideToOccured and closing: all three
        ' reach a tool that is already gone.
        shredder.ButClose.PerformClick()
        ' The tip is still docked, so those late events changed nothing in the main window.
        Assert.IsType(Of ctlShowTip)(main.DockPanel.Controls(0))
        main.Close()
    End Sub

    <Fact>
    Public Sub ProfileEditorCancelClosesItThroughEventOccured()
        freshProgram()
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Profiles")
        Dim editor As ctlProfileEditor = main.DockPanel.Controls(0)
        ' Cancel raises eventOccured, which the main window handles by closing the tool.
        editor.ButCancel.PerformClick()
        Assert.IsType(Of ctlShowTip)(main.DockPanel.Controls(0))
        main.Close()
    End Sub

    <Fact>
    Public Sub DiskPanelShowsTheDriveThatHoldsTheRepository()
        Dim dir As String = freshProgram()
        Dim main As frmMain = showMainWindow()
        Dim drv As DriveInfo = Nothing
        For Each d As DriveInfo In DriveInfo.GetDrives()
            ' Picks the drive whose root is the longest prefix of the repository path. For
            ' example, with roots / and /home and a repository under /home, /home wins.
            If dir.StartsWith(d.RootDirectory.FullName) AndAlso (IsNothing(drv) OrElse d.Name.Length > drv.Name.Length) Then drv = d
        Next
        ' Str puts a leading space before a non-negative number, and the label is expected to
        ' carry the same text.
        Assert.Equal(Str(drv.TotalSize) & " bytes", main.DiskChart.LblCapacityBytes.Text)
        ' The second label holds getInGMK's scaled text for the same size.
        Assert.Equal(SamHistoryWiper.getInGMK(drv.TotalSize), main.DiskChart.LblCapacityK.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub CleanTaskTreeAddsReplacesByIdAndRemovesTitles()
        freshProgram()
        Dim main As frmMain = showMainWindow()
        Dim temp As New CleanupDataSpec With {.id = "a1", .Title = "Temp"}
        ' actionid is a control key, not a title; the Temp entry adds a node.
        main.updateCleanTaskTree(New Hashtable From {{"actionid", ""}, {"Temp", temp}})
        ' With no actionid entry at all, the spec is still added as a node.
        main.updateCleanTaskTree(New Hashtable From {{"Logs", New CleanupDataSpec With {.id = "b2", .Title = "Logs"}}})
        Assert.Equal(2, main.TaskTree.Nodes.Count)
        ' An edit that renames the item replaces its node, found by id.
        main.updateCleanTaskTree(New Hashtable From {{"actionid", "edit"}, {"Old temp", New CleanupDataSpec With {.id = "a1", .Title = "Old temp"}}})
        ' The renamed node keeps its place at the top of the tree.
        Assert.Equal(New String() {"Old temp", "Logs"}, main.TaskTree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
        ' Remove drops the node by its title, and the spec's value may be Nothing.
        main.updateCleanTaskTree(New Hashtable From {{"actionid", "remove"}, {"Logs", Nothing}})
        Assert.Equal("Old temp", main.TaskTree.Nodes.Cast(Of TreeNode).Single.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub FirstStartWritesTheDefaultProfileAndTreeChecksComeFromIt()
        Dim dir As String = freshProgram()
        ' The junk items exist before the first start, so the tree gets nodes for them.
        addJunkItems()
        Dim main As frmMain = showMainWindow()
        ' The first start writes Default.prf under the repository's profile folder with a
        ' TimeInterval of 30.
        Dim profile As String = Path.Combine(dir, "profile", "Default.prf")
        Assert.True(File.Exists(profile))
        Assert.Equal(30, New IniReader(profile).ReadInteger("Default", "TimeInterval"))
        main.Close()
        Dim ini As New IniReader(profile)
        ' Old logs is marked in the profile. The next start takes the node checks from the
        ' profile, so Temp files stays unchecked.
        ini.Write("Default", "Old logs", "True")
        main = showMainWindow()
        Dim checks = main.TaskTree.Nodes.Cast(Of TreeNode).ToDictionary(Function(n) n.Text, Function(n) n.Checked)
        Assert.False(checks("Temp files"))
        Assert.True(checks("Old logs"))
        main.Close()
    End Sub
End Class
