''' <summary>
''' A tool panel that the main window can dock in its panel or move into a FormUndockable.
''' </summary>
Public Interface iDockable
    Event closing(ByVal sender As Object, ByVal e As Object)
    Event DockRequested(ByVal sender As Object, ByVal e As EventArgs)
    Event UnDockRequested(ByVal sender As Object, ByVal e As Object)
    Event DataDispatched(ByVal sender As Object, ByVal e As Object)
    Sub closeRequested()
    Function getTitle() As String
    Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True)
End Interface
