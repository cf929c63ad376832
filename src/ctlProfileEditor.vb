' A docked user control that lists the profile files found in the repository's "profile" folder in
' ListView1 and lets the user pick, add, rename, delete and apply a profile. On load,
' loadProfilesInTable reads each file into profileTable, keyed by profile name, and writes one row
' per profile. Selecting a row copies that profile's schedule into the inputs and sets
' nProfileName. Apply then builds CurrentProfile from the inputs, runs the main form's task-tree
' sync and raises the control's events. Add, rename and delete change the profile files and keep
' profileTable, the list rows and the profile field in step.
Imports System.IO
Imports ClsToolBox
Imports ConfigLibrary.com.alsarix.library
Imports ObvaZo.Org.Mentalis.Files
Public Class ctlProfileEditor
    Inherits System.Windows.Forms.UserControl
    Implements iDockable
    Implements Ievent
    Private ini As IniReader
    Dim Title As String = "Profile Editor"
    ''' <summary>
    ''' The profile whose row loadProfilesInTable marks as Active; row selection, rename and delete
    ''' all replace it.
    ''' </summary>
    Dim profile As ProfileStruct
    ''' <summary>
    ''' The name Apply acts on. It is set by setNewProfileName, row selection, Add, renameSection
    ''' and Delete; while it is empty, Apply builds nothing and only raises its events.
    ''' </summary>
    Dim nProfileName As String = ""
    ''' <summary>
    ''' Maps each profile (section) name to its ProfileStruct. loadProfilesInTable replaces it only
    ''' when at least one profile file exists; otherwise the earlier table stays.
    ''' </summary>
    Dim profileTable As New Hashtable
    Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Event closing As iDockable.closingEventHandler Implements iDockable.closing
    Public Event DockRequested As iDockable.DockRequestedEventHandler Implements iDockable.DockRequested
    ''' <summary>
    ''' Raises closing first, then eventOccured and eventHideToOccured, both with the parameter
    ''' "closing".
    ''' </summary>
    Public Sub closeRequested() Implements iDockable.closeRequested
        RaiseEvent closing(Me, Nothing)
        RaiseEvent eventOccured(Me, "closing")
        RaiseEvent eventHideToOccured(Me, "closing")
    End Sub

    Public Event UnDockRequested As iDockable.UnDockRequestedEventHandler Implements iDockable.UnDockRequested
    Public Function getTitle() As String Implements iDockable.getTitle
        Return Title
    End Function

    Public Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) Implements iDockable.setEnableStateOfDockButton

    End Sub

    Public Event eventHideToOccured(ByVal sender As Object, ByVal param As Object) Implements Ievent.eventHideToOccured

    Public Event eventOccured(ByVal sender As Object, ByVal param As Object) Implements Ievent.eventOccured
    Public Event ItemClicked(ByVal sender As Object, ByVal param As Object) Implements Ievent.ItemClicked

   
    ''' <summary>
    ''' Without a profile name the build and sync are skipped, but the three "Apply" events are
    ''' still raised.
    ''' </summary>
    Private Sub ButApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButApply.Click
        If nProfileName <> "" Then
            ' The default of 5 is always replaced by the spinner's value; if the conversion
            ' throws, a message is shown and Apply ends without raising any event.
            Dim ti As Integer = 5
            Try
                ti = Convert.ToInt32(NUpDownTime.Value)
            Catch ex As Exception
                MsgBox("Please type a number for the scheduled time." + vbCrLf + ex.Message)
                Exit Sub
            End Try

            ' CurrentProfile is built fresh from the name and the on-screen inputs, not from the
            ' ProfileStruct held in profileTable.
            CurrentProfile = New ProfileStruct(nProfileName)
            CurrentProfile.Interval = New TimeSpanUtility(ti, CombTType.Text).getTimeSpan
            CurrentProfile.isScheduled = True
            CurrentProfile.TimeInterval = Convert.ToInt32(NUpDownTime.Value)
            CurrentProfile.Timetype = CombTType.Text
            CurrentProfile.useShreder = ChkShredder.Checked
            ' The busy cursor is reset on both the error path and the success path.
            Me.Cursor = Cursors.AppStarting
            Try
                ' The sync writes the tree into the CurrentProfile just built. An error it throws
                ' is shown, and Apply then ends without its events.
                fMainForm.synchCleanTaskTree(CurrentProfile.profilePath, CurrentProfile.profileName)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox("An error occured while applying profile " & vbLf & ex.Message)
                Exit Sub
            End Try
            Me.Cursor = Cursors.Default
           
        End If
        ' Listeners get eventOccured, then closing, then eventHideToOccured, each with "Apply".
        RaiseEvent eventOccured(Me, "Apply")
        RaiseEvent closing(Me, "Apply")
        RaiseEvent eventHideToOccured(Me, "Apply")
       
    End Sub

    ''' <summary>
    ''' Despite its name, this stores the whole profile; loadProfilesInTable compares its name to
    ''' mark the active row.
    ''' </summary>
    Public Sub setProfilePath(ByVal Prof As ProfileStruct)
        profile = Prof

    End Sub

    ''' <summary>
    ''' An empty name is ignored, so the earlier name stays.
    ''' </summary>
    Public Sub setNewProfileName(ByVal profN As String)
        If profN <> "" Then
            nProfileName = profN
        End If
    End Sub

    ''' <summary>
    ''' Cancel raises only eventOccured, with no closing event.
    ''' </summary>
    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        RaiseEvent eventOccured(Me, "Cancel")
    End Sub

    ''' <summary>
    ''' Each file in the repository's "profile" folder that ends with CurrentProfile.Ext yields one
    ''' row. The file name without that extension is used as both the INI section and the table key,
    ''' so a file named Work plus the extension reads section Work. Row columns are name, count of
    ''' true tasks, last run, total cleaned and status.
    ''' </summary>
    Public Sub loadProfilesInTable(ByVal txtVersion As Boolean)

        If IO.Directory.Exists(IO.Path.Combine(Repository, "profile")) Then
            Dim files As String() = IO.Directory.GetFiles(IO.Path.Combine(Repository, "profile"), "*" + CurrentProfile.Ext)
            If files.Length > 0 Then
                profileTable = New Hashtable(files.Length + 1)

                For Each fl As String In files
                    Dim ini2 As IniReader = New IniReader(fl)
                    Dim sectionnm As String = IO.Path.GetFileName(fl)
                    sectionnm = sectionnm.Substring(0, sectionnm.Length - CurrentProfile.Ext.Length)
                    Dim prof As New ProfileStruct
                    Dim Params As New List(Of String)
                    Params.Add(sectionnm)
                    Dim ar As ArrayList = ini2.getAllKeys(sectionnm)
                    Dim Ercount As Integer = 0
                    If Not IsNothing(ar) AndAlso ar.Count > 0 Then
                        For Each s As String In ar
                            Dim txStr As String = ""
                            txStr = ini2.ReadString(sectionnm, s, "")
                            ' The Selected Item column counts the tasks whose value is "true" in
                            ' any letter case; UseShredder is a setting, not a task.
                            If LCase(txStr) = "true" And s <> "UseShredder" Then
                                Ercount += 1
                            End If
                        Next
                    End If
                    ' The Integer count is converted to its text when it is added to the string
                    ' list.
                    Params.Add(Ercount)

                    ' Missing keys default to an interval of 30 Minutes with the shredder on.
                    prof.TimeInterval = ini2.ReadInteger(sectionnm, "TimeInterval", 30)
                    prof.Timetype = ini2.ReadString(sectionnm, "TimeType", "Minutes")
                    prof.Interval = New TimeSpanUtility(prof.TimeInterval, prof.Timetype).getTimeSpan
                    prof.useShreder = ini2.ReadBoolean(sectionnm, "UseShredder", True)
                    prof.setProfileName(sectionnm)
                    profileTable.Add(sectionnm, prof)
                    Dim lastrun As String = ini2.ReadString(sectionnm, "LastRun", "Never")
                    ' A profile with a stored total other than "0 byte" but no LastRun key shows
                    ' "Not recorded" instead of "Never".
                    Dim totalcleaned As String = ini2.ReadString(sectionnm, "Cummulative", SamHistoryWiper.getInGMK(0))
                    If totalcleaned <> "0 byte" AndAlso lastrun = "Never" Then
                        lastrun = "Not recorded"
                    End If
                    Params.Add(lastrun)

                    ' The row matching the profile field is painted red, marked "Active Profile"
                    ' and shows the in-memory totalClean when it is positive. It also loads that
                    ' profile's interval and time type into the inputs.
                    If sectionnm = profile.profileName Then
                        If profile.totalClean > 0 Then
                            totalcleaned = SamHistoryWiper.getInGMK(profile.totalClean)
                        End If
                        Params.Add(totalcleaned)
                        Params.Add("Active Profile")
                        addValuesToTable(Params, Color.Red)
                        CombTType.Text = profile.Timetype
                        NUpDownTime.Value = profile.TimeInterval
                    Else
                        Params.Add(totalcleaned)
                        Params.Add("Other Profile")
                        ' The empty string selects the String overload, whose empty marker leaves
                        ' the row in the default colour.
                        addValuesToTable(Params, "")
                    End If
                Next
            End If
            ' A pending name from setNewProfileName gets a blue row of fixed placeholder values;
            ' this runs only when the profile folder exists.
            Dim Params2 As New List(Of String)

            If nProfileName <> "" Then
                Params2.Add(nProfileName)
                Params2.Add("Not set yet")
                Params2.Add("Never")
                Params2.Add("0 byte")
                Params2.Add("New Profile")
                addValuesToTable(Params2, Color.Blue)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The table is filled before FullRowSelect is turned on.
    ''' </summary>
    Private Sub ctlProfileEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadProfilesInTable(True)
        ListView1.FullRowSelect = True
    End Sub
    ''' <summary>
    ''' Any non-empty marker paints the row red, whatever its text; the Color overload below takes
    ''' an explicit colour instead.
    ''' </summary>
    Protected Sub addValuesToTable(ByVal ar As List(Of String), Optional ByVal curItem As String = "")
        If Not IsNothing(ar) AndAlso ar.Count > 0 Then
            Dim tx As String = ar.Item(0)
            Dim lvItem As New ListViewItem(tx)
            If curItem <> "" Then
                lvItem.UseItemStyleForSubItems = True
                lvItem.ForeColor = Color.Red
            End If
            ' Every value after the name is a column, even one equal to the name.
            For Each s As String In ar.GetRange(1, ar.Count - 1)
                lvItem.SubItems.Add(s)
            Next
            ListView1.Items.Add(lvItem)
        End If
    End Sub

    ''' <summary>
    ''' Color.Black is treated like no colour, so the row keeps the list's default colour.
    ''' </summary>
    Protected Sub addValuesToTable(ByVal ar As List(Of String), ByVal aColor As Color)
        If Not IsNothing(ar) AndAlso ar.Count > 0 Then
            Dim tx As String = ar.Item(0)
            Dim lvItem As New ListViewItem(tx)
            If aColor <> Color.Black Then
                lvItem.UseItemStyleForSubItems = True
                lvItem.ForeColor = aColor
            End If
            ' Every value after the name is a column, even one equal to the name.
            For Each s As String In ar.GetRange(1, ar.Count - 1)
                lvItem.SubItems.Add(s)
            Next
            ListView1.Items.Add(lvItem)
        End If
    End Sub

    ''' <summary>
    ''' nProfileName takes the row text before the lookup, so Apply uses the selected name even when
    ''' the inputs are not refilled from a stored profile.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        If e.IsSelected Then
            nProfileName = e.Item.Text
            If Not IsNothing(profileTable) Then
                Dim prof As ProfileStruct = profileTable.Item(nProfileName)
                If Not IsNothing(prof) Then
                    NUpDownTime.Value = prof.TimeInterval
                    CombTType.Text = prof.Timetype
                    ChkShredder.Checked = prof.useShreder
                    profile = prof
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name is passed through GetnValidateProfileName; an empty result at the first prompt
    ''' cancels the request.
    ''' </summary>
    Private Sub TlbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbAdd.Click
        Dim dn As String = InputBox("Please enter new profile name", "Add Profile")
        Dim ntry As Int16 = 0
        dn = SamHistoryWiper.GetnValidateProfileName(dn)
        If dn = "" Then
            MsgBox("The Profile name cannot be blank, cancelling request.")
            Exit Sub
        End If
        ' Once accepted, the new profile is registered in profileTable right away, before its file
        ' is written.
        Dim np As New ProfileStruct(dn)
        np.isNewProfile = True
        ' profileTable holds the profiles loaded, none when no profile files were found.
        If Not IsNothing(profileTable) Then
            If profileTable.ContainsKey(dn) Then
                MsgBox("Profile name already exist, please choose another.")
                dn = ""
            Else
                profileTable.Add(dn, np)
            End If
        End If
        ' After the first attempt there are at most two more prompts, and the loop stops on the
        ' first non-empty validated name that no profile has; that name is the new profile.
        Do Until ntry >= 2 Or dn <> ""
            dn = InputBox("Please enter new profile name", "Add Profile")
            dn = SamHistoryWiper.GetnValidateProfileName(dn)
            If profileTable.ContainsKey(dn) Then
                MsgBox("Profile name already exist, please choose another.")
                dn = ""
            ElseIf dn <> "" Then
                np = New ProfileStruct(dn)
                np.isNewProfile = True
                profileTable.Add(dn, np)
            End If
            ntry += 1
        Loop

        If dn = "" Then Exit Sub
        nProfileName = dn

        ' The new file gets a copy of the current profile's keys under section dn. Its true tasks
        ' are then counted as in loadProfilesInTable; for example, A=true, B=TRUE, C=false and
        ' UseShredder=true give 2.
        cloneProfile(CurrentProfile.profileName, dn, CurrentProfile.profilePath, np.profilePath)
        Dim ini1 As IniReader = New IniReader(np.profilePath)
        ini1.Section = dn
        Dim Params As New List(Of String)
        Params.Add(dn)
        Dim ar As ArrayList = ini1.getAllKeys(dn)
        Dim Ercount As Integer = 0
        If Not IsNothing(ar) AndAlso ar.Count > 0 Then
            For Each s As String In ar
                Dim tx As String = ""
                tx = ini1.ReadString(dn, s, "")
                If LCase(tx) = "true" And s <> "UseShredder" Then
                    Ercount += 1
                End If
            Next
        End If
        Params.Add(Ercount)
        Params.Add("Never")
        Params.Add("0 byte")
        Params.Add("New Profile")

        ' With no marker, the new row keeps the default colour and the "New Profile" status.
        addValuesToTable(Params)
        Dim infoStr As New System.IO.StringWriter
        infoStr.WriteLine("Profile " & dn & " has been created per your request")
        infoStr.WriteLine("To customize the profile, select it from the list then click Apply")
        infoStr.WriteLine("Then Select each item to clean from the Task tree.")
        infoStr.WriteLine("Then click on Apply Schedule, you selection will be automatically saved.")
        MsgBox(infoStr.ToString, MsgBoxStyle.Information, "New Profile created")
    End Sub

    ''' <summary>
    ''' At least two loaded profiles are needed, so a delete always leaves one behind.
    ''' </summary>
    Private Sub TblDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TblDelete.Click
        If profileTable.Count < 2 Then
            MsgBox("Sorry you only one profile you can not delete the only active profile.")
            Exit Sub
        End If
        Try
            Dim lvItem As ListViewItem
            Dim dn As String = ""
            ' When several rows are selected, the loop leaves the last one in both dn and lvItem.
            For Each lvItem In ListView1.SelectedItems
                dn = lvItem.Text
            Next
            Dim prof As ProfileStruct = Nothing
            If (profileTable.ContainsKey(dn)) Then
                prof = profileTable.Item(dn)

            End If
            ListView1.Items.Remove(lvItem)
            ListView1.Refresh()

            ' The file is deleted before the table entry is removed. Whichever entry the Hashtable
            ' enumerates first (its order is unspecified) then becomes both profile and
            ' CurrentProfile.
            System.IO.File.Delete(prof.profilePath)
            profileTable.Remove(dn)
            If profileTable.Count > 0 Then
                Dim t As System.Collections.DictionaryEntry
                For Each t In profileTable
                    profile = profileTable(t.Key)
                    Exit For
                Next
                nProfileName = profile.profileName
            End If
            CurrentProfile = profile
            Dim infoStr As New System.IO.StringWriter
            infoStr.WriteLine("Profile " & dn & " is deleted successfully.")
            infoStr.WriteLine("Please choose another profile from the list...")
            MsgBox(infoStr.ToString, MsgBoxStyle.Information, "Profile deleted")
        Catch ex As Exception
            Dim infoStr As New System.IO.StringWriter
            infoStr.WriteLine("An error occured during the profile deletion process:")
            infoStr.WriteLine(ex.Message)
            MsgBox(infoStr.ToString, MsgBoxStyle.Critical, "Error in Profile delete")
        End Try

    End Sub

    ''' <summary>
    ''' After the empty loop, lvItem holds the last selected row; with no selection it stays Nothing
    ''' and rename exits.
    ''' </summary>
    Private Sub TlbRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbRename.Click
        Dim lvItem As ListViewItem
        For Each lvItem In ListView1.SelectedItems

        Next
        If IsNothing(lvItem) Then Exit Sub
        Dim nPrName As String = ""
        ' Cancelling or clearing the first prompt exits. A name that fails validation or is
        ' already taken instead allows up to two more prompts.
        nPrName = InputBox("Please enter new profile name", "Rename Profile", "Profile Name")
        If nPrName = "" Then Exit Sub

        Dim ntry As Int16 = 0
        nPrName = SamHistoryWiper.GetnValidateProfileName(nPrName)
        If nPrName = "" Then GoTo proceed
        If profileTable.ContainsKey(nPrName) Then
            MsgBox("New name is already on the profile list, please choose another")
            nPrName = ""
        End If

