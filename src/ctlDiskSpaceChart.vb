' Shows a disk's capacity, free space and used space, each as a byte count and as text from
' SamHistoryWiper.getInGMK.
Imports System.Math

Public Class ctlDiskSpaceChart



    Private Sub ctlDiskSpaceChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub setDiskSpaceInfo(ByVal curDiskSize As Long, ByVal curDiskFree As Long, ByVal curDiskSpaceUse As Long)
        ' Str gives non-negative numbers a leading space where the sign would go, so 100 shows as
        ' " 100 bytes".
        LblCapacityBytes.Text = Str(curDiskSize) + " bytes"
        LblCapacityK.Text = SamHistoryWiper.getInGMK(curDiskSize)
        LblFreeBytes.Text = Str(curDiskFree) + " bytes"
        LblFreeK.Text = SamHistoryWiper.getInGMK(curDiskFree)
        LlbUsedBytes.Text = Str(curDiskSpaceUse) + " bytes"
        LblUsedK.Text = SamHistoryWiper.getInGMK(curDiskSpaceUse)
    End Sub

End Class
