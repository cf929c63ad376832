Imports Microsoft.Win32

''' <summary>
''' Tests of WinStartupManager against the current user's Run key, a win.ini in a temporary windir,
''' and a startup folder.
''' </summary>
Public Class StartupManagerTests
    ''' <summary>
    ''' Relative to HKEY_CURRENT_USER, where the tests write values and at the end delete the key.
    ''' </summary>
    Private Const runKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' ToDictionary throws on a repeated name, so each listed name must be unique.
    ''' </summary>
    Private Function rows(ByVal mgr As WinStartupManager) As Dictionary(Of String, ListViewItem)
        Return mgr.ctlWSMListView.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
    End Function

    ''' <summary>
    ''' Leaves exactly one row checked, the one whose text is name.
    ''' </summary>
    Private Sub check(ByVal mgr As WinStartupManager, ByVal name As String)
        For Each item As ListViewItem In mgr.ctlWSMListView.Items
            item.Checked = item.Text = name
        Next
    End Sub

    <Fact>
    Public Sub ListsRunValuesAndWinIniLinesThenDisablesEnablesAndRemoves()
        freshProgram()
        Dim windir As String = newFolder()
        Environment.SetEnvironmentVariable("windir", windir)
        ' The load line names two programs separated by a space, and each gets its own row.
        File.WriteAllLines(Path.Combine(windir, "win.ini"), {"[windows]", "load=loaded.exe other.exe", "run="})
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(runKey)
            key.SetValue("Agent", "C:\agent.exe")
            ' A value that begins with ";" is listed as disabled.
            key.SetValue("Helper", ";C:\helper.exe /s")
        End Using
        Dim mgr As New WinStartupManager
        Dim frm As Form = showInForm(mgr)
        Dim listed = rows(mgr)
        ' The columns after the name are source, command and state; an enabled value has an empty
        ' state.
        Assert.Equal({"Current User", "C:\agent.exe", ""}, {listed("Agent").SubItems(1).Text, listed("Agent").SubItems(2).Text, listed("Agent").SubItems(3).Text})
        Assert.Equal("disabled", listed("Helper").SubItems(3).Text)
        Assert.Equal("Win.Ini", listed("loaded.exe").SubItems(1).Text)
        Assert.True(listed.ContainsKey("other.exe"))

        check(mgr, "Agent")
        clickToolBar(mgr.ToolBar1, "Disable")
        ' Disable puts ";" before the stored command, and the row then shows "Disabled",
        ' capitalised unlike the state read when listing.
        Assert.Equal(";C:\agent.exe", Registry.CurrentUser.OpenSubKey(runKey).GetValue("Agent"))
        Assert.Equal("Disabled", listed("Agent").SubItems(3).Text)
        check(mgr, "Helper")
        clickToolBar(mgr.ToolBar1, "Enable")
        ' Enable strips the leading ";" and keeps the switches.
        Assert.Equal("C:\helper.exe /s", Registry.CurrentUser.OpenSubKey(runKey).GetValue("Helper"))
        check(mgr, "Agent")
        clickToolBar(mgr.ToolBar1, "Remove")
        ' Remove deletes the Run value as well as the row.
        Assert.Null(Registry.CurrentUser.OpenSubKey(runKey).GetValue("Agent"))
        Assert.False(rows(mgr).ContainsKey("Agent"))
        ' A win.ini row can't be disabled: the line and the row stay.
        check(mgr, "loaded.exe")
        clickToolBar(mgr.ToolBar1, "Disable")
        ' win.ini is read back with IniReader: Disable leaves its load line whole.
        Assert.Equal("loaded.exe other.exe", New ObvaZo.Org.Mentalis.Files.IniReader(Path.Combine(windir, "win.ini")).ReadString("windows", "load"))
        Assert.True(rows(mgr).ContainsKey("loaded.exe"))
        ' The list keeps its rows when the list view makes its window anew.
        GetType(Control).GetMethod("RecreateHandle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mgr.ctlWSMListView, Nothing)
        Application.DoEvents()
        Assert.True(rows(mgr).ContainsKey("loaded.exe"))
        check(mgr, "loaded.exe")
        clickToolBar(mgr.ToolBar1, "Remove")
        ' Remove drops only loaded.exe from the load line and keeps other.exe.
        Assert.Equal("other.exe", New ObvaZo.Org.Mentalis.Files.IniReader(Path.Combine(windir, "win.ini")).ReadString("windows", "load"))
        Assert.False(rows(mgr).ContainsKey("loaded.exe"))
        ' Startup folder files are listed by their names without the extension.
        Dim folder As String = Path.Combine(newFolder(), "Start.Up")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "Agent.lnk"), "")
        File.WriteAllText(Path.Combine(folder, "Tool"), "")
        File.WriteAllText(Path.Combine(folder, "Old_disabled.lnk"), "")
        ' Agent can be listed again because its Run row was removed above; rows would throw on two
        ' Agent rows.
        mgr.getStartupFolderInfo(folder)
        Assert.Equal("Startup folder", rows(mgr)("Agent").SubItems(1).Text)
        Assert.True(rows(mgr).ContainsKey("Tool"))
        ' A "_disabled" ending before the extension is dropped from the name and marks the row
        ' disabled.
        Assert.Equal("disabled", rows(mgr)("Old").SubItems(3).Text)
        frm.Close()
        ' Removes the Run key the test wrote its values into.
        Registry.CurrentUser.DeleteSubKeyTree(runKey)
    End Sub

    <Fact>
    Public Sub SelectingARowShowsTheProgramsDescriptionAndKillStopsItsProcess()
        freshProgram()
        Dim windir As String = newFolder()
        Environment.SetEnvironmentVariable("windir", windir)
        ' The test assembly is copied into windir as obvazo.exe, so the bare name in Run resolves
        ' to a file with version details.
        File.Copy(GetType(frmMain).Assembly.Location, Path.Combine(windir, "obvazo.exe"))
        File.WriteAllText(Path.Combine(windir, "sleep.exe"), "")
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(runKey)
            key.SetValue("Self", "obvazo.exe /autostart")
            key.SetValue("Sleeper", "sleep.exe")
        End Using
        ' "sleep 60" stays running long enough for Kill to find it.
        Dim sleeper As Process = Process.Start("sleep", "60")
        Dim mgr As New WinStartupManager
        Dim frm As Form = showInForm(mgr)
        Dim listed = rows(mgr)
        ' Both FocusedItem and Selected are set, and DoEvents lets the selection event update
        ' LblMsg.
        mgr.ctlWSMListView.FocusedItem = listed("Self")
        listed("Self").Selected = True
        Application.DoEvents()
        ' The label starts with "[File]" and the copied file's description.
        Assert.StartsWith("[File] ObvaZo", mgr.LblMsg.Text)
        Assert.True(mgr.LblMsg.Visible)
        mgr.ctlWSMListView.FocusedItem = listed("Sleeper")
        ' killRunningProcess acts on the focused row, Sleeper, and the sleep process must then
        ' exit within 5000 ms.
        mgr.killRunningProcess(Nothing, EventArgs.Empty)
        Assert.True(sleeper.WaitForExit(5000))
        frm.Close()
        Registry.CurrentUser.DeleteSubKeyTree(runKey)
    End Sub
End Class

''' <summary>
''' Tests of GeneralModule's command-line parsing and its chart builders.
''' </summary>
Public Class GeneralModuleTests
    <Fact>
    Public Sub GetExecutableStripsQuotesSwitchesAndArgumentsAndLooksUpBareNames()
        Dim windir As String = newFolder()
        Environment.SetEnvironmentVariable("windir", windir)
        Environment.SetEnvironmentVariable("Temp", newFolder())
        ' A quoted path keeps its spaces and loses the quotes and whatever follows them.
        Assert.Equal("C:\Program Files\a.exe", GeneralModule.getExecutable("""C:\Program Files\a.exe"" /s"))
        Assert.Equal("C:\x\run.exe", GeneralModule.getExecutable("C:\x\run.exe -q"))
        Assert.Equal("C:\Tools\backup.exe", GeneralModule.getExecutable("C:\Tools\backup.exe /min /silent"))
        ' A switch glued to the path right after .exe is cut off as well.
        Assert.Equal("C:\x\app.exe", GeneralModule.getExecutable("C:\x\app.exe/s"))
        Assert.Equal("C:/Tools/app.exe", GeneralModule.getExecutable("C:/Tools/app.exe"))
        ' A bare name that is not found stays as given; one found in windir comes back as a full
        ' path.
        Assert.Equal("notthere.exe", GeneralModule.getExecutable("notthere.exe -q"))
        File.WriteAllText(Path.Combine(windir, "tool.bat"), "")
        Assert.Equal(Path.Combine(windir, "tool.bat"), GeneralModule.getExecutable("tool.bat arg"))
        ' The index is that of a lower-case ".exe": "a.dll b.exe" has it at 7, and upper-case
        ' "SETUP.EXE" gives -1.
        Assert.Equal(-1, GeneralModule.getExtensionIndex("SETUP.EXE"))
        Assert.Equal(7, GeneralModule.getExtensionIndex("a.dll b.exe"))
    End Sub

    <Fact>
    Public Sub PieChartTakesNamesAsCategoriesAndLabelsOnlyValuesAboveOneKB()
        Dim chart = GeneralModule.getPieChart(New Long() {500, 2048}, New String() {"small", "big"})
        Dim points = chart.Series(0).Points
        Assert.Equal({"small", "big"}, points.Select(Function(p) p.AxisLabel).ToArray)
        Assert.Equal(2048.0, points(1).YValues(0))
        ' 500 bytes get no label, while 2048 reads "2 KB".
        Assert.Equal("", points(0).Label)
        Assert.Equal("2 KB", points(1).Label)
        Assert.Equal("big", points(1).LegendText)
        ' The pie's PieRadius custom property is set to "45".
        Assert.Equal("45", chart.Series(0)("PieRadius"))
        Dim doubles = GeneralModule.getPieChart(New Double() {500, 2048}, New String() {"small", "big"})
        ' The Double overload names its points the same way.
        Assert.Equal("small", doubles.Series(0).Points(0).LegendText)
    End Sub

    <Fact>
    Public Sub BarChartsHaveOneNamedSeriesPerValue()
        ' One series per value, named from the matching string; 3072 bytes read "3 KB".
        Dim chart = GeneralModule.getBarChart(New Double() {10, 3072}, New String() {"a", "b"}, "bar")
        Assert.Equal({"a", "b"}, chart.Series.Select(Function(s) s.Name).ToArray)
        Assert.Equal("3 KB", chart.Series(1).Label)
        ' In the array form the third argument becomes the series chart type; in the ArrayList
        ' form it is the X axis title.
        Assert.Equal("bar", chart.Series(1).ChartType)
        Dim fromLists = GeneralModule.getBarChart(New ArrayList From {1024.0}, New ArrayList From {"c"}, "Sizes")
        Assert.Equal("c", fromLists.Series.Single.Name)
        Assert.Equal(1024.0, fromLists.Series.Single.Points.Single.YValues(0))
        Assert.Equal("Sizes", fromLists.ChartAreas(0).AxisX.Title)
    End Sub
End Class
