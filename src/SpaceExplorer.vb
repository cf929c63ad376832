' Hosts a folder-size explorer panel. It fills a tree with fixed drives and loads deeper folders
' as nodes expand. Double-clicking a node, or the chart menu item, passes the node's path to
' StartFolderScan, which runs a FolderExplorerClass scan on a worker thread. The scan's
' completion, error and status events come back to FolderScanCompleted and ScanStatus. These
' update the labels and replace GraphPanel's contents with a pie chart. That chart can then
' request scans of its own folders through FolderScanRequestedEvent. The window size is kept in
' the current user's registry under AppKey, so setAppKey has to be called before Load for the size
' to be restored.
Imports Microsoft.Win32
Imports System.Threading
Imports System.IO
Public Class SpaceExplorer
    Implements iDockable
    ''' <summary>
    ''' Image key shared by every folder node, whether built by setDriveList or by getSubfolders.
    ''' </summary>
    Private folderImgKey As String = "FolderFile.gif"
    ''' <summary>
    ''' Holds only the latest scan thread; each StartFolderScan replaces it, and tExit_Click aborts
    ''' it if it is still running.
    ''' </summary>
    Dim aThread As Thread
    ''' <summary>
    ''' Registry subkey path under HKEY_CURRENT_USER used by both loadWinSize and saveWinSize;
    ''' neither method creates it.
    ''' </summary>
    Private AppKey As String
    ''' <summary>
    ''' Defaults to 10 and is changed only through TopN, which rejects zero and negatives.
    ''' </summary>
    Private tpN As Short = 10
    ''' <summary>
    ''' Callback set through CallThisAction and run from FolderTree_MouseDoubleClick.
    ''' </summary>
    Private act As Action(Of Object) = Nothing

#Region "iDockable implementation"
    Event closing(ByVal sender As Object, ByVal e As Object) Implements iDockable.closing
    Event DataDispatched(ByVal sender As Object, ByVal ResultData As Object) Implements iDockable.DataDispatched
    Event DockRequested(ByVal sender As Object, ByVal e As EventArgs) Implements iDockable.DockRequested

    ''' <summary>
    ''' Raises closing directly, so unlike tExit_Click it neither saves the window size nor stops a
    ''' running scan.
    ''' </summary>
    Public Sub closeRequested() Implements iDockable.closeRequested
        RaiseEvent closing(Me, Nothing)
    End Sub
    ''' <summary>
    ''' A Nothing argument is ignored, so an earlier action stays in place.
    ''' </summary>
    Sub CallThisAction(ByVal a As Action(Of Object))
        If Not IsNothing(a) Then
            act = a
        End If
    End Sub
    Public Property TopN() As Short
        Get
            Return tpN
        End Get
        Set(ByVal value As Short)
            If value > 0 Then
                tpN = value
            End If
        End Set
    End Property

    Sub setAppKey(ByVal aKey As String)
        If Not IsNothing(aKey) Or aKey <> "" Then
            AppKey = aKey
        End If
    End Sub

    Private Sub loadWinSize()
        ' Opened read-only; if the subkey does not exist, the current size is simply kept.
        Dim mkey As RegistryKey = Registry.CurrentUser.OpenSubKey(AppKey, False)
        If Not IsNothing(mkey) Then
            Dim h As Integer, w As Integer = Me.Width
            h = Me.Height
            ' The current width and height are the defaults, so missing values compare equal below
            ' and cause no resize.
            Dim _width As Integer = CInt(mkey.GetValue("SpaceExplorerWidth", w))
            Dim _height As Integer = CInt(mkey.GetValue("SpaceExplorerHeight", h))
            ' Resizes and repaints only when a stored value differs from the present size.
            If _width <> w Or _height <> h Then
                Me.Width = _width
                Me.Height = _height
                Me.Refresh()
            End If
            mkey.Close()
        End If
    End Sub

    Private Sub saveWinSize()
        Try
            ' Opened for writing; if the subkey is missing nothing is saved, and any registry
            ' exception is swallowed by the Catch.
            Dim mkey As RegistryKey = Registry.CurrentUser.OpenSubKey(AppKey, True)
            If Not IsNothing(mkey) Then
                Dim w As Integer = Me.Width
                Dim h As Integer = Me.Height
                mkey.SetValue("SpaceExplorerWidth", w)
                mkey.SetValue("SpaceExplorerHeight", h)
                mkey.Close()
            End If

        Catch ex As Exception

        End Try


    End Sub


    Function getTitle() As String Implements iDockable.getTitle
        Return "Folder Space Explorer"
    End Function
    Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) Implements iDockable.setEnableStateOfDockButton
        'not necessary here

    End Sub

    Event UnDockRequested(ByVal sender As Object, ByVal aTitle As Object) Implements iDockable.UnDockRequested


