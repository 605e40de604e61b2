' Stand-in for the VerticalProgressBar control: a bar filled from the bottom in ForeColor over BackColor.
Namespace VerticalProgressBar
    Public Class VerticalProgressBar
        Inherits Global.NineRays.Win.Widgets.RangeControl

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim h = CInt(Fraction * Height)
            Using b As New SolidBrush(ForeColor)
                e.Graphics.FillRectangle(b, 0, Height - h, Width, h)
            End Using
        End Sub
    End Class
End Namespace
