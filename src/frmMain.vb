Imports System.IO
Imports ObvaZo.Org.Mentalis.Files

''' <summary>
''' The main window: a toolbar that opens the tools, a dock panel that shows the open one, the
''' clean-task tree and the disk space of the drive that holds Repository.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' The Cookie Manager's keep list, one cookie a line.
    ''' </summary>
    Private cookieListFile As String = Path.Combine(Repository, "cookies.lst")
    ''' <summary>
    ''' The junk-item manager that the clean-task tree is built from; the toolbar opens this same one.
    ''' </summary>
    Private junk As ctlWasteFolder
    ''' <summary>
    ''' The profile whose checks the clean-task tree shows.
    ''' </summary>
    Private treeProfile As ProfileStruct

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = productName
        showTip()
        loadCleanTaskTree()
        showDiskSpace()
    End Sub

    ''' <summary>
    ''' Keeps the current profile's name under AppRegKey for the next start: listing the profiles
    ''' names each of them there.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CurrentProfile.setProfileName(CurrentProfile.profileName)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by their lowercased Text, as in the tools' own toolbars.
        Select Case LCase(e.Button.Text)
            Case "folder space explorer"
                Dim explorer As New SpaceExplorer
                explorer.setAppKey(AppRegKey)
                If TrialMode Then explorer.CallThisAction(AddressOf showTrialMessage)
                openTool(explorer)
            Case "cookie manager"
                Dim cookies As New CookieManager
                cookies.populateCookies()
                AddHandler cookies.ListPostedEvent, AddressOf cookieListPosted
                openTool(cookies)
                ' Read once openTool has closed, and so saved, an open Cookie Manager; the kept
                ' cookies then leave the all-cookies list, as the tool's moves expect.
                cookies.set2ndList(loadCookieList())
                cookies.addCheckItemsTo(cookies.chkCookiesList, cookies.chkSaveCookies)
            Case "startup manager"
                openTool(New WinStartupManager)
            Case "shredder"
                openTool(New CtlShredderMain)
            Case "junk items"
                If TypeOf junk.FindForm() Is FormUndockable Then junk.FindForm().Activate() Else openTool(junk)
            Case "profiles"
                Dim editor As New ctlProfileEditor
                editor.setProfilePath(CurrentProfile)
                openTool(editor)
            Case "undock"
                If Not IsNothing(currentTool()) Then toolUnDockRequested(currentTool(), Nothing)
            Case "register"
                showRegistration()
        End Select
    End Sub

    ''' <summary>
    ''' Closes the docked tool, if any, and docks this one in its place.
    ''' </summary>
    Public Sub openTool(ByVal ctl As Control)
        If Not IsNothing(currentTool()) Then currentTool().closeRequested()
        If ctl IsNot junk Then hookTool(ctl)
        DockPanel.Controls.Clear()
        DockPanel.Controls.Add(ctl)
        ctl.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Hands the tool's events to the main window; the junk manager's once, when it is built.
    ''' </summary>
    Private Sub hookTool(ByVal ctl As Control)
        Dim dockable As iDockable = CType(ctl, iDockable)
        AddHandler dockable.closing, AddressOf toolClosing
        AddHandler dockable.UnDockRequested, AddressOf toolUnDockRequested
        AddHandler dockable.DataDispatched, AddressOf toolDataDispatched
        If TypeOf ctl Is Ievent Then
            Dim ev As Ievent = CType(ctl, Ievent)
            AddHandler ev.eventOccured, AddressOf toolClosing
            AddHandler ev.eventHideToOccured, AddressOf toolClosing
        End If
    End Sub

    ''' <summary>
    ''' The tool docked in the panel, or Nothing while the tip shows.
    ''' </summary>
    Public Function currentTool() As iDockable
        If DockPanel.Controls.Count > 0 AndAlso TypeOf DockPanel.Controls(0) Is iDockable Then Return CType(DockPanel.Controls(0), iDockable)
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes the tool from the dock panel or from its FormUndockable; a tool that is already
    ''' gone is left alone. A keep list that comes with it is saved first, as Save does: not once
    ''' the trial period is over. The junk manager's table is not shown (the tree follows its
    ''' DataDispatched), and the junk manager is kept for the next opening.
    ''' </summary>
    Protected Sub toolClosing(ByVal sender As Object, ByVal e As Object)
        If TypeOf e Is CheckedListBox.ObjectCollection AndAlso Not (TrialMode And isLockDownStarted()) Then saveCookieList(e)
        Dim ctl As Control = TryCast(sender, Control)
        If IsNothing(ctl) OrElse ctl.IsDisposed Then Return
        If DockPanel.Controls.Contains(ctl) Then
            DockPanel.Controls.Remove(ctl)
            showTip()
        ElseIf TypeOf ctl.FindForm() Is FormUndockable Then
            Dim frm As FormUndockable = CType(ctl.FindForm(), FormUndockable)
            frm.removeControl()
            ' The form may be in its own Closing event: it closes once that is over.
            frm.BeginInvoke(New MethodInvoker(AddressOf frm.Close))
        Else
            Return
        End If
        ' The tool may still be in the handler that raised the event.
        If ctl IsNot junk Then Me.BeginInvoke(New MethodInvoker(AddressOf ctl.Dispose))
    End Sub

    ''' <summary>
    ''' Moves the docked tool into a FormUndockable of its own.
    ''' </summary>
    Protected Sub toolUnDockRequested(ByVal sender As Object, ByVal e As Object)
        Dim ctl As Control = TryCast(sender, Control)
        If IsNothing(ctl) OrElse Not DockPanel.Controls.Contains(ctl) Then Return
        DockPanel.Controls.Remove(ctl)
        showTip()
        Dim frm As New FormUndockable
        frm.addControl(ctl, True)
        frm.Show()
    End Sub

    Protected Sub toolDataDispatched(ByVal sender As Object, ByVal e As Object)
        If TypeOf e Is Hashtable Then updateCleanTaskTree(e)
    End Sub

    Protected Sub showTip()
        Dim tip As New ctlShowTip
        tip.LabTitle.Text = "Welcome to " & productName
        tip.LabTipText.Text = "Click a tool on the toolbar to open it here. Undock moves the open tool into a window of its own, and Register shows the registration screen."
        DockPanel.Controls.Clear()
        DockPanel.Controls.Add(tip)
        tip.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Shows the registration splash over this window with its countdown running.
    ''' </summary>
    Public Sub showRegistration()
        Dim splash As New formSplash("", PublisherKey, activationID, "", store)
        splash.Timer1.Enabled = True
        splash.Show(Me)
    End Sub

    Private Sub showTrialMessage(ByVal arg As Object)
        If MsgBox(getTrialMessage(), MsgBoxStyle.YesNo, "Feature available only in purchase version") = MsgBoxResult.Yes Then purchase()
    End Sub

    ''' <summary>
    ''' Capacity, free and used space of the drive (the mount, on Mono) that holds Repository.
    ''' </summary>
    Protected Sub showDiskSpace()
        Dim drv As DriveInfo = Nothing
        For Each d As DriveInfo In DriveInfo.GetDrives()
            If Repository.StartsWith(d.RootDirectory.FullName) AndAlso (IsNothing(drv) OrElse d.Name.Length > drv.Name.Length) Then drv = d
        Next
        If IsNothing(drv) Then Return
        DiskChart.setDiskSpaceInfo(drv.TotalSize, drv.TotalFreeSpace, drv.TotalSize - drv.TotalFreeSpace)
    End Sub

    ''' <summary>
    ''' The junk items as tree nodes, checked as the current profile's section says. The
    ''' profile's file is written the first time, so that the profile editor lists it.
    ''' </summary>
    Protected Sub loadCleanTaskTree()
        junk = New ctlWasteFolder
        hookTool(junk)
        junk.getTable()
        Dim nodes As List(Of TreeNode) = junk.getNodes(0, 0)
        If Not IsNothing(nodes) Then TaskTree.Nodes.AddRange(nodes.ToArray)
        loadTreeChecks(CurrentProfile.profilePath, CurrentProfile.profileName)
        treeProfile = CurrentProfile
        If Not File.Exists(CurrentProfile.profilePath) Then synchCleanTaskTree(CurrentProfile.profilePath, CurrentProfile.profileName)
    End Sub

    ''' <summary>
    ''' Checks each clean task as the profile's section says; the tree then shows that profile.
    ''' </summary>
    Private Sub loadTreeChecks(ByVal profilePath As String, ByVal profileName As String)
        Dim ini As New IniReader(profilePath)
        For Each nd As TreeNode In TaskTree.Nodes
            nd.Checked = ini.ReadBoolean(profileName, nd.Text, False)
        Next
    End Sub

    ''' <summary>
    ''' Follows the junk-item manager: "actionid" "remove" drops the nodes of the titles given;
    ''' otherwise each title's node (found by title or by item id) is added or replaced.
    ''' </summary>
    Public Sub updateCleanTaskTree(ByVal ht As Hashtable)
        Dim remove As Boolean = ht("actionid") = "remove"
        For Each title As String In ht.Keys
            If title = "actionid" Then Continue For
            Dim spec As CleanupDataSpec = TryCast(ht(title), CleanupDataSpec)
            Dim nd As TreeNode = findTaskNode(title, spec)
            If remove Then
                If Not IsNothing(nd) Then TaskTree.Nodes.Remove(nd)
            ElseIf IsNothing(nd) Then
                TaskTree.Nodes.Add(New TreeNode(title) With {.Tag = spec})
            Else
                nd.Text = title
                nd.Tag = spec
            End If
        Next
    End Sub

    Private Function findTaskNode(ByVal title As String, ByVal spec As CleanupDataSpec) As TreeNode
        For Each nd As TreeNode In TaskTree.Nodes
            If nd.Text = title Then Return nd
            If Not IsNothing(spec) AndAlso TypeOf nd.Tag Is CleanupDataSpec AndAlso CType(nd.Tag, CleanupDataSpec).id = spec.id Then Return nd
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes into the profile's section each clean task's checked state (key: the task's title)
    ''' and the current profile's schedule, which the profile editor reads back. A profile other
    ''' than the one the tree shows first gives the tree its own checks.
    ''' </summary>
    Public Sub synchCleanTaskTree(ByVal profilePath As String, ByVal profileName As String)
        If profileName <> treeProfile.profileName Then loadTreeChecks(profilePath, profileName)
        treeProfile = CurrentProfile
        Dim ini As New IniReader(profilePath)
        For Each nd As TreeNode In TaskTree.Nodes
            ini.Write(profileName, nd.Text, nd.Checked)
        Next
        ini.Write(profileName, "TimeInterval", CurrentProfile.TimeInterval)
        ini.Write(profileName, "TimeType", CurrentProfile.Timetype)
        ini.Write(profileName, "UseShredder", CurrentProfile.useShreder)
    End Sub

    Protected Function loadCookieList() As Collection
        Dim list As New Collection
        If File.Exists(cookieListFile) Then
            For Each line As String In File.ReadAllLines(cookieListFile)
                If line <> "" Then list.Add(line)
            Next
        End If
        Return list
    End Function

    Protected Sub saveCookieList(ByVal items As CheckedListBox.ObjectCollection)
        Dim lines As New List(Of String)
        For Each item As Object In items
            lines.Add(CStr(item))
        Next
        File.WriteAllLines(cookieListFile, lines.ToArray)
    End Sub

    Private Sub cookieListPosted(ByVal sender As Object, ByVal items As CheckedListBox.ObjectCollection)
        saveCookieList(items)
    End Sub
End Class
