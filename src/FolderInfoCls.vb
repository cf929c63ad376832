''' <summary>
''' A folder and the size of all files below it. Ordered biggest first; folders of the same size
''' are ordered by path, so that both fit in a sorted list.
''' </summary>
Public Class FolderInfoCls
    Implements IComparable(Of FolderInfoCls)
    Public FolderName As String
    Public FullPath As String
    ''' <summary>
    ''' In bytes.
    ''' </summary>
    Public FolderSize As Long

    Public Sub New(ByVal name As String, ByVal fullPath As String, ByVal size As Long)
        FolderName = name
        Me.FullPath = fullPath
        FolderSize = size
    End Sub

    Public Function CompareTo(ByVal other As FolderInfoCls) As Integer Implements IComparable(Of FolderInfoCls).CompareTo
        If FolderSize <> other.FolderSize Then Return other.FolderSize.CompareTo(FolderSize)
        Return String.CompareOrdinal(FullPath, other.FullPath)
    End Function
End Class
