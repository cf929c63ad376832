Imports System.IO

''' <summary>
''' Adds up the size of each immediate subfolder of a folder; runs on SpaceExplorer's scan thread.
''' </summary>
Public Class FolderExplorerClass
    Public Event ScanStatus(ByVal FolderFullName As String, ByVal folderShortName As String)
    ''' <summary>
    ''' The table holds the key "sortedlist": a SortedList(Of FolderInfoCls, String), biggest first.
    ''' </summary>
    Public Event FolderScanCompleted(ByVal sender As Object, ByVal FolderInfo As Hashtable)
    ''' <summary>
    ''' The table holds the key "error" with the message.
    ''' </summary>
    Public Event FolderScanErrors(ByVal sender As Object, ByVal FolderInfo As Hashtable)
    Private fullPath As String

    Public Sub New(ByVal fullPath As String)
        Me.fullPath = fullPath
    End Sub

    Public Sub scanCurrentFolder(ByVal path As Object)
        Dim ht As New Hashtable
        Try
            If IsNothing(path) Then path = fullPath
            Dim sorted As New SortedList(Of FolderInfoCls, String)
            For Each d As DirectoryInfo In New DirectoryInfo(CStr(path)).GetDirectories()
                RaiseEvent ScanStatus(d.FullName, d.Name)
                sorted.Add(New FolderInfoCls(d.Name, d.FullName, getFolderSize(d)), d.FullName)
            Next
            ht.Add("sortedlist", sorted)
        Catch ex As Exception
            SamHistoryWiper.logDebug.WriteLine("in scanCurrentFolder: " & ex.ToString)
            ht.Add("error", ex.Message)
            RaiseEvent FolderScanErrors(Me, ht)
            Return
        End Try
        RaiseEvent FolderScanCompleted(Me, ht)
    End Sub

    ''' <summary>
    ''' The size of all files below the folder; what can't be read, and links, are skipped.
    ''' </summary>
    Private Function getFolderSize(ByVal dir As DirectoryInfo) As Long
        Dim size As Long = 0
        Try
            For Each f As FileInfo In dir.GetFiles()
                size += f.Length
            Next
            For Each d As DirectoryInfo In dir.GetDirectories()
                If (d.Attributes And FileAttributes.ReparsePoint) = 0 Then size += getFolderSize(d)
            Next
        Catch ex As Exception
        End Try
        Return size
    End Function
End Class
