''' <summary>
''' The shredder's options: whether the multi-pass erase is on and how many passes. The values are
''' kept in the module's aShredderData and each change is reported through ItemClicked.
''' </summary>
Public Class ctlShreddrerPanel
    Implements Ievent

    Public Event eventHideToOccured(ByVal sender As Object, ByVal e As Object) Implements Ievent.eventHideToOccured
    Public Event eventOccured(ByVal sender As Object, ByVal e As Object) Implements Ievent.eventOccured
    Public Event ItemClicked(ByVal sender As Object, ByVal e As Object) Implements Ievent.ItemClicked

    ''' <summary>
    ''' The handlers are hooked after InitializeComponent, whose settings are not the user's.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler ChkTurnOn.CheckedChanged, AddressOf ChkTurnOn_CheckedChanged
        AddHandler TrackBar1.ValueChanged, AddressOf TrackBar1_ValueChanged
    End Sub

    Private Sub ChkTurnOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNothing(aShredderData) Then aShredderData = New ShredderData
        aShredderData.enabled = ChkTurnOn.Checked
        RaiseEvent ItemClicked(Me, Nothing)
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNothing(aShredderData) Then aShredderData = New ShredderData
        aShredderData.eraseCount = TrackBar1.Value
        LblPasses.Text = TrackBar1.Value & " pass(es)"
        RaiseEvent ItemClicked(Me, Nothing)
    End Sub
End Class
