' Stand-in for the outside eraser library SureEraser.com.cylemex.Eraser, which no package registry
' serves: it overwrites a file's bytes the given number of times, then deletes it.
Imports System.IO

Namespace SureEraser.com.cylemex.Eraser
    Public Class clsSureEraser
        Public Event WipeSuccessfullEvent(ByVal fileName As String, ByVal status As String)
        Public Event WipeErrorEvent(ByVal fileName As String, ByVal status As String)
        Private log As TextWriter
        Private passes As Integer = 1

        Public Sub New(ByVal log As TextWriter)
            Me.log = log
        End Sub

        Public Sub setEraserRepetition(ByVal count As Integer)
            If count > 0 Then passes = count
        End Sub

        ''' <summary>
        ''' Each pass writes zeros, ones or random bytes in turn over the whole file.
        ''' </summary>
        Public Sub Wipe(ByVal fileName As String, ByVal flag As Boolean)
            Try
                Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Write)
                    Dim buf(65535) As Byte
                    Dim rnd As New Random
                    For pass As Integer = 0 To passes - 1
                        Select Case pass Mod 3
                            Case 0 : Array.Clear(buf, 0, buf.Length)
                            Case 1 : For i As Integer = 0 To buf.Length - 1 : buf(i) = 255 : Next
                            Case 2 : rnd.NextBytes(buf)
                        End Select
                        fs.Position = 0
                        Dim left As Long = fs.Length
                        While left > 0
                            Dim n As Integer = CInt(Math.Min(left, buf.Length))
                            fs.Write(buf, 0, n)
                            left -= n
                        End While
                        fs.Flush(True)
                    Next
                End Using
                File.Delete(fileName)
                log.WriteLine("wiped " & fileName & " in " & passes & " passes")
                RaiseEvent WipeSuccessfullEvent(fileName, "wiped")
            Catch ex As Exception
                log.WriteLine("wipe of " & fileName & " failed: " & ex.Message)
                RaiseEvent WipeErrorEvent(fileName, ex.Message)
            End Try
        End Sub
    End Class
End Namespace