proceed:
        Do Until ntry >= 2 Or nPrName <> ""
            nPrName = InputBox("Please enter new profile name", "Rename Profile", "Profile name")
            nPrName = SamHistoryWiper.GetnValidateProfileName(nPrName)
            If profileTable.ContainsKey(nPrName) Then
                MsgBox("New name is already on the profile list, please choose another")
                nPrName = ""
            End If
            ntry += 1
        Loop
        If nPrName = "" Then Exit Sub
        ' Both paths come from ProfileStruct's constructor, one for the new name and one for the
        ' old. The file is moved first, and then the section inside the moved file is renamed.
        Dim nProf As New ProfileStruct(nPrName)
        profileTable.Remove(lvItem.Text)
        profileTable.Add(nPrName, nProf)
        Dim ocProf As New ProfileStruct(lvItem.Text)
        Try
            System.IO.File.Move(ocProf.profilePath, nProf.profilePath)
            renameSection(ocProf.profileName, nProf.profileName, nProf.profilePath)
            If CurrentProfile.profileName = ocProf.profileName Then CurrentProfile.setProfileName(nPrName)
            If profile.profileName = ocProf.profileName Then profile = nProf
            lvItem.Text = nPrName
            ' Sub-item 4 is the fifth column, the status column, since index 0 is the name.
            lvItem.SubItems.Item(4).Text = "Profile renamed"
        Catch ex As Exception
            MsgBox("An error occured while renaming profile " & vbLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Names that differ only in letter case are skipped. Otherwise every key is copied under the
    ''' new section (reading "true" if a value is absent), the old section is deleted, and
    ''' nProfileName follows the new name.
    ''' </summary>
    Protected Sub renameSection(ByVal curTxt As String, ByVal nwTxt As String, ByVal prfPath As String)
        If curTxt.ToLower = nwTxt.ToLower Then Exit Sub
        Dim ini1 As IniReader = New IniReader(prfPath)
        ini1.Section = curTxt
        Dim ar As ArrayList = ini1.getAllKeys(curTxt)
        For Each s As String In ar
            Dim tx As String = ini1.ReadString(curTxt, s, "true")
            ini1.Write(nwTxt, s, tx)
        Next
        ini1.DeleteSection(curTxt)
        nProfileName = nwTxt
    End Sub
    ''' <summary>
    ''' Keys are read from section sect of file prof1 and written with the two-argument Write after
    ''' ini2.Section is set to sect2. When no key list comes back, nothing is copied.
    ''' </summary>
    Protected Sub cloneProfile(ByVal sect As String, ByVal sect2 As String, ByVal prof1 As String, ByVal prof2 As String)
        Dim ini1 As IniReader = New IniReader(prof1)
        Dim ini2 As IniReader = New IniReader(prof2)
        ini1.Section = sect
        ini2.Section = sect2
        Dim ar As ArrayList = ini1.getAllKeys(sect)
        If Not IsNothing(ar) Then
            For Each s As String In ar
                ini2.Write(s, ini1.ReadString(sect, s))
            Next
        End If

    End Sub

    Public Event DataDispatched(ByVal sender As Object, ByVal param As Object) Implements iDockable.DataDispatched
End Class
