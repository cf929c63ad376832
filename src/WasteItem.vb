''' <summary>
''' One junk entry of the junk-item manager: what to clean, where, and how.
''' </summary>
Public Class WasteItem
    Public id As String
    Public title As String
    Public folder As String
    Public filter As String
    Public description As String
    ''' <summary>
    ''' Files older than this are cleaned.
    ''' </summary>
    Public FileTimeStamp As TimeSpan
    Public includeSubFolders As Boolean
    Public useShredder As Boolean
    Public obj As Object
End Class
