Imports ObvaZo.Org.Mentalis.Files

Public Class ProfileTests
    ''' <summary>
    ''' Opens the copy and rename of sections to the test; Add and Rename ask for the name first.
    ''' </summary>
    Private Class Editor
        Inherits ctlProfileEditor
        Public Sub copy(ByVal fromProfile As ProfileStruct, ByVal toProfile As ProfileStruct)
            cloneProfile(fromProfile.profileName, toProfile.profileName, fromProfile.profilePath, toProfile.profilePath)
        End Sub
        Public Sub rename(ByVal fromName As String, ByVal toName As String, ByVal file As String)
            renameSection(fromName, toName, file)
        End Sub
    End Class

    Private Function row(ByVal editor As ctlProfileEditor, ByVal name As String) As String()
        Return editor.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray
    End Function

    <Fact>
    Public Sub ApplyKeepsTheScheduleAndTheTreeSelectionForTheNextOpening()
        freshProgram()
        addJunkItems()
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Profiles")
        Dim editor As ctlProfileEditor = main.DockPanel.Controls(0)
        Assert.Equal({"Default", "1", "Never", "0 byte", "Active Profile"}, row(editor, "Default"))
        main.TaskTree.Nodes(1).Checked = True
        editor.ListView1.Items(0).Selected = True
        editor.NUpDownTime.Value = 2
        editor.CombTType.Text = "Hours"
        editor.ButApply.PerformClick()
        Assert.IsType(Of ctlShowTip)(main.DockPanel.Controls(0))
        Assert.Equal(New TimeSpan(2, 0, 0), SamHistoryWiper.CurrentProfile.Interval)

        clickToolBar(main.ToolBar1, "Profiles")
        editor = main.DockPanel.Controls(0)
        Assert.Equal("2", row(editor, "Default")(1))
        Assert.Equal(2D, editor.NUpDownTime.Value)
        Assert.Equal("Hours", editor.CombTType.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub TheCurrentProfileIsStillCurrentAtTheNextStartAfterTheListShowedOthers()
        freshProgram()
        Dim other As New ProfileStruct("Other")
        Dim ini As New IniReader(other.profilePath)
        ini.Write("Other", "TimeType", "Days")
        SamHistoryWiper.CurrentProfile.setProfileName("Default")
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Profiles")
        Dim editor As ctlProfileEditor = main.DockPanel.Controls(0)
        Assert.Equal("Active Profile", row(editor, "Default")(4))
        Assert.Equal("Other Profile", row(editor, "Other")(4))
        main.Close()
        Assert.Equal("Default", SamHistoryWiper.loadCurrentProfile().profileName)
    End Sub

    <Fact>
    Public Sub ANewProfileCopiesTheCurrentOneAndARenameMovesItsSection()
        freshProgram()
        Dim current As ProfileStruct = SamHistoryWiper.CurrentProfile
        Dim ini As New IniReader(current.profilePath)
        ini.Write("Default", "Temp files", "True")
        ini.Write("Default", "TimeType", "Days")
        Dim work As New ProfileStruct("Work")
        Assert.Equal(Path.Combine(SamHistoryWiper.Repository, "profile\Work.prf"), work.profilePath)
        Dim editor As New Editor
        editor.copy(current, work)
        Dim copied As New IniReader(work.profilePath)
        Assert.Equal("Days", copied.ReadString("Work", "TimeType"))
        Assert.True(copied.ReadBoolean("Work", "Temp files"))
        editor.rename("Work", "Home", work.profilePath)
        Assert.Equal(New Object() {"Home"}, copied.GetSectionNames.ToArray)
        Assert.Equal("Days", copied.ReadString("Home", "TimeType"))
    End Sub
End Class
