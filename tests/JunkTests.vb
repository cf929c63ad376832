Imports ObvaZo.Org.Mentalis.Files
Imports ObvaZo.vbAccelerator.Components.Controls

''' <summary>
''' IniReader keeps section and key names case-insensitive and leaves lines it does not touch as
''' they were.
''' </summary>
Public Class IniReaderTests
    <Fact>
    Public Sub NamesMatchWithoutCaseAndAMissingFileReadsAsEmpty()
        ' The file sits in a subfolder that does not exist yet, so the first Write has to create
        ' the folder as well as the file.
        Dim file As String = Path.Combine(newFolder(), "sub", "a.ini")
        Dim ini As New IniReader(file)
        ' Before any write, a read returns the given default and both listings are empty.
        Assert.Equal("none", ini.ReadString("Item", "IncludeSubFolders", "none"))
        Assert.Empty(ini.GetSectionNames())
        Assert.Empty(ini.getAllKeys("Item"))
        ini.Write("Item", "IncludeSubfolders", True)
        Assert.True(IO.File.Exists(file))
        ' Section ITEM and key IncludeSubFolders find the entry written as Item/IncludeSubfolders,
        ' because matching ignores case.
        Assert.True(ini.ReadBoolean("ITEM", "IncludeSubFolders", False))
        ' A write in another letter case updates the existing entry and keeps its first spelling,
        ' so getAllKeys still lists only IncludeSubfolders.
        ini.Write("item", "includesubfolders", False)
        Assert.Equal(New Object() {"IncludeSubfolders"}, ini.getAllKeys("Item").ToArray)
        ' A fresh reader on the same file sees False, which proves the value reached the disk.
        Assert.False(New IniReader(file).ReadBoolean("Item", "IncludeSubFolders", True))
    End Sub

    <Fact>
    Public Sub WritesKeepOtherLinesAndDeleteSectionRemovesOnlyItsOwn()
        Dim file As String = Path.Combine(newFolder(), "win.ini")
        ' The file has a comment before any section, a blank line and existing keys, so the test
        ' can check what each write keeps.
        IO.File.WriteAllLines(file, {"; comment", "[windows]", "load=a.exe b.exe", "", "[Mail]", "MAPI=1"})
        Dim ini As New IniReader(file)
        ' Setting Section sends the two-argument Write below into [windows].
        ini.Section = "windows"
        ini.Write("run", "c.exe")
        ' Count joins [Mail] after MAPI. [New] does not exist yet, so it is appended at the end of
        ' the file.
        ini.Write("Mail", "Count", 3)
        ini.Write("New", "TimeStamp", 2.5)
        ' Sections are listed in file order, with the new one last.
        Assert.Equal(New Object() {"windows", "Mail", "New"}, ini.GetSectionNames.ToArray)
        Assert.Equal(New Object() {"load", "run"}, ini.getAllKeys("windows").ToArray)
        ' Numbers are stored as text and parsed back, and section and key lookups ignore case.
        Assert.Equal(3, ini.ReadInteger("mail", "count", 0))
        Assert.Equal(2.5, ini.ReadDouble("New", "TimeStamp", 0))
        ' The section is found regardless of case. Its header, both keys and the blank line after
        ' them go, while the leading comment and the other sections stay.
        ini.DeleteSection("WINDOWS")
        Assert.Equal({"; comment", "[Mail]", "MAPI=1", "Count=3", "[New]", "TimeStamp=2.5"}, IO.File.ReadAllLines(file))
    End Sub
End Class

