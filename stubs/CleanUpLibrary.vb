' Stand-in for the vendor's clean-up library (namespace alsarix.CleanUpLibrary), which no package
' registry serves: it lists the cookie files of the cookies folder and edits a Firefox cookies.txt.
' Where the system names no cookies folder (as on Mono), the environment variable COOKIES names it.
Imports System.IO

Namespace alsarix.CleanUpLibrary
    Public Class clsWiper
        ''' <summary>
        ''' The full paths of the files in the cookies folder, index.dat only when asked; Nothing
        ''' when there is no such folder.
        ''' </summary>
        Public Function getCookies(Optional ByVal withIndex As Boolean = False) As String()
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.Cookies)
            If folder = "" Then folder = Environment.GetEnvironmentVariable("COOKIES")
            If folder = "" OrElse Not Directory.Exists(folder) Then Return Nothing
            Dim list As New List(Of String)
            For Each f As String In Directory.GetFiles(folder)
                If withIndex Or Not Path.GetFileName(f).Equals("index.dat", StringComparison.OrdinalIgnoreCase) Then list.Add(f)
            Next
            Return list.ToArray
        End Function
    End Class

    ''' <summary>
    ''' Works on the cookies.txt of the first Firefox profile under the user's application data.
    ''' </summary>
    Public Class FirefoxCookieManagerImpl
        Private cookieFile As String
        Private lines As New List(Of String)

        Public Sub loadCookies()
            lines.Clear()
            Dim profiles As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Mozilla", "Firefox", "Profiles")
            If Not Directory.Exists(profiles) Then Return
            For Each dir As String In Directory.GetDirectories(profiles)
                If File.Exists(Path.Combine(dir, "cookies.txt")) Then
                    cookieFile = Path.Combine(dir, "cookies.txt")
                    lines.AddRange(File.ReadAllLines(cookieFile))
                    Return
                End If
            Next
        End Sub

        Public Function getOrgCookiesList() As List(Of String)
            Return lines
        End Function

        Public Sub removeCookieRaw(ByVal line As String)
            Dim i As Integer = lines.FindIndex(Function(l) l.Trim = line)
            If i > -1 Then lines.RemoveAt(i)
        End Sub

        Public Sub saveCookieFile()
            If Not IsNothing(cookieFile) Then File.WriteAllLines(cookieFile, lines.ToArray)
        End Sub
    End Class
End Namespace
