' Lets the user collect files and folders in two checked lists and permanently wipe the checked
' entries through one shared clsSureEraser instance. The Add and Clear buttons pick a per-list
' helper from the selected tab's Tag. The options popup sets the pass count eRep that each run
' hands to the eraser. On Shred, folders are wiped before files, and the paths recorded in lstTmp
' during those runs are then removed from both lists. initVars must run before addFolders reads
' lstExcl, and the Load handler calls it.
Imports SureEraser.com.cylemex.Eraser
Imports ObvaZo.vbAccelerator.Components.Controls

Public Class CtlShredderMain
    Implements Ievent
    Implements IDockable

    ''' <summary>
    ''' Created on first use by whichever of wipeFolders or wipeFiles runs first, and its success
    ''' and error handlers are attached at that moment. After the close button sets it to Nothing,
    ''' the next run builds a new instance and attaches the handlers again.
    ''' </summary>
    Dim shredder As clsSureEraser
    ''' <summary>
    ''' Pass count handed to setEraserRepetition before each run. It starts at 1; handleItemClicked
    ''' sets it to the track bar's count while the multi-pass option is on, and back to 1 when off.
    ''' </summary>
    Dim eRep As Int16 = 1
    ''' <summary>
    ''' Protected paths, filled once by initVars. addFolders refuses a selection that equals one of
    ''' them or lies inside one.
    ''' </summary>
    Dim lstExcl As List(Of String)
    ''' <summary>
    ''' Paths handled during one Shred click: folders left with no files and files no longer on
    ''' disk. ButShred_Click removes them from both lists and then clears the list.
    ''' </summary>
    Dim lstTmp As List(Of String)

    Public Event eventHideToOccured As Ievent.eventHideToOccuredEventHandler Implements Ievent.eventHideToOccured
    Public Event eventOccured(ByVal sender As Object, kind As Object) Implements Ievent.eventOccured
    Public Event ItemClicked(ByVal sender As Object, ByVal ht As Object) Implements Ievent.ItemClicked
    ''' <summary>
    ''' Created on the first options display and reused for every later popup.
    ''' </summary>
    Private WithEvents popupHelper As vbAccelerator.Components.Controls.PopupWindowHelper = Nothing

    ''' <summary>
    ''' Only raises closing, so unlike the close button it keeps the current eraser instance.
    ''' </summary>
    Public Sub closeRequested() Implements IDockable.closeRequested
        RaiseEvent closing(Me, Nothing)
    End Sub

    Public Event closing(ByVal sender As Object, ByVal e As Object) Implements IDockable.closing


    Public Event DockRequested(ByVal sender As Object, ByVal e As System.EventArgs) Implements IDockable.DockRequested

    Public Event UnDockRequested(ByVal sender As Object, ByVal e As Object) Implements IDockable.UnDockRequested


    Public Function getTitle() As String Implements IDockable.getTitle
        Return "Advanced Shredder"
    End Function

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The flag is ignored and nothing changes.
    ''' </summary>
    Public Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) Implements IDockable.setEnableStateOfDockButton
    End Sub


    Public Sub setBackgroundImage(ByVal img As Image)
        ' A Nothing image is ignored, so the panel keeps its current background.
        If (Not IsNothing(img)) Then
            Me.TblMainPanel.BackgroundImage = img
        End If
    End Sub

    ''' <summary>
    ''' Button close click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButClose.Click
        ' Close the working area
        shredder = Nothing

        ' Raises close, then hide, then closing. Dropping the shredder first means the next run
        ' builds a new one.
        RaiseEvent eventOccured(Me, "close")
        RaiseEvent eventHideToOccured(Me, Nothing)
        RaiseEvent closing(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Add files or folders to selected tab 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        ' The choice is made on the current tab's Tag in lower case. Any other tag, or none, does
        ' nothing.
        Dim str As String = Me.TabControl1.SelectedTab.Tag
        Select Case LCase(str)
            Case "files"
                Me.addFiles()
            Case "folders"
                Me.addFolders()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Add files to the selection list
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub addFiles()
        Dim sfile As String = Nothing
        OpenFileDialog1.Title = "Please select Files to shred"

        ' A cancelled dialog adds nothing.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            For Each sfile In Me.OpenFileDialog1.FileNames
                ' Duplicates are found by exact string match, so the same path typed in a
                ' different letter case can be listed twice.
                If Not Me.ChkFileList.Items.Contains(sfile) Then
                    Me.ChkFileList.Items.Add(sfile)
                End If
            Next
            ' A single click then toggles an item's check box.
            Me.ChkFileList.CheckOnClick = True
        End If

    End Sub

    ''' <summary>
    ''' Add Folders to the selection list
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub addFolders()
        Me.FolderBrowserDialog1.Description = "Select All folders you want to shred"
        ' Starting at the computer level lets the user browse any drive.
        Me.FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer

        If Me.FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            ' A protected folder is refused in any letter case, and so is any folder inside one but
            ' the drive root, which holds every folder of the drive.
            Dim sel As String = Me.FolderBrowserDialog1.SelectedPath
            ' Example: with "C:\" and "C:\Windows" excluded, "C:\Windows\Temp" starts with
            ' "C:\Windows\" and is refused. "c:\" equals the root ignoring case and is refused.
            ' "C:\Data" is accepted because the prefix test is skipped for the three-character
            ' root.
            If lstExcl.Exists(Function(x) String.Equals(x, sel, StringComparison.OrdinalIgnoreCase) OrElse (Len(x) > 3 AndAlso sel.StartsWith(x & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase))) Then
                MsgBox("It is not permitted to Shred content of Special Folders.", MsgBoxStyle.Critical, "Invalid Folders")
            Else
                Me.chkFolderList.Items.Add(Me.FolderBrowserDialog1.SelectedPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' wipe files
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub wipeFiles()
        ' Runs only when the file list has items. Only checked items are processed, and their
        ' count sets the bar's Maximum.
        If Me.ChkFileList.Items.Count > 0 Then
            Dim sfile As String = Nothing
            Try
                ' Same lazy creation as in wipeFolders, so whichever of the two runs first builds
                ' the shared eraser.
                If IsNothing(shredder) Then
                    shredder = New clsSureEraser(SamHistoryWiper.logDebug)
                    AddHandler shredder.WipeSuccessfullEvent, AddressOf WipeSuccessfullEvent
                    AddHandler shredder.WipeErrorEvent, AddressOf WipeErrorEvent
                End If
                ' Every run takes the pass count chosen last.
                shredder.setEraserRepetition(eRep)
                Dim cnt As Integer = Me.ChkFileList.CheckedItems.Count

                ' The bottom panel is rebuilt on every run with a fresh label and progress bar,
                ' which replaces whatever an earlier run left there.
                Me.PanelBottom.Controls.Clear()
                Dim bar = New ProgressBar
                bar.Maximum = cnt
                bar.Step = 1

                Dim mlabel = New Label
                mlabel.AutoSize = False
                mlabel.Size = New Size(150, 30)
                mlabel.Text = "Please wait while shredding: "

                Me.PanelBottom.Controls.Add(mlabel)
                mlabel.Dock = DockStyle.Left
                Me.PanelBottom.Controls.Add(bar)
                bar.Dock = DockStyle.Fill
                ' PerformStep stops at Maximum, so this early step only shows progress sooner.
                ' With 3 files the bar shows 1 of 3 before the first wipe and stays at 3 after the
                ' last.
                If cnt > 1 Then bar.PerformStep()
                ' The loop below runs on the UI thread without yielding, so the label is painted
                ' now or not until the run ends.
                mlabel.Refresh()

                ' proceed with the deletion
                Dim failed As Integer = 0
                For Each sfile In Me.ChkFileList.CheckedItems

                    Try
                        ' Missing paths are skipped, and a failing file is counted so the rest
                        ' still run. The bar steps either way.
                        If System.IO.File.Exists(sfile) Then
                            shredder.Wipe(sfile, False)

                            ' A file still there is counted. A file gone is recorded only when
                            ' lstTmp already exists; wipeFolders creates it whenever the folder
                            ' list has items, and so does WipeSuccessfullEvent.
                            If System.IO.File.Exists(sfile) Then
                                failed += 1
                            ElseIf Not IsNothing(lstTmp) Then
                                If Not lstTmp.Contains(sfile) Then lstTmp.Add(sfile)
                            End If
                        End If
                    Catch ex As Exception
                        ' A file that threw but is gone from disk is not counted as failed.
                        If System.IO.File.Exists(sfile) Then failed += 1
                    End Try
                    bar.PerformStep()

                Next

                ' Forces the bar full, however many steps actually ran.
                bar.Value = cnt
                If failed = 0 Then
                    mlabel.Text = "Done with File shredding."
                Else
                    mlabel.Text = failed & " file(s) could not be shredded."
                End If

            Catch ex As Exception
                ' Only errors outside the per-file handling arrive here, such as failing to build
                ' the eraser.
                LblMsg.Text = "Shredding failed: " & ex.Message
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Initialise Global Status Values
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub initVars()
        ' The list is filled on the first call only; later calls leave it as it is.
        If IsNothing(lstExcl) Then
            lstExcl = New List(Of String)
            lstExcl.Add(Environment.GetFolderPath(Environment.SpecialFolder.System))
            lstExcl.Add(Environment.GetEnvironmentVariable("windir"))
            lstExcl.Add(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
            lstExcl.Add(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles))
            lstExcl.Add(Environment.GetFolderPath(Environment.SpecialFolder.Programs))
            lstExcl.Add(Environment.GetFolderPath(Environment.SpecialFolder.StartMenu))
            ' Save Windows drive letter
            Dim drv As String = Environment.GetEnvironmentVariable("windir")
            ' The first three characters of the Windows folder path give its drive root. For
            ' example, "C:\Windows" gives "C:\". addFolders matches this entry only exactly, so
            ' other folders on that drive stay allowed.
            drv = drv.Substring(0, 3)
            lstExcl.Add(drv)
        End If
    End Sub

    Private Sub CtlShredderMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any exception, including one from initVars, is swallowed, so the panel still loads.
        Try
            Me.initVars()
            Me.LblMsg.Text = "To add files/folders to shred, click Add. Click the Shred button to permanently delete files."
            Me.LblMsg.Text += "To remove from the list, check the item in the list then click Clear. "

            Me.LblMsg.Text += "Warning: Files shredded with this tool can not be recovered!"
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Display Shredding Options Pop-up dialog
    ''' </summary>
    ''' <param name="id">name of the control to attach dialog to</param>
    ''' <remarks></remarks>
    Public Sub ShowShrederOptions(ByVal id As String, Optional ByVal but As ToolBarButton = Nothing)
        Dim p As Point
        ' Each call builds a new popup and options panel and attaches handleItemClicked to that
        ' new panel.
        Dim pu As frmPopup = New frmPopup
        Dim ct As ctlShreddrerPanel = New ctlShreddrerPanel
        ct.ChkTurnOn.Text = "Enable DOD 5220.22-M Specification"
        ct.ChkTurnOn.Checked = False
        pu.addCleanControl(ct)
        AddHandler ct.ItemClicked, AddressOf Me.handleItemClicked

        ' When aShredderData is set, its eraseCount and enabled values preset the track bar and
        ' the check box. Otherwise the box stays unchecked.
        If Not IsNothing(aShredderData) Then
            ct.TrackBar1.Value = aShredderData.eraseCount
            ct.ChkTurnOn.Checked = aShredderData.enabled
        End If

        Dim r = New Rectangle
        ' Only "butshreder" sets a position. For any other id, p stays at its default of (0,0).
        Select Case LCase(id)
            Case "butshreder"
                r = New Rectangle(Me.ButShredOpt.Left, Me.ButShredOpt.Top, Me.ButShredOpt.Width, Me.ButShredOpt.Height)
                r = Me.PanelButtons.RectangleToScreen(r)
                ' The button's rectangle is converted to screen coordinates through PanelButtons,
                ' and the popup's bottom edge is placed 2 pixels above the button. For example, a
                ' button top at screen y 600 and a popup 120 high give y = 600 - 122 = 478.
                p = New Point(r.X, r.Y - (pu.Height + 2))
        End Select
        If IsNothing(popupHelper) Then popupHelper = New vbAccelerator.Components.Controls.PopupWindowHelper
        ' The parent form is passed as the owner window of the popup.
        popupHelper.ShowPopup(Me.ParentForm, pu, p)
    End Sub

    ''' <summary>
    ''' handles options
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="ht"></param>
    ''' <remarks></remarks>
    Protected Sub handleItemClicked(ByVal sender As Object, ByVal ht As System.Collections.Hashtable)

        ' eRep takes the track bar's pass count while the option box is checked, and 1 otherwise.
        If Not IsNothing(sender) AndAlso TypeOf sender Is ctlShreddrerPanel Then
            ' Only the sender's check box and track bar are read; the hashtable argument is not
            ' used.
            Dim ct As ctlShreddrerPanel = sender
            If ct.ChkTurnOn.Checked Then
                eRep = ct.TrackBar1.Value
            Else
                eRep = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Display options dialog
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButShredOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButShredOpt.Click
        ' The id must match the lower-case case label in ShowShrederOptions, or the popup falls
        ' back to position (0,0).
        ShowShrederOptions("butshreder")
    End Sub

    ''' <summary>
    ''' Button click for removing Items from selection list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButClear.Click
        Dim str As String = Me.TabControl1.SelectedTab.Tag
        Select Case LCase(str)
            Case "files"
                Me.clearSelectionFiles()
            Case "folders"
                Me.clearSelectionFolders()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Clear Selection of files in checked listbox
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub clearSelectionFiles()
        ' Any exception while removing items is swallowed and the list keeps its current state.
        Try
            ' Checked items are copied out first, because removing items while walking
            ' CheckedItems would change the collection being enumerated.
            If Me.ChkFileList.CheckedItems.Count > 0 Then
                Dim lst = New List(Of String)
                Dim k As String = ""
                For Each k In Me.ChkFileList.CheckedItems
                    lst.Add(k)
                Next
                For Each k In lst
                    Me.ChkFileList.Items.Remove(k)
                Next

            Else
                ' With nothing checked, only the highlight is cleared and no item is removed.
                If Me.ChkFileList.SelectedItems.Count > 0 Then Me.ChkFileList.SelectedItems.Clear()
            End If
            Me.ChkFileList.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clear selection of folders from CheckedListBox
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub clearSelectionFolders()
        Try
            ' Same copy-then-remove order as clearSelectionFiles. With nothing checked, nothing
            ' happens here.
            If Me.chkFolderList.CheckedItems.Count > 0 Then
                Dim lst = New List(Of String)
                Dim k As String = ""
                For Each k In Me.chkFolderList.CheckedItems
                    lst.Add(k)
                Next
                For Each k In lst
                    Me.chkFolderList.Items.Remove(k)
                Next

            End If
            Me.chkFolderList.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shred contnent of folders
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub wipeFolders()
        ' Runs only when the folder list has items. Only checked folders are processed.
        If Me.chkFolderList.Items.Count > 0 Then
            Dim sfile As String = Nothing
            Try
                If IsNothing(shredder) Then
                    shredder = New clsSureEraser(SamHistoryWiper.logDebug)
                    AddHandler shredder.WipeSuccessfullEvent, AddressOf WipeSuccessfullEvent
                    AddHandler shredder.WipeErrorEvent, AddressOf WipeErrorEvent
                End If
                shredder.setEraserRepetition(eRep)
                Dim cnt As Integer = Me.chkFolderList.CheckedItems.Count

                Me.PanelBottom.Controls.Clear()
                Dim bar = New ProgressBar
                bar.Maximum = cnt
                bar.Step = 1

                Dim mlabel = New Label
                mlabel.AutoSize = False
                mlabel.Size = New Size(150, 30)
                mlabel.Text = "Please wait while shredding: "

                Me.PanelBottom.Controls.Add(mlabel)
                mlabel.Dock = DockStyle.Left
                Me.PanelBottom.Controls.Add(bar)
                bar.Dock = DockStyle.Fill

                mlabel.Text = "Shredding Folders: "

                ' Creating the list here lets wipeFiles, which ButShred_Click runs next, record
                ' the files it removes.
                If IsNothing(lstTmp) Then lstTmp = New List(Of String)
                Dim failed As Integer = 0
                For Each sfile In Me.chkFolderList.CheckedItems
                    Try

                        If IO.Directory.Exists(sfile) Then
                            ' Only files directly in the folder are wiped; subfolders and their
                            ' contents are left untouched.
                            Dim allfiles() As String = IO.Directory.GetFiles(sfile)

                            If Not IsNothing(allfiles) Then
                                Dim str As String
                                For Each str In allfiles
                                    Try
                                        ' A failure on one file is ignored so the others still
                                        ' run. The result is judged afterwards by what remains in
                                        ' the folder.
                                        shredder.Wipe(str, False)
                                    Catch ex As Exception
                                    End Try
                                Next
                            End If

                            ' The bar steps only for folders that exist, and the final assignment
                            ' below fills it anyway.
                            bar.PerformStep()
                            ' The folder is recorded, and so removed from the list afterwards,
                            ' only when none of its files is left.
                            If IO.Directory.GetFiles(sfile).Length = 0 Then
                                lstTmp.Add(sfile)
                            Else
                                ' Example: if 2 of 5 files refuse to wipe, the folder stays in the
                                ' list and counts once here.
                                failed += 1
                            End If
                        End If

                    Catch ex As Exception
                    End Try
                Next

                bar.Value = cnt
                If failed = 0 Then
                    mlabel.Text = "Done with shredding folders"
                Else
                    mlabel.Text = failed & " folder(s) kept files that could not be shredded."
                End If


            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Click Event for Button Shred Files and Folders
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButShred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButShred.Click
        Dim ds As IO.DriveInfo
        Dim hasNonNTFSDrive As Boolean = False
        Dim sw As IO.StringWriter = New IO.StringWriter()

        ' Either list having a checked entry is enough to proceed.
        If Me.ChkFileList.CheckedItems.Count > 0 Or Me.chkFolderList.CheckedItems.Count > 0 Then
            ' The scan stops at the first fixed drive whose format is not NTFS. A drive that
            ' throws while being read, such as one not ready, is skipped by the catch.
            For Each ds In My.Computer.FileSystem.Drives
                Try
                    If ds.DriveFormat <> "NTFS" And ds.DriveType = IO.DriveType.Fixed Then
                        hasNonNTFSDrive = True
                        Exit For
                    End If
                Catch ex As Exception

                End Try

            Next

            ' This is only a warning; the run continues after the message.
            If hasNonNTFSDrive Then
                MsgBox("Warining,Shredder requires an NTFS File System, some files may be recoverable.", MsgBoxStyle.Critical, "No NTFS for some drives")
            End If

            sw.WriteLine("**** WARNING *****")

            sw.WriteLine("This tool helps you wipe clean all files added to the selection list")
            sw.WriteLine("If you proceed, you will no longer able to recover files")
            sw.WriteLine("and the content of the folders you selected.")
            sw.WriteLine()
            sw.WriteLine("Are you sure? you want to proceed?")

            ' Only Yes proceeds; No and Cancel both leave the lists unchanged.
            If MsgBox(sw.ToString(), MsgBoxStyle.YesNoCancel, "Shredder Wipe action") = MsgBoxResult.Yes Then
                Try
                    'wipe content of each folder 
                    Me.wipeFolders()

                    If Not IsNothing(lstTmp) AndAlso lstTmp.Count > 0 Then
                        For Each str As String In lstTmp
                            If Me.chkFolderList.Items.Contains(str) Then
                                Me.chkFolderList.Items.Remove(str)
                            End If
                        Next
                    End If

                Catch ex As Exception

                End Try
                Try
                    Me.wipeFiles()

                    ' lstTmp now holds both emptied folders and deleted files. Each list removes
                    ' only the entries it actually contains.
                    If Not IsNothing(lstTmp) AndAlso lstTmp.Count > 0 Then
                        For Each str As String In lstTmp
                            If Me.ChkFileList.Items.Contains(str) Then
                                Me.ChkFileList.Items.Remove(str)
                            End If
                        Next

                    End If
                    ' Unchecking the select-all boxes raises their CheckedChanged handlers. On an
                    ' empty list those handlers only force the box back to unchecked.
                    If Me.ChkFileList.Items.Count < 1 Then   'no more files to be deleted reset selection
                        Me.ChkAllFiles.Checked = False
                    End If
                    If Me.chkFolderList.Items.Count < 1 Then 'no more folders to be deleted reset selection
                        Me.ChkAllFolders.Checked = False
                    End If
                    ' The list is emptied so the next Shred click starts fresh.
                    lstTmp.Clear()

                Catch ex As Exception
                End Try
            End If
        Else
            sw.WriteLine("No files or Folders Selected the Shred selection list.")
            sw.WriteLine("Please select the appropriate Tab and click Add to add files or Folders")
            sw.WriteLine("And click on Select All to select all files/folders in the list")
            sw.WriteLine("Note: Using the Shredder tool to delete files will make them unrecoverable.")
            MsgBox(sw.ToString(), MsgBoxStyle.Exclamation, "No files or Folders to shred")
        End If
    End Sub

    Private Sub ChkAllFiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllFiles.CheckedChanged
        Me.setSelectedAll(Me.ChkFileList, Me.ChkAllFiles)
    End Sub

    ''' <summary>
    ''' Check all files in the List
    ''' </summary>
    ''' <param name="lst"></param>
    ''' <param name="chk"></param>
    ''' <remarks></remarks>
    Private Sub setSelectedAll(ByRef lst As System.Windows.Forms.CheckedListBox, ByVal chk As CheckBox)
        Dim s As String = "An error occured during the update of the Listbox" + vbNewLine
        Dim ex As Exception

        Try
            Dim cnt As Int64
            Dim i As Int64 = 0
            Dim st As Boolean = True ' start select
            If chk.CheckState = CheckState.Checked Then
                st = True
            Else
                st = False
            End If
            If lst.Items.Count > 0 Then
                cnt = lst.Items.Count
                lst.BeginUpdate()
                For i = 0 To cnt - 1
                    lst.SetItemChecked(i, st)
                Next
                lst.EndUpdate()
            Else
                chk.CheckState = CheckState.Unchecked
            End If
        Catch ex
            s += "Please email support at support@shredder.example and describe what you were doing." + vbNewLine
            s += "thank you for your help "
            MsgBox(s, MsgBoxStyle.Critical, "Error updating listbox")
        End Try
    End Sub
    Private Sub ChkAllFolders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllFolders.CheckedChanged
        Me.setSelectedAll(Me.chkFolderList, Me.ChkAllFolders)
    End Sub

    ''' <summary>
    ''' Called by the eraser when a wipe succeeds. It creates lstTmp if it is missing.
    ''' </summary>
    Protected Sub WipeSuccessfullEvent(ByVal fileName As String, ByVal status As String)
        If IsNothing(lstTmp) Then lstTmp = New List(Of String)
        lstTmp.Contains(fileName)
    End Sub

    ''' <summary>
    ''' Nothing is done here. wipeFiles and wipeFolders decide failure by checking whether paths
    ''' remain on disk.
    ''' </summary>
    Protected Sub WipeErrorEvent(ByVal filename As String, ByVal status As String)

    End Sub

    Public Event DataDispatched(ByVal sender As Object, ByVal e As Object) Implements IDockable.DataDispatched
End Class
