' Stand-in for the outside control library VbPowerPack, which no package registry serves: a
' button that shows NormalImage, PressedImage while pressed and HoverImage under the mouse.
Namespace VbPowerPack
    Public Enum ImageButtonSizeMode
        Normal
        CenterImage
        Stretch
        StretchImage
    End Enum

    Public Class ImageButton
        Inherits Button
        Public Property NormalImage As Image
        Public Property PressedImage As Image
        Public Property HoverImage As Image
        Public Property SizeMode As ImageButtonSizeMode = ImageButtonSizeMode.Normal
        Private hover As Boolean
        Private pressed As Boolean

        ''' <summary>
        ''' The image for the button's state, falling back to NormalImage.
        ''' </summary>
        Private Function currentImage() As Image
            If pressed AndAlso Not IsNothing(PressedImage) Then Return PressedImage
            If hover AndAlso Not IsNothing(HoverImage) Then Return HoverImage
            Return NormalImage
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim img As Image = currentImage()
            If IsNothing(img) Then
                MyBase.OnPaint(e)
                Return
            End If
            e.Graphics.Clear(If(BackColor = Color.Transparent AndAlso Not IsNothing(Parent), Parent.BackColor, BackColor))
            Select Case SizeMode
                Case ImageButtonSizeMode.Stretch, ImageButtonSizeMode.StretchImage
                    e.Graphics.DrawImage(img, ClientRectangle)
                Case ImageButtonSizeMode.CenterImage
                    e.Graphics.DrawImage(img, (Width - img.Width) \ 2, (Height - img.Height) \ 2, img.Width, img.Height)
                Case Else
                    e.Graphics.DrawImage(img, 0, 0, img.Width, img.Height)
            End Select
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            hover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            hover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            pressed = True
            Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            pressed = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub
    End Class
End Namespace
