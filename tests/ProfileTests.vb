Imports ObvaZo.Org.Mentalis.Files

''' <summary>
''' UI and file tests of ctlProfileEditor: the profile list, Apply, Add, Rename and Delete, and the
''' .prf files they write.
''' </summary>
Public Class ProfileTests
    ''' <summary>
    ''' Opens the copy and rename of sections to the test; Add and Rename ask for the name first.
    ''' </summary>
    Private Class Editor
        Inherits ctlProfileEditor
        ''' <summary>
        ''' Names and paths go in separately; the copy's section takes the new name, as the test
        ''' with Work shows.
        ''' </summary>
        Public Sub copy(ByVal fromProfile As ProfileStruct, ByVal toProfile As ProfileStruct)
            cloneProfile(fromProfile.profileName, toProfile.profileName, fromProfile.profilePath, toProfile.profilePath)
        End Sub
        ''' <summary>
        ''' Renames a section inside the one file given; the file keeps its path.
        ''' </summary>
        Public Sub rename(ByVal fromName As String, ByVal toName As String, ByVal file As String)
            renameSection(fromName, toName, file)
        End Sub
    End Class

    ''' <summary>
    ''' Returns the column texts of the row whose first column is name; Single throws when no row or
    ''' more than one matches. Columns run name, a count that reads "0" before any task is checked
    ''' and "1" after one is, "Never", size in getInGMK style, and status.
    ''' </summary>
    Private Function row(ByVal editor As ctlProfileEditor, ByVal name As String) As String()
        Return editor.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray
    End Function

    Private Sub selectRow(ByVal editor As ctlProfileEditor, ByVal name As String)
        editor.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).Selected = True
    End Sub

    Private Function checkedTasks(ByVal main As frmMain) As String()
        ' Reads only the top-level nodes of TaskTree, in tree order.
        Return main.TaskTree.Nodes.Cast(Of TreeNode).Where(Function(n) n.Checked).Select(Function(n) n.Text).ToArray
    End Function

    <Fact>
    Public Sub ApplyKeepsTheScheduleAndTheTreeSelectionForTheNextOpeningAndEachProfileItsOwnChecks()
        freshProgram()
        addJunkItems()
        ' Home.prf is written before the main window opens, so its Old logs check is already on
        ' disk.
        Dim home As New IniReader(New ProfileStruct("Home").profilePath)
        home.Write("Home", "Old logs", True)
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Profiles")
        Dim editor As ctlProfileEditor = main.DockPanel.Controls(0)
        Assert.Equal({"Default", "0", "Never", "0 byte", "Active Profile"}, row(editor, "Default"))
        ' Temp files is checked before Apply, so Default is saved with it.
        main.TaskTree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Temp files").Checked = True
        selectRow(editor, "Default")
        editor.NUpDownTime.Value = 2
        editor.CombTType.Text = "Hours"
        editor.ButApply.PerformClick()
        ' After Apply the dock shows ctlShowTip in place of the editor, and the 2 Hours schedule
        ' is the current profile's Interval.
        Assert.IsType(Of ctlShowTip)(main.DockPanel.Controls(0))
        Assert.Equal(New TimeSpan(2, 0, 0), SamHistoryWiper.CurrentProfile.Interval)

        clickToolBar(main.ToolBar1, "Profiles")
        editor = main.DockPanel.Controls(0)
        Assert.Equal("1", row(editor, "Default")(1))
        ' NUpDownTime.Value is a Decimal, hence 2D; the reopened editor shows the applied schedule
        ' again.
        Assert.Equal(2D, editor.NUpDownTime.Value)
        Assert.Equal("Hours", editor.CombTType.Text)

        ' Applying another profile shows its own checks and leaves them in its file.
        selectRow(editor, "Home")
        editor.ButApply.PerformClick()
        Assert.Equal({"Old logs"}, checkedTasks(main))
        ' Temp files is read with a default of True, so False here means Apply wrote an explicit
        ' False rather than leaving the key out.
        Assert.True(home.ReadBoolean("Home", "Old logs", False))
        Assert.False(home.ReadBoolean("Home", "Temp files", True))
        clickToolBar(main.ToolBar1, "Profiles")
        editor = main.DockPanel.Controls(0)
        selectRow(editor, "Default")
        editor.ButApply.PerformClick()
        ' Re-applying Default brings back its own single check.
        Assert.Equal({"Temp files"}, checkedTasks(main))
        main.Close()
    End Sub

    <Fact>
    Public Sub TheCurrentProfileIsStillCurrentAtTheNextStartAfterTheListShowedOthersAndUnderItsNewNameAfterARename()
        freshProgram()
        addJunkItems()
        Dim other As New ProfileStruct("Other")
        Dim ini As New IniReader(other.profilePath)
        ini.Write("Other", "TimeType", "Days")
        ' Default is made current before the window opens; listing Other beside it must not change
        ' that at the next start.
        SamHistoryWiper.CurrentProfile.setProfileName("Default")
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Profiles")
        Dim editor As ctlProfileEditor = main.DockPanel.Controls(0)
        Assert.Equal("Active Profile", row(editor, "Default")(4))
        Assert.Equal("Other Profile", row(editor, "Other")(4))
        main.Close()
        Assert.Equal("Default", SamHistoryWiper.loadCurrentProfile().profileName)

        main = showMainWindow()
        clickToolBar(main.ToolBar1, "Profiles")
        editor = main.DockPanel.Controls(0)
        selectRow(editor, "Default")
        ' The queued OK with "Main" answers the rename prompt raised by TlbRename.
        answerDialog(DialogResult.OK, "Main")
        editor.TlbRename.PerformClick()
        Assert.Equal("Profile renamed", row(editor, "Main")(4))
        main.TaskTree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Old logs").Checked = True
        editor.ButApply.PerformClick()
        Assert.Equal({"Old logs"}, checkedTasks(main))
        ' The checks land in Main.prf under section Main, and Default.prf no longer exists, so the
        ' rename moved the file.
        Assert.True(New IniReader(New ProfileStruct("Main").profilePath).ReadBoolean("Main", "Old logs", False))
        Assert.False(File.Exists(New ProfileStruct("Default").profilePath))
        main.Close()
        ' The next start loads the profile under its new name.
        Assert.Equal("Main", SamHistoryWiper.loadCurrentProfile().profileName)
    End Sub

    <Fact>
    Public Sub ANewProfileCopiesTheCurrentOneAndARenameMovesItsSection()
        freshProgram()
        Dim current As ProfileStruct = SamHistoryWiper.CurrentProfile
        Dim ini As New IniReader(current.profilePath)
        ' Values are written as strings; ReadBoolean reads "True" back as True.
        ini.Write("Default", "Temp files", "True")
        ini.Write("Default", "TimeType", "Days")
        Dim work As New ProfileStruct("Work")
        Assert.Equal(Path.Combine(SamHistoryWiper.Repository, "profile\Work.prf"), work.profilePath)
        Dim editor As New Editor
        editor.copy(current, work)
        Dim copied As New IniReader(work.profilePath)
        ' The copy rewrites the section header from Default to Work and keeps its keys.
        Assert.Equal("Days", copied.ReadString("Work", "TimeType"))
        Assert.True(copied.ReadBoolean("Work", "Temp files"))
        editor.rename("Work", "Home", work.profilePath)
        ' Only Home is left as a section, so the rename drops the Work header rather than adding a
        ' second one.
        Assert.Equal(New Object() {"Home"}, copied.GetSectionNames.ToArray)
        Assert.Equal("Days", copied.ReadString("Home", "TimeType"))
    End Sub

    <Fact>
    Public Sub AddAndRenameAskAgainForATakenNameAndTheNewNameIsTheProfile()
        freshProgram()
        Call New IniReader(SamHistoryWiper.CurrentProfile.profilePath).Write("Default", "Temp files", "True")
        Dim editor As New ctlProfileEditor
        editor.setProfilePath(SamHistoryWiper.CurrentProfile)
        Dim frm As Form = showInForm(editor)
        ' The answers are used one per dialog in order, so Add is offered Default first and only
        ' ends up with Home.
        answerDialogs(DialogResult.OK, "Default", "", "Home", "")
        editor.TlbAdd.PerformClick()
        ' The current file still holds only Default, so Add wrote the copy to Home.prf alone.
        Assert.Equal(New Object() {"Default"}, New IniReader(SamHistoryWiper.CurrentProfile.profilePath).GetSectionNames.ToArray)
        Assert.True(New IniReader(New ProfileStruct("Home").profilePath).ReadBoolean("Home", "Temp files"))
        Assert.Equal("1", row(editor, "Home")(1))
        ' The new name stands in the profile list, so Delete finds its file.
        selectRow(editor, "Home")
        ' OK answers the delete confirmation.
        answerDialog(DialogResult.OK)
        editor.TblDelete.PerformClick()
        Assert.False(File.Exists(New ProfileStruct("Home").profilePath))

        ' Work.prf is written while the editor is open, and a new editor is built so that its list
        ' reads the file.
        Call New IniReader(New ProfileStruct("Work").profilePath).Write("Work", "Temp files", "False")
        frm.Close()
        editor = New ctlProfileEditor
        editor.setProfilePath(SamHistoryWiper.CurrentProfile)
        frm = showInForm(editor)
        selectRow(editor, "Work")
        ' Default is offered twice before Office; each taken name leads to another prompt.
        answerDialogs(DialogResult.OK, "Default", "", "Default", "", "Office")
        editor.TlbRename.PerformClick()
        Assert.Equal("Profile renamed", row(editor, "Office")(4))
        ' The current profile's file survives the refused renames.
        Assert.True(File.Exists(SamHistoryWiper.CurrentProfile.profilePath))
        frm.Close()

        ' With no profile file at all, Delete says there is only one profile.
        File.Delete(New ProfileStruct("Office").profilePath)
        ' Both remaining profile files are removed before a fresh editor lists them.
        File.Delete(SamHistoryWiper.CurrentProfile.profilePath)
        editor = New ctlProfileEditor
        editor.setProfilePath(SamHistoryWiper.CurrentProfile)
        frm = showInForm(editor)
        ' Only an OK answer is queued, for the message Delete shows.
        answerDialog(DialogResult.OK)
        editor.TblDelete.PerformClick()
        frm.Close()
    End Sub
End Class