#End Region
    Private Sub tExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tExit.Click
        Try
            saveWinSize()
            If Not IsNothing(aThread) Then
                If aThread.IsAlive Then
                    aThread.Abort()
                End If
            End If
        Catch ex As Exception

        End Try
        RaiseEvent closing(Me, Nothing)
    End Sub

    Private Sub SpaceExplorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The animation panel starts collapsed and is only shown by setfolderScanAnnimation while
        ' a scan runs.
        Me.SplitContainer3.Panel2.Hide()
        Me.SplitContainer3.Panel2Collapsed = True
        Me.setDriveList()
        loadWinSize()
        ' A read-only about text fills GraphPanel until a scan result places a chart there.
        Dim richTxt As New RichTextBox
        richTxt.Rtf = My.Resources.AboutFolderSpaceExplorer
        richTxt.Enabled = False
        Me.GraphPanel.Controls.Add(richTxt)
        richTxt.Dock = DockStyle.Fill
        richTxt.Visible = True
        FolderTree.ContextMenuStrip = ctxFolderTreeMenu
    End Sub

    Private Sub tScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tScan.Click
        refreshFolderTree()
    End Sub


    ''' <summary>
    ''' True shows and expands the animation half of SplitContainer3; False hides and collapses it.
    ''' It must run on the UI thread.
    ''' </summary>
    Sub setfolderScanAnnimation(ByVal animNVisible As Boolean)
        Select Case animNVisible
            Case True
                Me.SplitContainer3.Panel2.Show()
                Me.SplitContainer3.Panel2Collapsed = False
            Case False
                Me.SplitContainer3.Panel2.Hide()
                Me.SplitContainer3.Panel2Collapsed = True
        End Select
    End Sub
    ''' <summary>
    ''' Callable from the scan thread: when Invoke is needed it calls itself again on ctrl's thread,
    ''' where InvokeRequired is False and the else branch runs.
    ''' </summary>
    Sub setFolderScanAnnimThread(ByVal ctrl As Control, ByVal annimVisible As Boolean)
        If ctrl.InvokeRequired Then
            ctrl.Invoke(New SamHistoryWiper.setControlVisitilityDelegate(AddressOf setFolderScanAnnimThread), New Object() {ctrl, annimVisible})
        Else
            Me.setfolderScanAnnimation(annimVisible)
        End If
    End Sub

    Private Sub setDriveList()
        Try
            ' Builds two folder levels below each drive, so every folder with subfolders already
            ' shows an expand box before it is opened.
            Dim myComputerNode As New TreeNode("My Computer")
            myComputerNode.ImageKey = "mycomputer.gif"
            FolderTree.BeginUpdate()
            For Each tDrive As DriveInfo In My.Computer.FileSystem.Drives
                ' Only fixed drives are listed; removable, network and optical drives are skipped.
                If tDrive.DriveType = DriveType.Fixed Then
                    '*******add drives
                    Dim tdriveNode As New TreeNode(tDrive.Name)
                    ' Tags from this method are path strings, while getSubfolders stores
                    ' DirectoryInfo objects; every reader of Tag handles both forms.
                    tdriveNode.Tag = tDrive.RootDirectory.FullName
                    tdriveNode.ImageKey = "harddisk.gif"
                    myComputerNode.Nodes.Add(tdriveNode)
                    'add folders at root
                    Try
                        Dim m As New DirectoryInfo(tDrive.Name)
                        Dim directories() As DirectoryInfo = m.GetDirectories("*.*", _
                                                            SearchOption.TopDirectoryOnly)
                        If directories.Length > 0 Then
                            For Each mDirectory As DirectoryInfo In directories
                                ' A root folder whose subfolders cannot be listed throws before
                                ' the Add at the end of this block, so it is left out of the tree
                                ' entirely.
                                Try
                                    Dim dirChildNode As New TreeNode(mDirectory.Name)
                                    dirChildNode.Tag = mDirectory.FullName
                                    dirChildNode.ImageKey = folderImgKey
                                    'get sub
                                    Dim im As DirectoryInfo() = mDirectory.GetDirectories("*.*", SearchOption.TopDirectoryOnly)
                                    If im.Length > 0 Then
                                        For Each k As DirectoryInfo In im
                                            Dim dK As New TreeNode(k.Name)
                                            dK.Tag = k.FullName
                                            dK.ImageKey = folderImgKey
                                            dirChildNode.Nodes.Add(dK)
                                        Next

                                    End If
                                    tdriveNode.Nodes.Add(dirChildNode)

                                Catch ex As Exception

                                End Try
                            Next
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Next
            ' The root node is expanded before it is added, so the drives are visible at once.
            myComputerNode.Expand()
            FolderTree.Nodes.Add(myComputerNode)
            FolderTree.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FolderTree_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles FolderTree.BeforeExpand
        If e.Action = TreeViewAction.Expand And e.Action <> TreeViewAction.Unknown Then
            ' Children count as already loaded when any one of them has more than one descendant.
            ' For example, two children with zero descendants each lead to getSubfolders, but a
            ' child with exactly one descendant does not mark the node as loaded.
            If e.Node.GetNodeCount(True) > 0 Then
                Dim alreadyLoaded As Boolean = False
                For Each tmpNode As TreeNode In e.Node.Nodes
                    If tmpNode.GetNodeCount(True) > 1 Then
                        alreadyLoaded = True
                        Exit For
                    End If
                Next
                If Not alreadyLoaded Then
                    Try
                        ' A failure to list the expanded folder itself is caught here, and the
                        ' wait cursor is always reset by Finally.
                        Me.Cursor = Cursors.WaitCursor
                        getSubfolders(e.Node)
                    Catch ex As Exception

                    Finally
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub FolderTree_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FolderTree.MouseClick
        LabelMsg.Text = "Double click to Scan folder"
        LabelMsg.Visible = True
    End Sub

    ''' <summary>
    ''' Replaces a node's placeholder children with its real subfolders, each carrying its own
    ''' subfolders, so the tree stays one level ahead of what has been expanded.
    ''' </summary>
    Protected Sub getSubfolders(ByVal tNode As TreeNode)
        If IsNothing(tNode.Tag) Then Exit Sub
        Dim pDir As DirectoryInfo
        ' Tag may be a DirectoryInfo from this method or a path string from setDriveList.
        If TypeOf (tNode.Tag) Is DirectoryInfo Then
            pDir = CType(tNode.Tag, DirectoryInfo)
        Else
            pDir = New DirectoryInfo(CStr(tNode.Tag))
        End If
        Dim directories() As DirectoryInfo = pDir.GetDirectories("*.*", _
                                                            SearchOption.TopDirectoryOnly)
        ' If the folder has no subfolders, the existing children are left untouched rather than
        ' cleared.
        If directories.Length > 0 Then
            Try
                'supress the subnode and add the real sub folders
                tNode.Nodes.Clear()
            Catch ex As Exception

            End Try

            FolderTree.BeginUpdate()
            Try

                For Each mDirectory As DirectoryInfo In directories
                    Dim dirChildNode As New TreeNode(mDirectory.Name)
                    dirChildNode.Tag = mDirectory
                    dirChildNode.ImageKey = folderImgKey

                    Try

                        ' If listing a child's subfolders throws, the Add below is skipped and
                        ' that child does not appear.
                        Dim im As DirectoryInfo() = mDirectory.GetDirectories("*.*", SearchOption.TopDirectoryOnly)
                        If im.Length > 0 Then
                            For Each k As DirectoryInfo In im
                                Dim dK As New TreeNode(k.Name)
                                dK.Tag = k
                                dK.ImageKey = folderImgKey
                                dirChildNode.Nodes.Add(dK)
                            Next

                        End If
                        tNode.Nodes.Add(dirChildNode)

                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception

            End Try

            FolderTree.EndUpdate()
        End If
    End Sub

    Private Sub FolderTree_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FolderTree.MouseDoubleClick
        If Not IsNothing(act) Then

            ' Static keeps the count across double clicks. It goes 1 through 6, and on the sixth
            ' click n > 5 holds, act runs once and the count restarts at 0.
            Static n As Short = 0
            n += 1
            If n > 5 Then
                Try
                    act.Invoke(Nothing)
                Catch ex As Exception

                End Try
                n = 0
            End If

        End If

        ' The scan target is FolderTree.SelectedNode, read inside InvokeFolderScanEvent.
        InvokeFolderScanEvent()
    End Sub
    ''' <summary>
    ''' Wired to both FolderScanCompleted and FolderScanErrors. The table is read for the keys
    ''' "error", which ends here with its message, and "sortedlist". The shared setters are used because the scan runs on aThread.
    ''' </summary>
    Public Sub FolderScanCompleted(ByVal sender As Object, ByVal FolderInfo As System.Collections.Hashtable)
        ' The scan thread raises this event, so each control is changed through the helper setters
        ' rather than directly.
        setControlCursor(FolderTree, Cursors.Default)
        setFolderScanAnnimThread(Me.SplitContainer3, False)
        If FolderInfo.ContainsKey("error") Then
            SamHistoryWiper.setControlText(LabelMsg, "Scan completed with error.")
            setControlEnable(FolderTree, True)
            Exit Sub
        End If
        SamHistoryWiper.setControlText(LabelMsg, "folder scan completed.")
        SamHistoryWiper.setControlText(LblFolderTitle, "Folder Path")
        SamHistoryWiper.setControlText(LblFolder, "")
        setControlEnable(FolderTree, True)
        Dim cl As New ChartManagerCls
        ' Every FolderScanRequested raised by this chart starts a new scan through
        ' FolderScanRequestedEvent.
        AddHandler cl.FolderScanRequested, AddressOf Me.FolderScanRequestedEvent
        cl.LblMsg = LblFolder
        cl.defaultInitialization("Folder Space Chart", "Series", False)
        Dim tChart As Control = Nothing
        ' A missing "sortedlist" entry gives Nothing, and this is reported the same way as an
        ' empty list.
        Dim Sorted As SortedList(Of FolderInfoCls, String) = CType(FolderInfo.Item("sortedlist"), SortedList(Of FolderInfoCls, String))
        If Not IsNothing(Sorted) Then
            If Sorted.Count > 0 Then
                tChart = cl.getPieChart(Sorted, 45, True, 10, 16)
                clearControl(GraphPanel)
                AddToControl(GraphPanel, tChart)
                setControlEnable(FolderTree, True)
                tChart.Dock = DockStyle.Fill
                setControlEnable(FolderTree, True)
            Else
                SamHistoryWiper.setControlText(LabelMsg, "No Subfolder to scan")
            End If
        Else
            SamHistoryWiper.setControlText(LabelMsg, "No Subfolder to scan")
        End If
    End Sub
    ''' <summary>
    ''' Raised by the scanner for each folder it reports; it only updates the two labels through the
    ''' shared setters.
    ''' </summary>
    Public Sub ScanStatus(ByVal FolderFullName As String, ByVal folderShortName As String)
        SamHistoryWiper.setControlText(LblFolderTitle, "Folder Scan Status")
        SamHistoryWiper.setControlText(LblFolder, FolderFullName)
    End Sub
    ''' <summary>
    ''' Must be called on the UI thread, because it sets the controls directly before the worker
    ''' starts. The tree stays disabled until FolderScanCompleted re-enables it.
    ''' </summary>
    Sub StartFolderScan(ByVal fullPath As String)
        Dim fExplor As New FolderExplorerClass(fullPath)
        AddHandler fExplor.FolderScanCompleted, AddressOf Me.FolderScanCompleted
        ' Errors go to the same handler as completion, which tells them apart by the "error" key.
        AddHandler fExplor.FolderScanErrors, AddressOf Me.FolderScanCompleted
        AddHandler fExplor.ScanStatus, AddressOf Me.ScanStatus
        LabelMsg.Text = "Please wait, scanning folder..."
        Me.Refresh()
        FolderTree.Cursor = Cursors.AppStarting
        FolderTree.Enabled = False
        setfolderScanAnnimation(True)
        aThread = New Thread(AddressOf fExplor.scanCurrentFolder)
        ' The path is passed both to the constructor and as the thread start argument.
        aThread.Start(fullPath)
    End Sub
    ''' <summary>
    ''' Selects and expands the matching child of the current node, comparing the Tag in either
    ''' form, so the tree follows the chart. The scan starts even when no child matches or no node
    ''' is selected.
    ''' </summary>
    Protected Sub FolderScanRequestedEvent(ByVal sender As Object, ByVal FullPath As String)
        Dim tnode As TreeNode = FolderTree.SelectedNode
        ' Expanding first raises BeforeExpand, which can load the real children, so the search
        ' below sees them.
        If Not IsNothing(tnode) Then tnode.Expand()
        If Not IsNothing(tnode) AndAlso tnode.Nodes.Count > 0 Then
            Dim t As TreeNode = Nothing
            For Each t In tnode.Nodes
                If TypeOf (t.Tag) Is DirectoryInfo Then
                    Dim dinfo As DirectoryInfo = CType(t.Tag, DirectoryInfo)
                    If dinfo.FullName.Equals(FullPath) Then
                        FolderTree.SelectedNode = t
                        t.Expand()
                        Exit For
                    Else
                        Continue For
                    End If
                Else
                    If FullPath.Equals(t.Tag) Then
                        FolderTree.SelectedNode = t
                        t.Expand()
                        Exit For
                    End If
                End If

            Next
            FolderTree.Refresh()

        End If
        StartFolderScan(FullPath)
    End Sub

    ''' <summary>
    ''' The scan target is the current tree selection, as with a double click.
    ''' </summary>
    Private Sub ChartStatisticToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ChartStatisticToolStripMenuItem.Click
        Try
            InvokeFolderScanEvent()
        Catch

        End Try
    End Sub

    Private Sub RefreshFolderTreeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshFolderTreeToolStripMenuItem.Click
        refreshFolderTree()
    End Sub
    ''' <summary>
    ''' Clears and rebuilds the whole tree synchronously on the UI thread, so expanded branches and
    ''' the selection are lost.
    ''' </summary>
    Protected Sub refreshFolderTree()
        Try
            FolderTree.Nodes.Clear()
            LabelMsg.Text = "Rescanning folders please wait..."
            FolderTree.Cursor = Cursors.AppStarting
            setDriveList()
            LabelMsg.Text = "Folder scan complete"
            FolderTree.Cursor = Cursors.Default
        Catch ex As Exception
            LabelMsg.Text = ex.Message
            FolderTree.Cursor = Cursors.Default
        End Try
    End Sub

    Protected Sub InvokeFolderScanEvent()
        Try
            ' With no node selected, reading Tag throws, and the Catch ends the call quietly after
            ' the cursor line runs.
            If Not IsNothing(FolderTree.SelectedNode.Tag) Then
                Dim pDir As DirectoryInfo
                If TypeOf (FolderTree.SelectedNode.Tag) Is DirectoryInfo Then
                    pDir = CType(FolderTree.SelectedNode.Tag, DirectoryInfo)
                Else
                    pDir = New DirectoryInfo(CStr(FolderTree.SelectedNode.Tag))
                End If
                StartFolderScan(pDir.FullName)
            Else
                ' Leaves before the cursor reset below when the node has no Tag, such as the "My
                ' Computer" root.
                Exit Sub
            End If

        Catch ex As Exception

        End Try
        FolderTree.Cursor = Cursors.Default
    End Sub

    Private Sub FolderTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FolderTree.AfterSelect

    End Sub
End Class
