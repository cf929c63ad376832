''' <summary>
''' Implements Ievent, signalling its listener through events: setClose raises eventOccured, the
''' hide button raises eventHideToOccured, and setBackgroundImage puts one image on both the control
''' and its main table panel.
''' </summary>
Public Class ctlProgress
    Implements Ievent
    Public Sub setClose()
        RaiseEvent eventOccured(Me, Nothing)
    End Sub
    Public Sub setBackgroundImage(ByVal img As Image)
        ' Nothing is ignored, leaving both backgrounds unchanged.
        If IsNothing(img) = False Then
            Me.BackgroundImage = img
            Me.mainTablePanel.BackgroundImage = img
        End If
    End Sub
    Public Event eventHideToOccured As Ievent.eventHideToOccuredEventHandler Implements Ievent.eventHideToOccured
    Public Event eventOccured As Ievent.eventOccuredEventHandler Implements Ievent.eventOccured
    Public Event ItemClicked As Ievent.ItemClickedEventHandler Implements Ievent.ItemClicked


    Private Sub ButHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButHide.Click
        RaiseEvent eventHideToOccured(Me, Nothing)
    End Sub
End Class
