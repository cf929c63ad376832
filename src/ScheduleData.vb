' Holds the settings of one cleaning profile, and turns a scheduling interval and its unit into a
' TimeSpan. A profile name becomes a file path under the repository's profile folder through
' loadProfilePath, which also writes the path and name to the application's current-user registry
' key. setProfileName and the naming constructor both go through it, and getProfile calls it with
' "Default" when no path has been set yet. TimeSpanUtility stands alone: it stores a count and a
' unit and builds the span on request.
Option Explicit On

Imports Microsoft.Win32

<Serializable()> Public Class ProfileStruct
    Public profilePath As String
    Public profileName As String
    Public Interval As TimeSpan
    Public TimeInterval As Int32 = 30
    Public Timetype As String = "Minutes"
    Public lastRun As String
    Public isDirty As Boolean
    Public isScheduled As Boolean
    Public Ext As String
    Public tag As Object
    Public useShreder As Boolean
    Public isNewProfile As Boolean
    Public totalClean As Int64

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets the name and the profile's file path (through setProfileName).
    ''' </summary>
    Public Sub New(ByVal name As String)
        setProfileName(name)
    End Sub

    Public Sub loadProfilePath(Optional ByVal profname As String = "Default")

        ' Errors from the registry or the path are written to logDebug and not rethrown, so a
        ' caller cannot tell whether the path or the registry values were set.
        Try
            Dim Key As RegistryKey = Registry.CurrentUser.OpenSubKey(SamHistoryWiper.AppRegKey, True)
            If Not IO.Directory.Exists(IO.Path.Combine(SamHistoryWiper.Repository, "profile")) Then
                Try
                    IO.Directory.CreateDirectory(IO.Path.Combine(SamHistoryWiper.Repository, "profile"))
                Catch ex As Exception
                End Try
            End If
            ' The extension defaults to .prf only when Ext was never set, so a value assigned
            ' beforehand is kept.
            If IsNothing(Ext) Then
                Ext = ".prf"
            End If
            Try
                ' The extension is added only when it is missing, so "Daily" and "Daily.prf" both
                ' give Repository\profile\Daily.prf.
                profilePath = IO.Path.Combine(SamHistoryWiper.Repository, "profile\" & IIf(profname.EndsWith(Ext), profname, profname & Ext))
            Catch ex As Exception

            End Try
            Try
                Key.SetValue("profilePath", profilePath)
            Catch ex As Exception
                SamHistoryWiper.logDebug.WriteLine(ex.ToString)
            End Try
            profileName = profname
            Key.SetValue("profilename", profileName)
            Key.Close()

        Catch ex As Exception
            SamHistoryWiper.logDebug.WriteLine(ex.ToString)
        End Try
    End Sub

    Public Function getProfile() As String
        If profilePath = "" Then
            loadProfilePath("Default")
        End If
        Return profilePath
    End Function
    Public Sub setProfileName(ByVal name As String)
        ' An empty name is ignored, and both profileName and profilePath keep their old values.
        If name <> "" Then
            profileName = name
            loadProfilePath(name)

        End If
    End Sub
End Class
Public Class TimeSpanUtility
    Private t As Integer = 5
    Dim intervalType As String = "Minutes"
    Public Sub New(ByVal Interval As Integer, ByVal TimeType As String)
        t = Interval
        intervalType = TimeType
    End Sub
    Public Sub New(ByVal Interval As Double, ByVal TimeType As String)
        ' A value at or above Integer.MaxValue leaves t at its default of 5, and a smaller value
        ' is converted to Integer.
        If Integer.MaxValue > Interval Then
            t = Interval
        End If
        intervalType = TimeType
    End Sub
    Public Function getTimeSpan() As TimeSpan
        Dim tmspan As New TimeSpan
        Select Case LCase(intervalType)
            Case "minutes", "minute"
                tmspan = New TimeSpan(0, t, 0)
            Case "hours", "hour"
                tmspan = New TimeSpan(t, 0, 0)
            Case "days", "day"
                tmspan = New TimeSpan(t, 0, 0, 0)
            ' A unit not matched above is treated as minutes.
            Case Else
                tmspan = New TimeSpan(0, t, 0)
        End Select
        Return tmspan
    End Function
    Public Function getIntervalInMili() As Int64
        Dim Span As TimeSpan = getTimeSpan()
        ' The Double total is converted to Int64, so 2 hours gives 7,200,000.
        Return Span.TotalMilliseconds
    End Function
End Class
