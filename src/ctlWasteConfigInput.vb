Partial Public Class ctlWasteConfigInput
    Implements iDockable
    Implements Ievent


    Private wItem As WasteItem = Nothing

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf Hinzu.
        Try
            CmbFilters.Items.Add("*.tmp")
            CmbFilters.Items.Add("*.log")
            CmbFilters.Items.Add("*.chk")
            CmbFilters.Items.Add("*._is")
            CmbFilters.Items.Add("*.old")
            CmbFilters.Items.Add("*.Bk!")
            CmbFilters.Items.Add("*.BK$")
            CmbFilters.Items.Add("*.BK1")
            CmbFilters.Items.Add("*.BK2")
            CmbFilters.Items.Add("*.BK3")
        Catch ex As Exception

        End Try

        AddHandler butApply.Click, AddressOf butApply_Click
    End Sub

    Public Sub New(ByVal wItems As List(Of String))

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf Hinzu.
        Try
            ' A Nothing list makes the loop throw, the Catch swallows it, and the filter list
            ' stays empty.
            For Each item In wItems
                CmbFilters.Items.Add(item)
            Next
           
        Catch ex As Exception

        End Try

        AddHandler butApply.Click, AddressOf butApply_Click
    End Sub

    Public Sub New(ByVal w As WasteItem, ByVal wItems As List(Of String))
        ' The chained constructor fills the filters and attaches the Apply handler. wItem is read
        ' later, in Load.
        MyClass.New(wItems)

        wItem = w
    End Sub

    Public Event closing(ByVal sender As Object, ByVal e As Object) Implements iDockable.closing
    Public Sub closeRequested() Implements iDockable.closeRequested
        RaiseEvent closing(Me, Nothing)
    End Sub

    Public Event DockRequested(ByVal sender As Object, ByVal e As EventArgs) Implements iDockable.DockRequested

    Public Function getTitle() As String Implements iDockable.getTitle
        Return "Waste Folder Config Input Editor"
    End Function

    Public Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) Implements iDockable.setEnableStateOfDockButton

    End Sub

    Public Event UnDockRequested(ByVal sender As Object, ByVal e As Object) Implements iDockable.UnDockRequested


    Public Event eventHideToOccured(ByVal sender As Object, ByVal e As Object) Implements Ievent.eventHideToOccured

    Public Event eventOccured(ByVal sender As Object, ByVal e As Object) Implements Ievent.eventOccured

    Public Event ItemClicked(ByVal sender As Object, ByVal e As Object) Implements Ievent.ItemClicked

    Private Sub ctlWasteConfigInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not IsNothing(wItem) Then
            txtTitle.Text = wItem.title
            TxtDescription.Text = wItem.description

            ' Tag carries the chosen path; with no folder, the link keeps its browse prompt.
            If Len(wItem.folder) > 0 Then
                LnkFolder.Text = wItem.folder
                LnkFolder.Tag = wItem.folder
            End If
            setControlText(CmbFilters, wItem.filter)
            chkIncludeSubFolders.Checked = wItem.includeSubFolders
            ChkUseShredder.Checked = wItem.useShredder
            ' An item without an id gets a new GUID string. It is stored on the item, so later
            ' loads keep the same id.
            If IsNothing(wItem.id) Then wItem.id = System.Guid.NewGuid.ToString


            If IsNothing(wItem.FileTimeStamp) = False Then
                ' Only positive spans are shown. NumUpDown2 accepts 0 to 365, so assigning a value
                ' above that throws ArgumentOutOfRangeException.
                If wItem.FileTimeStamp.TotalDays > 0 Then
                    NumUpDown2.Value = wItem.FileTimeStamp.TotalDays
                End If
            End If
            wItem.obj = wItem.title
        End If
        ' The panel holding TextBox1 and LinkLabel1 is always collapsed.
        SplitContainer1.Panel2Collapsed = True
    End Sub

    ''' <summary>
    ''' Hooked by both constructors. Reports the new item, or the edited one with the action
    ''' "edit", through ItemClicked, then closes the popup.
    ''' </summary>
    Private Sub butApply_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ht As New Hashtable
        Dim w As WasteItem = wItem
        If IsNothing(w) Then
            w = New WasteItem
            w.id = System.Guid.NewGuid.ToString
        Else
            ht.Add("actiontype", "edit")
        End If
        w.title = txtTitle.Text
        w.description = TxtDescription.Text
        w.folder = LnkFolder.Tag
        w.filter = CmbFilters.Text
        w.FileTimeStamp = TimeSpan.FromDays(NumUpDown2.Value)
        w.includeSubFolders = chkIncludeSubFolders.Checked
        w.useShredder = ChkUseShredder.Checked
        ht.Add("wasteitem", w)
        RaiseEvent ItemClicked(Me, ht)
        RaiseEvent eventOccured(Me, "apply")
    End Sub

    Private Sub LnkFolder_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkFolder.LinkClicked
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer
        FolderBrowserDialog1.ShowDialog()
        Dim path As String = FolderBrowserDialog1.SelectedPath
        ' An empty path leaves the previously chosen folder in place.
        If path <> "" Then
            LnkFolder.Text = path
            LnkFolder.Tag = path
        End If
        ' A new folder can complete the dangerous combination, so the check runs again.
        chkForDangerousUserSelection()
    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        ' Cancel reports through eventOccured with the text "closing", not through the closing
        ' event.
        RaiseEvent eventOccured(Me, "closing")
    End Sub

    Public Event DataDispatched(ByVal sender As Object, ByVal e As Object) Implements iDockable.DataDispatched

    Private Sub chkIncludeSubFolders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeSubFolders.CheckedChanged
        chkForDangerousUserSelection()
    End Sub

    Protected Sub ShowWarning(ByVal message As String)
        ' A non-empty argument is shown as the message text itself. An empty one shows the generic
        ' wildcard and subfolder warning.
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Critical, "Invalid or Dangerous Operation")
        Else
            Dim s As New IO.StringWriter
            s.WriteLine("WARNING: The Action you just took is dangerous")
            s.WriteLine("Please proceed with Care, selecting 'include SubFolders'")
            s.WriteLine("and using Wildcard *.* filter you can unintentionally delete")
            s.WriteLine("Data you did not mean to delete. Please review your settings.")
            MsgBox(s.ToString, MsgBoxStyle.Exclamation, "Warning, Wildcard and Subfolders")
        End If
    End Sub

    Private Sub CmbFilters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFilters.Click

    End Sub

    Private Sub CmbFilters_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFilters.SelectedValueChanged
        chkForDangerousUserSelection()
    End Sub

    ''' <summary>
    ''' Selects the first item equal to txt, case-sensitively; with no match the current selection
    ''' stays.
    ''' </summary>
    Private Sub setComboSelected(ByVal txt As String)
        Dim idx As Short = 0
        Dim itm As String

        For idx = 0 To CmbFilters.Items.Count - 1
            itm = CmbFilters.Items(idx)
            If txt = itm Then
                CmbFilters.SelectedIndex = idx
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' prevents users from selecting a very dangerous combination of selections.
    ''' such as selecting sub-folder cleaning and wildcard *.* filter which means 
    ''' delete everything in all folders and sub-folders, this is lethal.
    ''' this method checks and prevents that. and suggests an alternative filter.
    ''' or at least alert the user about the dangerous action that would be carried
    ''' the waste items may contain user's useful data that is saved in file instead of 
    ''' locations like Temp which should be temporary storage of transient information
    ''' that can be purged without worries. But users have choice and we do not mess 
    ''' with their choice, we only just make sure they know what they are looking at.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub chkForDangerousUserSelection()
        ' Runs only when subfolders are included and the filter text is exactly "*.*". That filter
        ' is not among the defaults, so it can only come from a caller-supplied list.
        If chkIncludeSubFolders.Checked = True And CmbFilters.Text = "*.*" Then
            ' Keeps the first three characters of windir as the system drive root, e.g.
            ' "C:\Windows" becomes "C:\". Both checks match the link text without regard to
            ' letter case, as Windows paths do.
            Dim windrv As String = Environment.GetEnvironmentVariable("windir").Substring(0, 3)
            Dim S As IO.StringWriter
            If String.Equals(LnkFolder.Text, windrv, StringComparison.OrdinalIgnoreCase) Then
                S = New IO.StringWriter
                S.WriteLine("This operation is not permitted!")
                S.WriteLine("Doing so is equivalent to asking to delete everything on your System Drive")
                S.WriteLine("resetting  the filter to default *.log as a precaution")
                ShowWarning(S.ToString)
                ' Changing the filter raises SelectedValueChanged, which calls this method again.
                ' The filter is no longer "*.*" by then, so that nested call does nothing.
                CmbFilters.Text = "*.log"
                Exit Sub
            End If

            windrv = Environment.GetEnvironmentVariable("windir")
            If String.Equals(LnkFolder.Text, windrv, StringComparison.OrdinalIgnoreCase) Then
                S = New IO.StringWriter
                S.WriteLine("This operation is not permitted!")
                S.WriteLine("Doing so is equivalent to asking to delete everything in your Windows Folders")
                S.WriteLine("resetting  the filter to default *.log as a precaution")
                ShowWarning(S.ToString)
                CmbFilters.Text = "*.log"
                Exit Sub
            End If

            ' Any other folder only gets the warning, and the user's selection is kept.
            ShowWarning("")
            ' just alert the user
        End If


    End Sub
End Class