Public Class JunkItemTests
    ''' <summary>
    ''' Opens the junk editor's handler to the test, as the popup editor reaches it.
    ''' </summary>
    Private Class JunkManager
        Inherits ctlWasteFolder
        Public Sub apply(ByVal editor As ctlWasteConfigInput)
            ' Apply raises ItemClicked, so the handler has to be attached before the click; the
            ' handler then adds or updates the row and dispatches it.
            AddHandler editor.ItemClicked, AddressOf handleItemClicked
            editor.butApply.PerformClick()
        End Sub
    End Class

    <Fact>
    Public Sub FirstRunSeedsTheDefaultFilters()
        ' freshProgram returns the repository folder, which is where prvWstList.dat lives.
        Dim dir As String = freshProgram()
        Dim junk As New ctlWasteFolder
        Dim frm As Form = showInForm(junk)
        ' On the first show 25 default filters are seeded, with *.tmp first, and *.tmp is written
        ' to the Filters section as Filter 0.
        Assert.Equal("*.tmp", junk.cmbFilterList.Items(0))
        Assert.Equal(25, junk.cmbFilterList.Items.Count)
        Assert.Equal("*.tmp", New IniReader(Path.Combine(dir, "prvWstList.dat")).ReadString("Filters", "Filter 0"))
        frm.Close()
        ' A second manager loads the saved list: it still has 25 items, and the combo's text after
        ' this load is *.tx?.
        junk = New ctlWasteFolder
        frm = showInForm(junk)
        Assert.Equal(25, junk.cmbFilterList.Items.Count)
        Assert.Equal("*.tx?", junk.cmbFilterList.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub EditorAppliesANewItemThenAnEditAndTheItemSurvivesARestart()
        freshProgram()
        Dim junk As New JunkManager
        Dim frm As Form = showInForm(junk)
        Dim dispatched As New List(Of Hashtable)
        ' Records each Hashtable the manager raises, in order: first for the add, then for the
        ' edit.
        AddHandler junk.DataDispatched, Sub(s As Object, e As Object) dispatched.Add(e)

        Dim editor As New ctlWasteConfigInput(New List(Of String) From {"*.tmp", "*.log"})
        ' The editor is hosted in a shown popup, and Apply closes and disposes that popup.
        Dim popup As New frmPopup
        popup.addCleanControl(editor)
        popup.Show()
        editor.txtTitle.Text = "Temp files"
        ' The item's folder is taken from the link's Tag, as the row's second column shows.
        editor.LnkFolder.Tag = "/tmp/junk"
        editor.CmbFilters.Text = "*.log"
        ' NumUpDown2 holds an age in days; 3 comes back after the restart as a FileTimeStamp of
        ' three days.
        editor.NumUpDown2.Value = 3
        editor.ChkUseShredder.Checked = True
        junk.apply(editor)
        Assert.True(popup.IsDisposed)
        Dim item As ListViewItem = junk.CtlListview1.Items(0)
        ' Row text in column order: title, folder, filter, an empty column, then the checkbox
        ' states written as text.
        Assert.Equal({"Temp files", "/tmp/junk", "*.log", "", "False", "True"}, item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(i) i.Text).ToArray)
        ' The row's Tag holds the WasteItem, and its id ties the row to the spec that was
        ' dispatched.
        Dim w As WasteItem = item.Tag
        ' A new item is dispatched with an empty actionid and keyed by its title, and the spec
        ' carries the item's id.
        Assert.Equal("", dispatched(0)("actionid"))
        Assert.Equal(w.id, CType(dispatched(0)("Temp files"), CleanupDataSpec).id)

        ' This constructor fills the editor from an existing item, as the title and the day count
        ' show.
        Dim edit As New ctlWasteConfigInput(w, New List(Of String) From {"*.tmp", "*.log"})
        showInForm(edit)
        Assert.Equal("Temp files", edit.txtTitle.Text)
        ' 3D is a Decimal literal, which is the type NumericUpDown.Value uses.
        Assert.Equal(3D, edit.NumUpDown2.Value)
        edit.txtTitle.Text = "Old temp files"
        ' Applying an edit updates the same row instead of adding one, and dispatches with
        ' actionid edit.
        junk.apply(edit)
        Assert.Equal(1, junk.CtlListview1.Items.Count)
        Assert.Equal("Old temp files", junk.CtlListview1.Items(0).Text)
        Assert.Equal("edit", dispatched(1)("actionid"))

        ' Once the tool has closed, a new manager's getTable reads the items back from disk keyed
        ' by title, and the renamed item keeps its id.
        junk.closeRequested()
        frm.Close()
        Dim table As Hashtable = New ctlWasteFolder().getTable()
        Dim spec As CleanupDataSpec = table("Old temp files")
        Assert.Equal(w.id, spec.id)
        Assert.Equal("/tmp/junk", spec.PathList(0))
        Assert.Equal(TimeSpan.FromDays(3), spec.FileTimeStamp)
        Assert.True(spec.useShredder)

        ' The Windows folder in other letter case, with subfolders and *.*, is refused.
        Dim windir As String = Path.Combine(newFolder(), "Windows")
        ' windir is set for this process to a folder the test owns, so the editor's check compares
        ' against that folder.
        Environment.SetEnvironmentVariable("windir", windir)
        Dim risky As New ctlWasteConfigInput(New List(Of String) From {"*.*", "*.log"})
        frm = showInForm(risky)
        ' The link text in upper case still matches windir.
        risky.LnkFolder.Text = windir.ToUpper
        risky.CmbFilters.Text = "*.*"
        answerDialog(DialogResult.OK)
        risky.chkIncludeSubFolders.Checked = True
        ' After the warning, the filter falls back from *.* to the other choice in the list,
        ' *.log.
        Assert.Equal("*.log", risky.CmbFilters.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AFolderListKeepsEveryEntry()
        Environment.SetEnvironmentVariable("JUNKDIR", "/data/junk")
        Dim spec As New CleanupDataSpec
        ' Entries are split on |, and %JUNKDIR% is expanded from the variable set above; both
        ' entries stay, in order.
        spec.setFolderList("/var/tmp|%JUNKDIR%")
        Assert.Equal({"/var/tmp", "/data/junk"}, spec.PathList.ToArray)
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheItemsSectionAndDispatchesItsTitle()
        freshProgram()
        ' Showing and closing a manager once seeds the data file before addJunkItems writes items
        ' into it.
        showInForm(New ctlWasteFolder).Close()
        Dim ini As IniReader = addJunkItems()
        ' Adds a second section titled Temp files next to id1's, so two rows carry that title.
        ini.Write("id3", "Title", "Temp files")
        Dim junk As New ctlWasteFolder
        Dim frm As Form = showInForm(junk)
        Dim dispatched As Hashtable = Nothing
        AddHandler junk.DataDispatched, Sub(s As Object, e As Object) dispatched = e
        For Each item As ListViewItem In junk.CtlListview1.Items
            ' Only rows titled Temp files are selected, which here means both of them.
            item.Selected = item.Text = "Temp files"
        Next
        junk.tlbRemoveFolder.PerformClick()
        ' The dispatch carries actionid remove and the removed title as a key; both sections with
        ' that title are deleted, leaving id2's Old logs.
        Assert.Equal("remove", dispatched("actionid"))
        Assert.True(dispatched.ContainsKey("Temp files"))
        Assert.Equal(New Object() {"Filters", "id2"}, ini.GetSectionNames.ToArray)
        Assert.Equal({"Old logs"}, junk.CtlListview1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Titles are sorted so the assertions do not depend on node order.
    ''' </summary>
    Private Function taskTitles(ByVal main As frmMain) As String()
        Return main.TaskTree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(t) t).ToArray
    End Function

    <Fact>
    Public Sub TheTaskNodesEditOpensTheOpenJunkManagersEditorAndAfterSaveTheTreeHoldsTheFilesTitles()
        freshProgram()
        showInForm(New ctlWasteFolder).Close()
        Dim ini As IniReader = addJunkItems()
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Junk Items")
        Dim junk As ctlWasteFolder = main.DockPanel.Controls(0)
        ' Single fails the test if the title is not unique.
        Dim temp As ListViewItem = junk.CtlListview1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Temp files")
        temp.Selected = True
        ' The first item of the task node's context menu opens the docked manager's editor in a
        ' popup owned by the main window.
        main.TaskTree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Temp files").ContextMenu.MenuItems(0).PerformClick()
        ' DoEvents lets the popup show before the test looks for it among the open forms.
        Application.DoEvents()
        Dim editor As ctlWasteConfigInput = Application.OpenForms.OfType(Of frmPopup).Single(Function(f) f.Owner Is main).Controls(0)
        Assert.Equal("Temp files", editor.txtTitle.Text)
        editor.txtTitle.Text = "Old temp files"
        editor.butApply.PerformClick()
        ' Apply renames the existing row in place, and the task tree follows with the new title.
        Assert.Equal("Old temp files", temp.Text)
        Assert.Equal({"Old logs", "Old temp files"}, taskTitles(main))

        ' Temp is deselected so that Remove takes only Old logs.
        temp.Selected = False
        junk.CtlListview1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Old logs").Selected = True
        junk.tlbRemoveFolder.PerformClick()
        answerDialog(DialogResult.OK)
        ' After Save, the tree holds only the saved titles. In the file, id2 is gone and id1
        ' carries the new title.
        junk.tlbSave.PerformClick()
        Assert.Equal({"Old temp files"}, taskTitles(main))
        Assert.Equal(New Object() {"Filters", "id1"}, ini.GetSectionNames.ToArray)
        Assert.Equal("Old temp files", ini.ReadString("id1", "Title"))
        main.Close()
    End Sub
