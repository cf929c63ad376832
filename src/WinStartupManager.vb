Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.IO

Partial Public Class WinStartupManager
    Implements iDockable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each listed row passes its value as the image index. Every scanner uses startup, which
    ''' is 4.
    ''' </summary>
    Enum statusType
        remove = 1
        enabled = 2
        disable = 3
        startup = 4
    End Enum

    Private aTab As String = vbTab

    Private disabledFolder As String = Application.StartupPath + "\Disabled_StartupFolder"


    Private Sub setupListViewUI()

        ' Create columns for the items and subitems.
        With ctlWSMListView

            .Columns.Add("Process Name", 98, HorizontalAlignment.Left)
            .Columns.Add("Startup type", 73, HorizontalAlignment.Left)
            .Columns.Add("Startup data", 205, HorizontalAlignment.Left)
            .Columns.Add("Action Status", 80, HorizontalAlignment.Left)
        End With
        Me.ctlWSMListView.CheckBoxes = True

        ' Set the view to show details.
        Me.ctlWSMListView.View = View.Details

        ' Display grid lines.
        Me.ctlWSMListView.GridLines = True

        ' Select the item and subitems when selection is made.
        Me.ctlWSMListView.FullRowSelect = True

        Me.ctlWSMListView.BeginUpdate()
        Dim rg As Microsoft.Win32.RegistryKey
        Try
            ' The key is opened read-only. If the key does not exist, rg is Nothing and
            ' getRegistryInfo adds no rows for it.
            rg = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False) 'MS defined run key: All the programs in this key are executed when the user logs on.
            getRegistryInfo(rg, "Current User")

            rg = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False) 'MS defined run key: All the programs in this key are executed when the user logs on.
            getRegistryInfo(rg, "All users")

            rg = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", False) 'MS defined run key: This key automatically deletes the value after it is used.
            getRegistryInfo(rg, "RunOnce")

            rg = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunServices", False) 'MS defined run key: All the programs in this key are executed when the OS starts.
            getRegistryInfo(rg, "RunServices")

        Catch ex As Exception
        End Try

        'get startup from startup folder.
        Try
            'get all the application that run at startup
            Dim startupFolder As String

            startupFolder = Environment.GetFolderPath(Environment.SpecialFolder.Startup)

            getStartupFolderInfo(startupFolder)

            'check for the all users startup folder
            startupFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)

            getStartupFolderInfo(startupFolder)


            ' This shares a Try block with the folder scan, so an exception there also skips
            ' reading win.ini.
            getStartupFromWinIni()

        Catch ex As Exception

        End Try
        ' This is outside both Try blocks, so it pairs with BeginUpdate even when a scan
        ' fails.
        Me.ctlWSMListView.EndUpdate()
        LblMsg.Visible = False

    End Sub

    Public Function setStartupMode(ByVal actionType As statusType) As Boolean
        Dim operationStatus As Boolean = False

        Try

            Dim runKey As Microsoft.Win32.RegistryKey
            Dim keyData As String = "Software\Microsoft\Windows\CurrentVersion\Run"  'MS defined run key: All the programs in this key are executed when the user logs on.
            For Each singleitem As ListViewItem In Me.ctlWSMListView.CheckedItems
                ' Reset for every row, so a key or path chosen for an earlier row never
                ' carries over to a later one.
                runKey = Nothing
                keyData = "Software\Microsoft\Windows\CurrentVersion\Run"
                ' The lowercased "Startup type" column decides where each row is stored. Its
                ' text must match the labels passed to getRegistryInfo in setupListViewUI,
                ' plus "Startup folder" and "Win.Ini". A row with any other label is left
                ' unchanged.
                Select Case LCase(singleitem.SubItems(1).Text)
                    Case "current user"
                        runKey = Registry.CurrentUser.OpenSubKey(keyData, True)
                    Case "all users"
                        runKey = Registry.LocalMachine.OpenSubKey(keyData, True)
                    Case "runonce"
                        keyData = "Software\Microsoft\Windows\CurrentVersion\RunOnce"     'MS defined run key: This key automatically deletes the value after it is used.
                        runKey = Registry.LocalMachine.OpenSubKey(keyData, True)
                    Case "runservices"
                        keyData = "Software\Microsoft\Windows\CurrentVersion\RunServices" 'MS defined run key: All the programs in this key are executed when the OS starts.
                        runKey = Registry.LocalMachine.OpenSubKey(keyData, True)

                    Case "startup folder"
                        setStartupFolderLink(actionType, singleitem)
                    Case "win.ini"
                        ' win.ini rows can only be removed.
                        If actionType = statusType.remove Then removeFromWinIni(singleitem.Text, singleitem)
                End Select

                ' Only registry rows get here. Startup folder and win.ini rows leave runKey as
                ' Nothing and are handled by their own helpers above.
                If Not (IsNothing(runKey)) Then
                    'check the action to do
                    Select Case actionType
                        Case statusType.disable
                            'first get the value data of the start up
                            Dim actualStartupValue As String = runKey.GetValue(singleitem.Text, "")
                            'add a ';' at the beginning of it. 
                            If actualStartupValue = "" Then
                                'do nothing
                            Else
                                ' A row is disabled by putting ";" in front of its value data,
                                ' for example "C:\app.exe" becomes ";C:\app.exe".
                                ' getRegistryInfo reads that prefix as "disabled". The check
                                ' keeps a second ";" from being added.
                                If Not (actualStartupValue.StartsWith(";")) Then
                                    actualStartupValue = ";" & actualStartupValue
                                End If
                                runKey.SetValue(singleitem.Text, actualStartupValue)
                                operationStatus = True
                                singleitem.SubItems(3).Text = "Disabled"
                            End If
                        Case statusType.remove
                            ' Passing False means a value that is already gone causes no
                            ' exception.
                            runKey.DeleteValue(singleitem.Text, False)
                            operationStatus = True
                            Me.ctlWSMListView.Items.Remove(singleitem)
                        Case statusType.enabled
                            'remove the ';' first from the value name
                            Dim actualStartupValue As String = runKey.GetValue(singleitem.Text, "")
                            If actualStartupValue.StartsWith(";") Then
                                ' TrimStart removes every leading ";", so ";;C:\app.exe" also
                                ' comes back as "C:\app.exe".
                                actualStartupValue = (actualStartupValue.TrimStart(";"c))
                                runKey.SetValue(singleitem.Text, actualStartupValue)
                                operationStatus = True
                                singleitem.SubItems(3).Text = "Re-enabled"
                            End If
                    End Select
                    runKey.Close()
                End If

            Next

            Me.ctlWSMListView.Refresh()

        Catch ex As Exception
            ' The first exception ends the loop. Rows handled before it keep their changes,
            ' and the return value becomes False.
            operationStatus = False

            Dim errMessage As New IO.StringWriter
            With errMessage
                If TypeOf ex Is System.UnauthorizedAccessException Or TypeOf ex Is System.Security.SecurityException Then
                    errMessage.WriteLine("Unauthorized Registry Access")
                    errMessage.WriteLine("Windows did not allow Write access to this part of the Registry")
                    errMessage.WriteLine("The most likely cause is that you are not an Administrator")
                    errMessage.WriteLine("Please login with an Administrator account")
                    errMessage.WriteLine("Or run the software by selecting 'Run As Administrator'")
                    MsgBox(errMessage.ToString, MsgBoxStyle.Critical, "Unauthorized Access")
                Else
                    errMessage.WriteLine("Unexpected Error while accessing the Registry")
                    errMessage.WriteLine(ex.Message)
                    MsgBox(errMessage.ToString, MsgBoxStyle.Critical, "Unexpected error")
                End If

            End With
        End Try
        ' True when at least one registry value was written or deleted in this call.
        Return operationStatus
    End Function

    ''' <summary>
    ''' Looks in the "load" key first, then "run". Only the first key that lists the entry is
    ''' rewritten, without it; the entries are the space-separated words that the list shows.
    ''' </summary>
    Public Function removeFromWinIni(ByVal what As String, ByVal lItem As ListViewItem) As Boolean
        Dim winIniPath As String = Environment.GetEnvironmentVariable("windir") + "\" + "win.ini"

        If Not File.Exists(winIniPath) Then Return False

        Dim iniManager As New Org.Mentalis.Files.IniReader(winIniPath)
        With iniManager
            Dim load As String = .ReadString("windows", "load", "")
            If load <> "" Then
                'remove what from load
                Dim entries As New List(Of String)(Split(load))
                If entries.RemoveAll(Function(x) x = what) > 0 Then
                    load = Join(entries.ToArray, " ")
                    .Write("windows", "load", load)
                    Me.ctlWSMListView.Items.Remove(lItem)
                    Return True
                End If
            End If

            Dim run As String = .ReadString("windows", "run", "")
            If run <> "" Then
                'remove what from run
                Dim entries As New List(Of String)(Split(run))
                If entries.RemoveAll(Function(x) x = what) > 0 Then
                    run = Join(entries.ToArray, " ")
                    .Write("windows", "run", run)
                    Me.ctlWSMListView.Items.Remove(lItem)
                    Return True
                End If
            End If
        End With
        Return False
    End Function

    Public Function setStartupFolderLink(ByVal status As statusType, ByVal litem As ListViewItem) As Boolean
        'a link to the application exe has been stored in users startup folder
        'or disabledFolder is we are implementing disable
        Select Case status
            Case statusType.disable

                ' Startup folder rows hold the full file path in the "Startup data" column.
                ' Disable and enable only write a status message here. Remove deletes that
                ' file.
                Dim filePath As String = litem.SubItems(2).Text
                If Not filePath.EndsWith(".ini") Then
                    litem.SubItems(3).Text = "Can not disable"
                    LblMsg.Text = "Start Menu startup items can not be disabled, please select Remove"
                End If
            Case statusType.enabled
                litem.SubItems(3).Text = "Can not enable"
            Case statusType.remove
                If File.Exists(litem.SubItems(2).Text) Then
                    Try
                        File.Delete(litem.SubItems(2).Text)

                        ctlWSMListView.Items.Remove(litem)
                        ' litem.Text can still be read after the row is removed from the list.
                        LblMsg.Text = litem.Text & " successfully removed from startup folder."
                    Catch ex As System.Exception
                        SamHistoryWiper.logDebug.WriteLine("in setStartupFolderLink(): " & ex.ToString)
                    End Try
                End If

        End Select

    End Function

    Public Sub getStartupFromWinIni()
        Dim winIniPath As String = Environment.GetEnvironmentVariable("windir") + "\" + "win.ini"

        If Not File.Exists(winIniPath) Then Return

        Dim iniManager As New Org.Mentalis.Files.IniReader(winIniPath)
        With iniManager
            .Section = "windows"
            Dim load As String = .ReadString("windows", "load", "")
            Dim run As String = .ReadString("windows", "run", "")

            If load <> "" Then
                ' A value of five characters or fewer is not listed. Longer values are split
                ' on spaces, and each piece becomes its own row.
                If Len(load) > 5 Then
                    'in load some files are listed
                    Dim params As String() = Split(load)
                    For Each item As String In params
                        AddNameValuePair(item, "Win.Ini", item, statusType.startup, "Obsolete")
                    Next
                End If

            End If

            If run <> "" Then
                If Len(run) > 5 Then
                    'in run some files are listed
                    Dim params As String() = Split(run)
                    For Each item As String In params
                        AddNameValuePair(item, "Win.Ini", item, statusType.startup, "Obsolete")
                    Next
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' This method closes rg when it finishes, so callers must not use the key afterwards.
    ''' Values with empty data are not listed.
    ''' </summary>
    Public Sub getRegistryInfo(ByVal rg As Microsoft.Win32.RegistryKey, ByVal mode As String)
        'get all the application that run at startup

        Dim ValueNames() As String
        Dim Name As String

        Dim regLocation As String
        Try
            ValueNames = rg.GetValueNames
            regLocation = mode

            Dim Data As String = ""
            Dim Status As String = ""

            For Each Name In ValueNames
                ' A value that can't be read as text is skipped, and the rest are still listed.
                Try
                    Data = rg.GetValue(Name, "")
                Catch ex As Exception
                    Continue For
                End Try
                If Data <> "" Then
                    'check if it starts with ";". if yes then the item has been disabled
                    If Data.StartsWith(";") Then
                        Status = "disabled"
                    Else
                        Status = ""
                    End If

                    AddNameValuePair(Name, regLocation, Data, statusType.startup, Status)
                End If

            Next

        Catch ex As Exception

        End Try

        ' The key is closed in a separate Try so it runs even after a read failure. When rg is
        ' Nothing the exception is swallowed here.
        Try
            rg.Close()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub getStartupFolderInfo(ByVal startupFolder As String)

        If Not Directory.Exists(startupFolder) Then Return

        Dim files As String()
        Dim filepath As String
        Try
            files = Directory.GetFiles(startupFolder)
            For Each filepath In files
                ' Files ending in ".ini" are skipped unless they also end in "_disabled".
                If Not (filepath.EndsWith(".ini")) Or filepath.EndsWith("_disabled") Then
                    'create the value name for each file in the startup folder.
                    'Since disabling item from startup in startup folder in removing the _disabled from the filename
                    'therefore we have to strip Startup expand to _disabled

                    ' The file name without its extension, for example "a" for "C:\S\a.lnk".
                    Dim valueName As String = Path.GetFileNameWithoutExtension(filepath)
                    If Not valueName.EndsWith("_disabled") Then
                        'add the startup file to the list
                        AddNameValuePair(valueName, "Startup folder", filepath, statusType.startup)
                    ElseIf valueName.EndsWith("_disabled") Then
                        'remove the "_disabled"
                        valueName = valueName.Substring(0, Len(valueName) - 9)
                        ' 9 is the length of "_disabled".
                        AddNameValuePair(valueName, "Startup folder", filepath, statusType.startup, "disabled")
                    End If
                End If
            Next
        Catch e As Exception
        End Try
    End Sub

    'add the app to the listview
    Public Sub AddNameValuePair(ByVal Item As String, ByVal SubItem As String, ByVal subSubItem As String, ByVal status As statusType, Optional ByVal txt As String = "")
        ' Add an item to the Items collection.
        Dim lvItem As New ListViewItem(Item, status)
        ' The order of subitems fixes the column indexes used elsewhere: 1 is the startup
        ' type, 2 is the startup data, and 3 is the action status.
        lvItem.SubItems.Add(SubItem)
        lvItem.SubItems.Add(subSubItem)
        lvItem.SubItems.Add(txt)
        Me.ctlWSMListView.Items.Add(lvItem)

    End Sub

    ''' <summary>
    ''' Changes only what the list shows. Nothing in the registry or on disk is touched.
    ''' </summary>
    Public Sub setLVUIStatus(ByVal stat As statusType)
        For Each item As ListViewItem In Me.ctlWSMListView.CheckedItems
            Select Case stat
                Case statusType.disable
                    item.SubItems(3).Text = "disabled"
                    item.SubItems(3).ForeColor = Color.Red
                Case statusType.remove
                    Me.ctlWSMListView.Items.Remove(item)
                Case statusType.enabled
                    item.SubItems(3).Text = "re-enabled"
                    item.SubItems(3).ForeColor = Color.Green
            End Select
        Next
        Me.ctlWSMListView.Refresh()
    End Sub

    Public Sub askGoogle(ByVal sender As Object, ByVal e As EventArgs)

        Try
            Dim lItem As ListViewItem = Me.ctlWSMListView.FocusedItem
            ' When no row has focus, lItem is Nothing and the exception is turned into the
            ' message below. EscapeDataString keeps spaces and symbols in the name from
            ' breaking the query.
            System.Diagnostics.Process.Start("http://www.google.com/search?q=" & Uri.EscapeDataString(lItem.Text))
        Catch ex As Exception
            LblMsg.Text = "Sorry, I am unable to start browser process to ask Google..."
        End Try
    End Sub

    Public Sub killRunningProcess(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Dim lItem As ListViewItem = Me.ctlWSMListView.FocusedItem
            Dim filePath As String = GeneralModule.getExecutable(lItem.SubItems(2).Text)
            If File.Exists(filePath) Then

                Dim exeInfo As New FileInfo(filePath)

                'chop the last 4 chars => ".exe"
                filePath = Mid(exeInfo.Name, 1, Len(exeInfo.Name) - 4)

                'find if this process is running
                Dim runningProcess As Process = SamHistoryWiper.getRunningProcess(filePath)
                If Not (IsNothing(runningProcess)) Then
                    LblMsg.Text = "Attempting to close " & filePath
                    ' CloseMainWindow returns False when the process has no main window or the
                    ' close message cannot be posted. Only then is the process killed. True
                    ' means a close request was sent, not that the process has exited.
                    If Not runningProcess.CloseMainWindow Then
                        ' Instruct the process to exit.
                        runningProcess.Kill()
                    End If
                Else
                    LblMsg.Text = "Process is not currently running..."
                End If

            End If

        Catch ex As Exception
            LblMsg.Text = "Sorry, I am unable to kill this process...err: " & ex.Message
        End Try
    End Sub

    Protected Function getExecutableOld(ByVal text As String) As String
        Dim executable As String = text

        If executable.StartsWith("""") Then
            executable = executable.Trim(""""c)
        End If

        Dim textLength As Integer = Len(executable)
        Dim startPos As Integer = executable.LastIndexOf("\")

        'check to see if this has a slash command.  
        Dim pos As Integer = executable.LastIndexOf("/")

        If pos > 1 Then
            'this is a slash command.  ignore it
            executable = executable.Substring(0, pos - 1)
        Else
            pos = executable.LastIndexOf("-", startPos, textLength - startPos - 1)
            If pos > 1 Then
                'strip off this unnecessary noise
                executable = executable.Substring(0, pos - 1)
            End If
        End If

        executable = executable.Trim(""""c)

        Return executable
    End Function


    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick


        ' Dispatch uses the button's Text, so these cases must match the Text values set in
        ' the designer ("Exit", "Remove", "Disable", "Enable").
        Select Case LCase(e.Button.Text)
            Case "exit"
                RaiseEvent closing(Me, Nothing)
            Case "enable"
                setStartupMode(statusType.enabled)
            Case "remove"
                setStartupMode(statusType.remove)
            Case "disable"
                setStartupMode(statusType.disable)
        End Select
    End Sub

    Private Sub WinStartupManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        setupListViewUI()

        Dim mnuGoogle As New MenuItem("Ask Google...", New EventHandler(AddressOf askGoogle))
        Dim mnuKill As New MenuItem("Kill running process", New EventHandler(AddressOf killRunningProcess))
        Dim cm As New ContextMenu
        cm.MenuItems.Add(mnuGoogle)
        cm.MenuItems.Add(mnuKill)
        Me.ctlWSMListView.ContextMenu = cm

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles ctlWSMListView.SelectedIndexChanged
        Dim filePath As String = ""
        Try
            ' With no focused row, filePath stays "" and the label is hidden.
            filePath = GeneralModule.getExecutable(Me.ctlWSMListView.FocusedItem.SubItems(2).Text)
        Catch ex As Exception

        End Try

        ' Disabled registry rows keep the ";" prefix, which has to be removed before the file
        ' can be found.
        If filePath.StartsWith(";") Then
            filePath = filePath.Remove(0, 1)
        End If

        'display the file description

        If File.Exists(filePath) Then


            Dim fileversion As FileVersionInfo = FileVersionInfo.GetVersionInfo(filePath)


            If fileversion.ProductName <> "" Then
                LblMsg.Text = "[File] " & fileversion.ProductName & " [Company] " & fileversion.CompanyName & " [Description] " & fileversion.FileDescription
                LblMsg.Visible = True
            End If

        Else
            LblMsg.Visible = False
        End If

    End Sub

    Private Sub ListView1_HandleDestroyed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Me.ctlWSMListView.Items.Count > 0 Then
                Me.ctlWSMListView.Items.Clear()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Public Sub closeRequested() Implements iDockable.closeRequested
        RaiseEvent closing(Me, Nothing)
    End Sub

    Public Event closing(ByVal sender As Object, ByVal e As Object) Implements iDockable.closing
    Public Event DockRequested(ByVal sender As Object, ByVal e As System.EventArgs) Implements iDockable.DockRequested

    Public Function getTitle() As String Implements iDockable.getTitle
        Return "Windows Startup Manager"
    End Function

    Public Event UnDockRequested(ByVal sender As Object, ByVal e As Object) Implements iDockable.UnDockRequested

    Public Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) Implements iDockable.setEnableStateOfDockButton

    End Sub

    Public Event DataDispatched(ByVal sender As Object, ByVal e As Object) Implements iDockable.DataDispatched


End Class
