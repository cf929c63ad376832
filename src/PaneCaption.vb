''' <summary>
''' A caption bar that draws its Text; Active switches it to the active colours.
''' </summary>
Public Class PaneCaption
    Inherits Control
    Private isActive As Boolean = False

    Public Sub New()
        ' The caption starts in the inactive colours.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property Active() As Boolean
        Get
            Return isActive
        End Get
        Set(ByVal value As Boolean)
            ' Setting the same value again causes no repaint.
            If value <> isActive Then
                isActive = value
                Invalidate()
            End If
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        ' The caption is drawn from Text, so a new text needs a repaint.
        Invalidate()
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim back As Color = If(isActive, SystemColors.ActiveCaption, SystemColors.InactiveCaption)
        Dim fore As Color = If(isActive, SystemColors.ActiveCaptionText, SystemColors.InactiveCaptionText)
        e.Graphics.Clear(back)
        ' Text too long for the bar ends in an ellipsis.
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, fore, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        MyBase.OnPaint(e)
    End Sub
End Class
