''' <summary>
''' A borderless form that hosts one control and closes when that control raises Ievent's
''' eventOccured or eventHideToOccured.
''' </summary>
Public Class frmPopup

    Public Sub addCleanControl(ByVal ctl As Control)
        Me.Controls.Clear()
        Me.ClientSize = ctl.Size
        Me.Controls.Add(ctl)
        ctl.Dock = DockStyle.Fill
        If TypeOf ctl Is Ievent Then
            Dim ev As Ievent = CType(ctl, Ievent)
            AddHandler ev.eventOccured, AddressOf closePopup
            AddHandler ev.eventHideToOccured, AddressOf closePopup
        End If
    End Sub

    Private Sub closePopup(ByVal sender As Object, ByVal e As Object)
        Me.Close()
    End Sub
End Class
