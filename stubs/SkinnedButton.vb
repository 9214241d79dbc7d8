' Stand-in for the skinned button control (button.UI.SkinnedButton), which no registry serves: a button that
' draws the image for its state, with its text over it in its ForeColor.
Namespace button.UI
    Public Class SkinnedButton
        Inherits System.Windows.Forms.Button

        Private hovered As Boolean
        Private pressed As Boolean

        Public Property DefaultImage() As Image
        Public Property DisabledImage() As Image
        Public Property HoverImage() As Image
        Public Property NormalImage() As Image
        Public Property PressedImage() As Image

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            hovered = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            hovered = False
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

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim image As Image
            If Not Enabled Then
                image = DisabledImage
            ElseIf pressed Then
                image = PressedImage
            ElseIf hovered Then
                image = HoverImage
            ElseIf Focused Then
                image = DefaultImage
            Else
                image = NormalImage
            End If
            If image Is Nothing Then image = NormalImage
            If image IsNot Nothing Then e.Graphics.DrawImage(image, ClientRectangle)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor)
        End Sub
    End Class
End Namespace
