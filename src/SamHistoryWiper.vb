Imports System.IO
Imports Microsoft.Win32
Imports com.alsarix.toolbox
Imports ObvaZo.Org.Mentalis.Files

''' <summary>
''' The program's shared state and helpers, and its start.
''' </summary>
Module SamHistoryWiper
    Public Delegate Sub setControlVisitilityDelegate(ByVal ctrl As Control, ByVal visible As Boolean)

    Public Const productName As String = "ObvaZo Gold"
    ''' <summary>
    ''' Under HKEY_CURRENT_USER.
    ''' </summary>
    Public AppRegKey As String = "Software\ObvaZo\ObvaZo Gold"
    ''' <summary>
    ''' The data folder under the user's application data, created by Main.
    ''' </summary>
    Public Repository As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), productName)
    ''' <summary>
    ''' Main opens it on debug.log in Repository; until then, lines go nowhere.
    ''' </summary>
    Public logDebug As TextWriter = TextWriter.Null
    Public TrialMode As Boolean = True
    Public CurrentProfile As ProfileStruct
    Public fMainForm As frmMain
    Public aShredderData As ShredderData
    Public Const trialDays As Integer = 30

    Public store As String = "http://www.obvazo.example/store"
    Public eSelleratePatch As String = "http://www.obvazo.example/patch/eseller.exe"
    Public serialNumber As String = ""
    Public email As String = ""
    Public mustValidateSN As Boolean = True
    Public SerialPrefix As String = "OBZG"
    Public PublisherKey As String = ""
    Public activationID As String = ""
    Public enableSnNotification As Boolean = True
    Public maxSnNotification As Integer = 3
    Public licenseGoodStatus As String = "licensed"
    Public tool As New SystemManagementTool

    ''' <summary>
    ''' The shredder options that ctlShreddrerPanel keeps between two openings.
    ''' </summary>
    Public Class ShredderData
        Public eraseCount As Integer = 1
        Public enabled As Boolean = False
    End Class

    Sub Main()
        Application.EnableVisualStyles()
        Directory.CreateDirectory(Repository)
        Registry.CurrentUser.CreateSubKey(AppRegKey).Close()
        logDebug = TextWriter.Synchronized(New StreamWriter(Path.Combine(Repository, "debug.log"), True) With {.AutoFlush = True})
        logDebug.WriteLine(productName & " started " & Now.ToString)
        If isLockDownStarted() Then logDebug.WriteLine("The trial period is over.")
        CurrentProfile = loadCurrentProfile()
        fMainForm = New frmMain
        If TrialMode Then AddHandler fMainForm.Shown, Sub(sender As Object, e As EventArgs) fMainForm.showRegistration()
        Application.Run(fMainForm)
        logDebug.Close()
    End Sub

    ''' <summary>
    ''' The profile named under AppRegKey ("Default" the first time), with its schedule read from
    ''' its file as the profile editor reads it.
    ''' </summary>
    Public Function loadCurrentProfile() As ProfileStruct
        Dim name As String = Registry.CurrentUser.OpenSubKey(AppRegKey).GetValue("profilename", "Default")
        Dim prof As New ProfileStruct(name)
        Dim ini As New IniReader(prof.profilePath)
        prof.TimeInterval = ini.ReadInteger(name, "TimeInterval", 30)
        prof.Timetype = ini.ReadString(name, "TimeType", "Minutes")
        prof.Interval = New TimeSpanUtility(prof.TimeInterval, prof.Timetype).getTimeSpan
        prof.useShreder = ini.ReadBoolean(name, "UseShredder", True)
        Return prof
    End Function

    Public Function getInGMK(ByVal size As Long) As String
        Return getInGMK(CDbl(size))
    End Function

    ''' <summary>
    ''' A byte count as text, e.g. 1536 gives "1.5 KB" and 0 gives "0 byte".
    ''' </summary>
    Public Function getInGMK(ByVal size As Double) As String
        If Math.Abs(size) >= 1073741824 Then Return Math.Round(size / 1073741824, 2) & " GB"
        If Math.Abs(size) >= 1048576 Then Return Math.Round(size / 1048576, 2) & " MB"
        If Math.Abs(size) >= 1024 Then Return Math.Round(size / 1024, 2) & " KB"
        Return size & " byte"
    End Function

    Public Sub setControlText(ByVal ctrl As Control, ByVal text As String)
        If ctrl.InvokeRequired Then
            ctrl.Invoke(New Action(Of Control, String)(AddressOf setControlText), ctrl, text)
        Else
            ctrl.Text = text
        End If
    End Sub

    Public Sub setControlVisibility(ByVal ctrl As Control, ByVal visible As Boolean)
        If ctrl.InvokeRequired Then
            ctrl.Invoke(New setControlVisitilityDelegate(AddressOf setControlVisibility), ctrl, visible)
        Else
            ctrl.Visible = visible
        End If
    End Sub

    ''' <summary>
    ''' The first running process of that name (without ".exe"), or Nothing.
    ''' </summary>
    Public Function getRunningProcess(ByVal name As String) As Process
        Dim procs() As Process = Process.GetProcessesByName(name)
        If procs.Length > 0 Then Return procs(0)
        Return Nothing
    End Function

    ''' <summary>
    ''' True only when a service of that name is installed; False when services can't be listed.
    ''' </summary>
    Public Function checkService(ByVal name As String) As Boolean
        Try
            For Each svc As ServiceProcess.ServiceController In ServiceProcess.ServiceController.GetServices()
                If String.Equals(svc.ServiceName, name, StringComparison.OrdinalIgnoreCase) Or String.Equals(svc.DisplayName, name, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
        Catch ex As Exception
            logDebug.WriteLine("checkService: " & ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The name trimmed, or "" when it is blank or can't be a file name.
    ''' </summary>
    Public Function GetnValidateProfileName(ByVal name As String) As String
        If IsNothing(name) Then Return ""
        name = name.Trim
        If name.IndexOfAny("\/:*?""<>|".ToCharArray) > -1 Or name.IndexOfAny(Path.GetInvalidFileNameChars) > -1 Then Return ""
        Return name
    End Function

    Public Sub saveMustValidateStatus()
        Try
            Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(AppRegKey)
            key.SetValue("mustValidateSN", mustValidateSN.ToString)
            key.Close()
        Catch ex As Exception
            logDebug.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Buys through the store and returns its result code as text: "0" when paid, "-3" when not.
    ''' </summary>
    Public Function purchase() As String
        Dim seller As New ESELLERATECONTROL365Lib.eSellerClass
        Return CStr(seller.Purchase(PublisherKey, activationID, store))
    End Function

    Public Function getTrialMessage() As String
        Dim sw As New IO.StringWriter
        sw.WriteLine("You are using the trial version of " & productName & ".")
        sw.WriteLine("Once its " & trialDays & " day trial period is over, this feature is available only in the purchased version.")
        sw.WriteLine("Would you like to purchase " & productName & " now?")
        Return sw.ToString
    End Function

    ''' <summary>
    ''' True once the trial period, counted from the first run kept under AppRegKey, is over.
    ''' </summary>
    Public Function isLockDownStarted() As Boolean
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(AppRegKey)
        Dim firstRun As Date
        If Not Date.TryParse(key.GetValue("firstRun", ""), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind, firstRun) Then
            firstRun = Now
            key.SetValue("firstRun", firstRun.ToString("o"))
        End If
        key.Close()
        Return Now.Subtract(firstRun).TotalDays > trialDays
    End Function
End Module
