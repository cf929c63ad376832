' Stand-in for the store's ActiveX control (ESELLERATECONTROL365Lib), which is COM and Windows-only
' and no package registry serves. Its licence checks refuse, always; its store answers unpaid
' unless a test's own call sets PurchaseResult.
Namespace ESELLERATECONTROL365Lib
    Public Class eSellerClass
        ''' <summary>
        ''' The result code of Purchase: -3, unpaid. Only a test sets it.
        ''' </summary>
        Public Shared PurchaseResult As Integer = -3

        Public Function ValidateSerialNumber(ByVal serialNumber As String, ByVal name As String, ByVal extra As String, ByVal publisherKey As String) As Integer
            Return 0
        End Function

        Public Function ValidateActivation(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String) As Integer
            Return -25001
        End Function

        Public Function ActivateSerialNumber(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String, ByVal flags As Integer) As Integer
            Return -25001
        End Function

        Public Function Purchase(ByVal publisherKey As String, ByVal activationID As String, ByVal storeUrl As String) As Integer
            Return PurchaseResult
        End Function
    End Class
End Namespace
