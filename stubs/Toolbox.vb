' Stand-in for the vendor's toolbox library (namespace com.alsarix.toolbox), which no package
' registry serves. Only the members that formSplash and the module SamHistoryWiper call are here.
' Every licence check in it refuses, always: no serial number is valid with this stand-in.
' Mail to the vendor and the patch download reach no server: they report failure.
Imports System.Security.Cryptography
Imports Microsoft.Win32

Namespace com.alsarix.toolbox
    Public Module samToolBox
        ''' <summary>
        ''' Keeps the licence holder's details under HKCU\Software\alsarix\toolbox.
        ''' </summary>
        Public Sub saveLicense(ByVal serialNumber As String, ByVal firstName As String, ByVal lastName As String)
            Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\alsarix\toolbox")
            key.SetValue("serialNumber", serialNumber)
            key.SetValue("name", firstName & " " & lastName)
            key.Close()
        End Sub

        ''' <summary>
        ''' The licence server is not reachable from here: refuses, always.
        ''' </summary>
        Public Function validateProtexisSN(ByVal serialNumber As String, ByVal firstName As String, ByVal lastName As String) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' No mail reaches the vendor from here: reports that nothing was sent.
        ''' </summary>
        Public Function notifyRemote(ByVal subject As String, ByVal body As String, ByVal mailTo As String, ByVal mailFrom As String) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' No patch is downloaded from here: reports failure.
        ''' </summary>
        Public Function downloadApplyEsseleratePatch(ByVal url As String) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' The key under HKEY_CURRENT_USER, created when it is opened for writing.
        ''' </summary>
        Public Function getRegistryKey(ByVal path As String, ByVal writable As Boolean) As RegistryKey
            If writable Then Return Registry.CurrentUser.CreateSubKey(path)
            Return Registry.CurrentUser.OpenSubKey(path, False)
        End Function
    End Module

    Public Class SystemManagementTool
        Public Function isPlatform64bit() As Boolean
            Return Environment.Is64BitOperatingSystem
        End Function

        ''' <summary>
        ''' Encrypts for the current user only, as base64 text.
        ''' </summary>
        Public Function EncryptData(ByVal data As String) As String
            Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(data)
            Return Convert.ToBase64String(ProtectedData.Protect(bytes, Nothing, DataProtectionScope.CurrentUser))
        End Function
    End Class

    Public Class ClsTools
        ''' <summary>
        ''' SHA-256 of the text's UTF-8 bytes, in hex.
        ''' </summary>
        Public Shared Function GenerateHash(ByVal data As String) As String
            Using sha As SHA256 = SHA256.Create()
                Return BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(data))).Replace("-", "")
            End Using
        End Function
    End Class

    Public Class clsNumero
        ''' <summary>
        ''' The vendor's serial number check: refuses, always.
        ''' </summary>
        Public Function vNS(ByVal serialNumber As String, ByVal firstName As String, ByVal lastName As String) As String
            Return "Invalid"
        End Function
    End Class
End Namespace
