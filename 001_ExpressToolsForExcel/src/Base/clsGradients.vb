Namespace Base
    Public Class clsGradients

        ''' <summary>
        ''' Paints the control's background as a vertical gradient from color1 to color2.
        ''' </summary>
        Public Shared Sub PaintControl(ByVal ctrl As Control, ByVal color1 As Color, ByVal color2 As Color)
            ' A Bitmap cannot have zero width or height, so an empty control keeps its current
            ' background.
            If ctrl.Width = 0 OrElse ctrl.Height = 0 Then Exit Sub
            Dim bmp As New Bitmap(ctrl.Width, ctrl.Height)
            Using g As Graphics = Graphics.FromImage(bmp), oBrush As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, bmp.Width, bmp.Height), color1, color2, Drawing2D.LinearGradientMode.Vertical)
                g.FillRectangle(oBrush, 0, 0, bmp.Width, bmp.Height)
            End Using
            ' Stretch keeps the gradient covering the control if it is resized later, although the
            ' bitmap is not redrawn.
            ctrl.BackgroundImageLayout = ImageLayout.Stretch
            ctrl.BackgroundImage = bmp
        End Sub

    End Class
End Namespace
