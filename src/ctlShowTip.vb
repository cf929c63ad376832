''' <summary>
''' Declares the control class; this part adds no members or behaviour.
''' </summary>
Public Class ctlShowTip

End Class
