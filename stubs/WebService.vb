' Stand-in for the vendor's licence web service (com.alsarix.web), a server that is not reachable
' from here. Its serial number check refuses, always.
Namespace com.alsarix.web
    Public Class Service1
        Public Function validateSNES(ByVal appID As String, ByVal serialNumber As String, ByVal name As String, ByVal publisherKey As String) As Integer
            Return 0
        End Function
    End Class
End Namespace
