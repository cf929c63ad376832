' A dockable panel that manages user-defined cleanup entries, each a folder plus one file filter,
' and keeps them in one INI file in the repository folder. That file holds a "Filters" section for
' the filter combo and one section per entry, named by the entry's id; Load reads both into the
' combo, the list view and the title-keyed table ht. Entries are added or edited through a popup
' input control whose ItemClicked event feeds handleItemClicked. Additions, edits and removals go
' to the parent through DataDispatched as a Hashtable carrying an "actionid" key, while SaveData
' writes the list view back to the file on Save and on closing.
Imports System.IO
Imports ObvaZo.Org.Mentalis.Files
Imports ObvaZo.vbAccelerator.Components.Controls
Public Class ctlWasteFolder
    Implements iDockable
    Event DataDispatched(ByVal sender As Object, ByVal Message As Object) Implements iDockable.DataDispatched
    ''' <summary>
    ''' Read once when the control is created, and wasteConfig is built from it right after, so
    ''' later changes to SamHistoryWiper.Repository do not move the file.
    ''' </summary>
    Protected repository As String = SamHistoryWiper.Repository
    ''' <summary>
    ''' One INI file shared by the filter list and every entry section; each method that touches it
    ''' opens a fresh IniReader instead of reusing ini.
    ''' </summary>
    Private wasteConfig As String = Path.Combine(repository, "prvWstList.dat")
    Private ini As IniReader
    ''' <summary>
    ''' Maps entry title to its CleanupDataSpec, and the first entry read with a given title wins.
    ''' It is set in Load and rebuilt by getTable; SaveData and getNodes rely on it not being
    ''' Nothing.
    ''' </summary>
    Private ht As Hashtable
    Private needSave As Boolean = False

    ''' <summary>
    ''' Created on first use by the add or edit popup and reused for every later popup.
    ''' </summary>
    Private WithEvents popupHelper As ObvaZo.vbAccelerator.Components.Controls.PopupWindowHelper = Nothing
    ''' <summary>
    ''' With no config file yet, seeds the combo with built-in patterns and writes them at once, so
    ''' the next load takes the other branch and reads them from the file.
    ''' </summary>
    Protected Sub initializeFilterCombo()
        cmbFilterList.Items.Clear()
        If File.Exists(wasteConfig) = False Then
            With cmbFilterList
                .Items.Add("*.tmp")
                .Items.Add("*.log")
                .Items.Add("*.txt")
                .Items.Add("*.chk")
                .Items.Add("*.tx?")
                .Items.Add("*.bak")
                .Items.Add("*.old")
                .Items.Add("*.back")
                .Items.Add("*.Bk!")
                .Items.Add("*.BK$")
                .Items.Add("*.BK1")
                .Items.Add("*.BK2")
                .Items.Add("*.BK3")
                .Items.Add("*.BK4")
                .Items.Add("*.BK5")
                .Items.Add("*.BK6")
                .Items.Add("*.BK7")
                .Items.Add("*.BK8")
                .Items.Add("*.BK9")
                .Items.Add("*.BKP")
                .Items.Add("*.BKS")
                .Items.Add("*.BLK")
                .Items.Add("*.BK$")
                .Items.Add("*.TJF")
                .Items.Add("*.tmp$")
            End With
            saveFilterListFromCombo()
        Else
            loadFilterListToCombo()
        End If
    End Sub
    ''' <summary>
    ''' Reads keys "Filter 0", "Filter 1" and so on from the Filters section until the first empty
    ''' value, or after mx+1 keys (301 by default). Str puts a leading space before a non-negative
    ''' number, so i = 3 gives "Filter 3" with a space, the same form saveFilterListFromCombo
    ''' writes.
    ''' </summary>
    Private Sub loadFilterListToCombo(Optional ByVal mx As Int16 = 300)
        ini = New IniReader(wasteConfig)
        Dim filter As String = ""
        Dim i As Int16
        Dim ky As String = ""
        For i = 0 To mx
            ky = "Filter" & Str(i)
            filter = ini.ReadString("Filters", ky, "")
            If filter = "" Then Exit For
            cmbFilterList.Items.Add(filter)
        Next
        ' Assumes at least five filters were read, since it selects the fifth entry.
        cmbFilterList.SelectedIndex = 4
    End Sub
    ''' <summary>
    ''' Writes the combo entries in order under keys numbered from 0, in the same "Filter n" form
    ''' that loadFilterListToCombo reads back.
    ''' </summary>
    Private Sub saveFilterListFromCombo()
        ini = New IniReader(wasteConfig)
        Dim ky As String = ""
        Dim i As Int16 = 0
        For Each s As String In Me.cmbFilterList.Items
            ky = "Filter" & Str(i)
            i = i + 1
            ini.Write("Filters", ky, s)
        Next
    End Sub
    ''' <summary>
    ''' Raised by closeRequested, the Exit button and the Save button; persists both the filter list
    ''' and the entries.
    ''' </summary>
    Private Sub ctlWasteFolder_closing(ByVal sender As Object, ByVal obj As Object) Handles Me.closing
        saveFilterListFromCombo()
        SaveData()
    End Sub
    ''' <summary>
    ''' Order matters: initializeFilterCombo may create the file with only a Filters section, so on
    ''' first run the entry scan below finds nothing.
    ''' </summary>
    Private Sub ctlWasteFolder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initializeFilterCombo()
        ht = New Hashtable

        ini = New IniReader(wasteConfig)
        Dim key As String
        Dim sections As ArrayList = ini.GetSectionNames()
        ' Every remaining section is treated as an entry whose section name is its id.
        If sections.Contains("Filters") Then sections.Remove("Filters")
        Dim tlt As String
        Dim cds As CleanupDataSpec
        Dim ts As Double
        For Each key In sections
            tlt = ini.ReadString(key, "Title", "")
            'has to have title
            If tlt <> "" Then
                Dim li As New ListViewItem(tlt)
                Dim w As New WasteItem

                w.id = key
                w.title = tlt
                w.folder = ini.ReadString(key, "Folder", "no folder")
                w.filter = ini.ReadString(key, "Filter", "no filter")
                w.description = ini.ReadString(key, "Description", "n/a")
                ' TimeStamp is stored as a count of days, because SaveData writes TotalDays. The
                ' default 0 for a missing key leaves FileTimeStamp unset, and a stored 7.5 is
                ' handed to TimeSpanUtility with unit "day".
                ts = ini.readDouble(key, "TimeStamp", 0.0)
                If ts > 0 Then
                    w.FileTimeStamp = New TimeSpanUtility(ts, "day").getTimeSpan
                End If
                w.useShredder = ini.ReadBoolean(key, "useShredder", False)
                w.includeSubFolders = ini.ReadBoolean(key, "IncludeSubFolders", False)

                ' This subitem order (folder, filter, description, subfolder flag, shredder flag)
                ' is what indices 1 to 5 in handleItemClicked rely on.
                li.SubItems.Add(w.folder)
                li.SubItems.Add(w.filter)
                li.SubItems.Add(w.description)
                li.SubItems.Add(w.includeSubFolders)
                li.SubItems.Add(w.useShredder)
                ' The WasteItem in Tag is what SaveData, editing and removal read; the row text is
                ' only display.
                li.Tag = w
                CtlListview1.Items.Add(li)

                '' populating hashtable
                cds = New CleanupDataSpec
                ' This spec copies id, title, path, filter, description and timestamp; the two
                ' flags are copied in getTable and convertWasteItemToCleanUpItem.
                cds.id = w.id
                cds.Title = tlt
                cds.PathList.Add(w.folder)
                cds.FilterList.Add(w.filter)
                cds.Description = w.description
                cds.FileTimeStamp = w.FileTimeStamp
                ' Entries sharing a title all appear in the list view, but ht keeps only the first
                ' one read.
                If Not (ht.ContainsKey(cds.Title)) Then
                    ht.Add(cds.Title, cds)
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Rebuilds ht straight from the file, independent of the list view, and replaces the field, so
    ''' later getNodes and SaveData calls use this table. Rows not yet saved are not in it.
    ''' </summary>
    Function getTable() As Hashtable
        ht = New Hashtable

        ini = New IniReader(wasteConfig)
        Dim key As String
        Dim sections As ArrayList = ini.GetSectionNames()
        If sections.Contains("Filters") Then sections.Remove("Filters")
        Dim cds As CleanupDataSpec
        Dim tlt As String
        For Each key In sections
            tlt = ini.ReadString(key, "Title", "")
            'has to have title
            If tlt <> "" Then
                cds = New CleanupDataSpec
                cds.id = key
                cds.PathList.Add(ini.ReadString(key, "Folder", "no folder"))
                cds.FilterList.Add(ini.ReadString(key, "Filter", "no filter"))
                cds.Description = ini.ReadString(key, "Description", "n/a")

                cds.Title = tlt
                Dim ts As Double
                ts = ini.readDouble(key, "TimeStamp", 0.0)
                If ts > 0 Then
                    cds.FileTimeStamp = New TimeSpanUtility(ts, "day").getTimeSpan
                End If

                cds.useShredder = ini.ReadBoolean(key, "useShredder", False)
                cds.includeSubFolders = ini.ReadBoolean(key, "IncludeSubFolders", False)

                If Not (ht.ContainsKey(cds.Title)) Then
                    ht.Add(cds.Title, cds)
                End If
            End If
        Next
        Return ht
    End Function
    ''' <summary>
    ''' Raising closing runs ctlWasteFolder_closing in this class, so a host's close request saves
    ''' the filters and entries.
    ''' </summary>
    Public Sub closeRequested() Implements iDockable.closeRequested
        RaiseEvent closing(Me, Nothing)
    End Sub
    Public Event closing(ByVal sender As Object, ByVal obj As Object) Implements iDockable.closing
    Public Event DockRequested(ByVal sender As Object, ByVal e As EventArgs) Implements iDockable.DockRequested
    Public Function getTitle() As String Implements iDockable.getTitle
        Return "Application Junk Management"
    End Function

    Public Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) Implements iDockable.setEnableStateOfDockButton

    End Sub

    Public Event UnDockRequested(ByVal sender As Object, ByVal e As Object) Implements iDockable.UnDockRequested

    Private Sub TlbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbExit.Click
        RaiseEvent closing(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Duplicate check uses string equality, so "*.TMP" and "*.tmp" can both be added. New filters
    ''' reach the file only when saveFilterListFromCombo runs on closing.
    ''' </summary>
    Private Sub ButAddFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButAddFilter.Click
        Dim s As String
        s = InputBox("Please enter a new filter to add to the filter list. example: *.ext", "Add to filter list", "*.tmp")
        If s <> "" Then
            If Me.cmbFilterList.Items.Contains(s) = False Then
                Me.cmbFilterList.Items.Add(s)
            Else
                MsgBox("Filter " & s & " is already on the list")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The parameter ht hides the field of the same name. "edit" rewrites the row whose WasteItem
    ''' has the same id; any other value, including a missing "actiontype", appends a new row.
    ''' Either way the parent gets a Hashtable with "actionid" and the entry's title mapped to its
    ''' spec, while the field ht and the file change only when SaveData runs.
    ''' </summary>
    Protected Sub handleItemClicked(ByVal sender As Object, ByVal ht As Hashtable)
        '' the package is a Hashtable: {"wasteitem",w} , {"actiontype",...}
        If ht.ContainsKey("wasteitem") Then
            Dim w As WasteItem = ht.Item("wasteitem")

            ' A "wasteitem" key holding Nothing ends here without any dispatch.
            If IsNothing(w) Then Exit Sub
            Dim actionid As String = ""
            If ht.ContainsKey("actiontype") Then
                actionid = ht.Item("actiontype")
            End If
            Select Case actionid
                Case "edit"
                    With CtlListview1
                        Dim li As ListViewItem
                        For Each li In .Items
                            If IsNothing(li.Tag) = False Then
                                If TypeOf li.Tag Is WasteItem Then
                                    Dim w2 As WasteItem = li.Tag
                                    ' Matched by id, not title, so a renamed entry keeps its row.
                                    ' If no row matches, the list is unchanged but the dispatch
                                    ' below still goes out.
                                    If w.id = w2.id Then
                                        li.Text = w.title
                                        li.SubItems(1).Text = w.folder
                                        li.SubItems(2).Text = w.filter
                                        li.SubItems(3).Text = w.description
                                        li.SubItems(4).Text = w.includeSubFolders
                                        li.SubItems(5).Text = w.useShredder
                                        li.Tag = w
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End With
                Case Else
                    Dim li As New ListViewItem(w.title)
                    li.SubItems.Add(w.folder)
                    li.SubItems.Add(w.filter)
                    li.SubItems.Add(w.description)
                    li.SubItems.Add(w.includeSubFolders)
                    li.SubItems.Add(w.useShredder)
                    li.Tag = w
                    Me.CtlListview1.Items.Add(li)
            End Select

            '' propagate the change to the parent
            Dim htp As New Hashtable
            htp.Add("actionid", actionid)
            ' The parent finds the action under the fixed key "actionid" and the entry under its
            ' title.
            htp.Add(w.title, convertWasteItemToCleanUpItem(w))
            RaiseEvent DataDispatched(Me, htp)
        End If
    End Sub
    ''' <summary>
    ''' Copies the current filters so the input control can offer them; each popup gets a fresh
    ''' control wired to handleItemClicked.
    ''' </summary>
    Private Sub tlbAddFolder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tlbAddFolder.MouseUp
        Dim frm As New frmPopup
        Dim filterlist As New List(Of String)
        For Each s As String In cmbFilterList.Items
            filterlist.Add(s)
        Next
        If IsNothing(popupHelper) Then
            popupHelper = New PopupWindowHelper
        End If
        Dim ctl As New ctlWasteConfigInput(filterlist)
        frm.addCleanControl(ctl)

        AddHandler ctl.ItemClicked, AddressOf handleItemClicked

        ' Converts the mouse position inside the tool strip to screen coordinates and shows the
        ' popup there, 9 pixels lower.
        popupHelper.ShowPopup(Me.ParentForm, frm, New Point(ToolStrip1.RectangleToScreen(New Rectangle(e.X, e.Y, tlbAddFolder.Width, tlbAddFolder.Height)).X, ToolStrip1.RectangleToScreen(New Rectangle(e.X, e.Y, tlbAddFolder.Width, tlbAddFolder.Height)).Y + 9))

    End Sub
    '' subscribed to popupHelper 
    Private Sub popupHelper_PopupClosed(ByVal sender As Object, ByVal e As PopupClosedEventArgs) _
   Handles popupHelper.PopupClosed

    End Sub
    Private Sub CtlListview1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CtlListview1.MouseDoubleClick
        EditSelectedItems()
    End Sub
    ''' <summary>
    ''' Each selected row holding a WasteItem gets its own input control, prefilled with that item
    ''' and added to the one frmPopup, followed by another ShowPopup call. The popup sits at the
    ''' list view's bounds converted to screen coordinates, 1 pixel down.
    ''' </summary>
    Protected Sub EditSelectedItems()
        Dim frm As New frmPopup
        Dim filterlist As New List(Of String)
        For Each s As String In cmbFilterList.Items
            filterlist.Add(s)
        Next
        If IsNothing(popupHelper) Then
            popupHelper = New PopupWindowHelper
        End If
        Dim w As WasteItem = Nothing
        For Each li As ListViewItem In CtlListview1.SelectedItems
            If IsNothing(li.Tag) = False Then
                If TypeOf li.Tag Is WasteItem Then
                    w = li.Tag
                    Dim ctl As New ctlWasteConfigInput(w, filterlist)
                    frm.addCleanControl(ctl)
                    ctl.Refresh()
                    AddHandler ctl.ItemClicked, AddressOf handleItemClicked
                    popupHelper.ShowPopup(Me.ParentForm, frm, New Point(CtlListview1.RectangleToScreen(New Rectangle(Me.CtlListview1.Left, Me.CtlListview1.Top, Me.CtlListview1.Width, Me.CtlListview1.Height)).X, CtlListview1.RectangleToScreen(New Rectangle(Me.CtlListview1.Left, Me.CtlListview1.Top, Me.CtlListview1.Width, Me.CtlListview1.Height)).Y + 1))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' SaveData refreshes ht first. With any entries, closing is raised carrying ht, which also
    ''' runs ctlWasteFolder_closing and writes the filters and entries a second time.
    ''' </summary>
    Private Sub tlbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbSave.Click
        SaveData()
        If Me.ht.Count > 0 Then
            RaiseEvent closing(Me, ht)
            MsgBox("User Defined Cleanup Item list saved.")
        End If
    End Sub
    ''' <summary>
    ''' Writes one section per row, named by the WasteItem id, and adds the row's spec to ht only if
    ''' its title is new, so specs already in ht are not replaced. A failure on one row is swallowed
    ''' and the loop goes on to the next row.
    ''' </summary>
    Protected Sub SaveData()
        ini = New IniReader(wasteConfig)
        Dim cds As CleanupDataSpec
        Dim w As WasteItem
        For Each li As ListViewItem In Me.CtlListview1.Items
            If IsNothing(li.Tag) = False Then
                Try
                    If TypeOf (li.Tag) Is WasteItem Then
                        w = li.Tag
                        cds = New CleanupDataSpec
                        cds.Title = w.title
                        cds.PathList.Add(w.folder)
                        cds.FilterList.Add(w.filter)
                        cds.isFolder = True
                        cds.Description = w.description
                        cds.id = w.id
                        '' populate the ini
                        ini.Write(w.id, "Title", w.title)
                        ini.Write(w.id, "Folder", w.folder)
                        ini.Write(w.id, "Filter", w.filter)
                        ini.Write(w.id, "Description", w.description)
                        ' Without a stamp the TimeStamp key is not written, and any earlier value
                        ' in that section is left as it was.
                        If IsNothing(w.FileTimeStamp) = False Then
                            ini.Write(w.id, "TimeStamp", w.FileTimeStamp.TotalDays)
                        End If

                        ini.Write(w.id, "IncludeSubfolders", w.includeSubFolders)
                        ini.Write(w.id, "useShredder", w.useShredder)

                        If Not ht.ContainsKey(cds.Title) Then ht.Add(cds.Title, cds)
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sections are deleted from the file at once, without waiting for Save, and the rows leave the
    ''' list view. The parent gets one Hashtable of title-to-spec pairs plus "actionid" = "remove",
    ''' sent only if at least one entry was collected.
    ''' </summary>
    Private Sub tlbRemoveFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbRemoveFolder.Click
        If Me.CtlListview1.SelectedItems.Count > 0 Then
            ini = New IniReader(wasteConfig)
            Dim _htTobeDeleted As New Hashtable
            Dim w As WasteItem

            For Each li As ListViewItem In CtlListview1.SelectedItems
                If IsNothing(li.Tag) = False Then
                    If TypeOf li.Tag Is WasteItem Then
                        w = li.Tag
                        ini.DeleteSection(w.id)
                        CtlListview1.Items.Remove(li)
                        ''' add to list to report back to parent
                        Dim cud As CleanupDataSpec = convertWasteItemToCleanUpItem(w)
                        If Not IsNothing(cud) Then
                            ' Entries that share a title share one key, as they share one node.
                            _htTobeDeleted(w.title) = cud
                        End If
                    End If
                End If
            Next
            If _htTobeDeleted.Count > 0 Then
                _htTobeDeleted.Add("actionid", "remove")
                RaiseEvent DataDispatched(Me, _htTobeDeleted)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Builds a spec with exactly one path and one filter, both flags included. Nothing in gives
    ''' Nothing out.
    ''' </summary>
    Function convertWasteItemToCleanUpItem(ByVal w As WasteItem) As CleanupDataSpec
        If IsNothing(w) Then Return Nothing

        Dim cds As New CleanupDataSpec
        With cds
            .id = w.id
            .Title = w.title
            .PathList.Add(w.folder)
            .FilterList.Add(w.filter)
            .Description = w.description
            .FileTimeStamp = w.FileTimeStamp
            .includeSubFolders = w.includeSubFolders
            .useShredder = w.useShredder
        End With
        Return cds
    End Function
    ''' <summary>
    ''' Makes one tree node per title in ht, each tagged with its spec, and all nodes share one
    ''' context menu. Its Edit item opens editors for the rows selected in CtlListview1, not for the
    ''' clicked node. Returns Nothing rather than an empty list when ht is empty, and node order
    ''' follows Hashtable enumeration, not insertion.
    ''' </summary>
    Function getNodes(ByVal ImgIndex As Integer, ByVal selImgIndex As Integer) As List(Of TreeNode)
        Dim nc As List(Of TreeNode)
        Dim st As String
        If ht.Count > 0 Then
            nc = New List(Of TreeNode)
            Dim mi As New MenuItem("Edit", New EventHandler(Sub(menuSender As Object, menuArgs As EventArgs) EditSelectedItems()))
            Dim cxMenu As New ContextMenu
            cxMenu.MenuItems.Add(mi)
            For Each st In ht.Keys
                Dim nd As New TreeNode(st, ImgIndex, selImgIndex)
                nd.Tag = ht(st)
                nd.ContextMenu = cxMenu
                nc.Add(nd)
            Next
            Return nc
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Errors raised while opening the editors are swallowed.
    ''' </summary>
    Private Sub tlbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbEdit.Click
        Try
            If Me.CtlListview1.SelectedItems.Count > 0 Then
                EditSelectedItems()
            Else
                MsgBox("Please select at least One item to edit.")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub CtlListview1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtlListview1.SelectedIndexChanged

    End Sub
    Private Sub CtlListview1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

End Class