End Class

Public Class PopupTests
    <Fact>
    Public Sub PopupClosesWhenTheUserClicksInItsOwnerButNotInItself()
        Dim owner As New Form
        owner.Show()
        Dim popup As New frmPopup
        ' Any control will do as content; it supplies a child window to click in.
        popup.addCleanControl(New ctlShreddrerPanel)
        Dim helper As New PopupWindowHelper
        Dim closed As Form = Nothing
        AddHandler helper.PopupClosed, Sub(s As Object, e As PopupClosedEventArgs) closed = e.Popup
        helper.ShowPopup(owner, popup, New Point(40, 50))
        Assert.Equal(New Point(40, 50), popup.Location)
        ' &H201 is WM_LBUTTONDOWN. A click on the popup's own child window leaves the popup open.
        Dim click As Message = Message.Create(popup.Controls(0).Handle, &H201, IntPtr.Zero, IntPtr.Zero)
        helper.PreFilterMessage(click)
        Assert.True(popup.Visible)
        ' The same click on the owner's window closes the popup, and PopupClosed then names it.
        click = Message.Create(owner.Handle, &H201, IntPtr.Zero, IntPtr.Zero)
        helper.PreFilterMessage(click)
        Assert.True(waitFor(Function() closed Is popup))
        owner.Close()
    End Sub
End Class
