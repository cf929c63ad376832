''' <summary>
''' A control that reports its user's actions to whoever hosts it.
''' </summary>
Public Interface Ievent
    Event eventHideToOccured(ByVal sender As Object, ByVal e As Object)
    Event eventOccured(ByVal sender As Object, ByVal e As Object)
    Event ItemClicked(ByVal sender As Object, ByVal e As Object)
End Interface
