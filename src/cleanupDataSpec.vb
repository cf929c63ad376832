' Describes one cleanup target: a set of folder paths, a set of file filters, and options such as
' subfolders and shredding. setFolderList expands a specification string into concrete paths, and
' setFilterList adds filter patterns. Both methods add to the existing list rather than replacing
' it, and they create the list first if it is Nothing. isFolder turns True once PathList holds any
' entry.
Option Explicit On

Imports System.IO
<Serializable()> Public Class CleanupDataSpec

    Public FilterList As List(Of String)
    Public isFolder As Boolean
    Public includeSubFolders As Boolean = False
    Public useShredder As Boolean = False
    Public PathList As List(Of String)
    Public Title As String
    Public Description As String
    Public id As String = ""
    Public FileTimeStamp As New TimeSpan

    Public Sub New()

        PathList = New List(Of String)
        FilterList = New List(Of String)
    End Sub

    Public Sub setFolderList(ByVal folder As String)
        If IsNothing(PathList) Then
            PathList = New List(Of String)
        End If
        If Not IsNothing(folder) Then
            If folder.IndexOf("|") > -1 Then 'multiple list
                Dim DrvList() As String
                Dim drvStr As String
                For Each sFolder As String In Split(folder, "|")
                    ' In a list of several entries, a leading ? is replaced by the letter of each
                    ' fixed drive, so ?:\Temp becomes C:\Temp and D:\Temp when both drives are
                    ' fixed.
                    If sFolder.StartsWith("?") Then
                        'loop over all logical drives
                        DrvList = System.Environment.GetLogicalDrives()
                        For Each Drv As String In DrvList
                            'if drive is fixed do the subst
                            Dim drvType As DriveInfo = My.Computer.FileSystem.GetDriveInfo(Drv)
                            If drvType.DriveType = DriveType.Fixed Then
                                drvStr = Left(Drv, 1) & Right(sFolder, Len(sFolder) - 1)
                                PathList.Add(drvStr)
                            End If
                        Next
                    Else
                        ' Any other entry is taken as a list of one.
                        setFolderList(sFolder)
                    End If
                Next
            Else
                ' In a single entry, ? is replaced by the system drive letter alone, and every ?
                ' in the string is replaced, not only the first one.
                If folder.StartsWith("?") Then ' match on any
                    Dim drive As String
                    drive = Left(Environment.GetFolderPath(Environment.SpecialFolder.System), 1)
                    drive = folder.Replace("?", drive)
                    PathList.Add(drive)
                ElseIf folder.StartsWith("%") And folder.EndsWith("%") Then
                    Dim str As String = Environment.ExpandEnvironmentVariables(folder)
                    If str <> "" Then
                        PathList.Add(str)
                    End If
                ElseIf folder.StartsWith("%") Then
                    Dim str As String = Environment.ExpandEnvironmentVariables(folder)
                    PathList.Add(str)
                Else
                    PathList.Add(folder)
                End If
            End If

            ' isFolder is only ever set to True and never cleared, and it also turns True when
            ' PathList already had entries before this call.
            If PathList.Count > 0 Then
                isFolder = True
            End If

        End If
    End Sub
    Public Sub setFilterList(ByVal filter As String)
        If IsNothing(FilterList) Then
            FilterList = New List(Of String)
        End If
        If Not IsNothing(filter) Then
            If filter.IndexOf("|") > -1 Then
                ' Split keeps empty pieces, so "a||b" adds an empty filter between a and b.
                FilterList.AddRange(Split(filter, "|"))
            Else
                FilterList.Add(filter)
            End If
        End If
    End Sub
End Class
