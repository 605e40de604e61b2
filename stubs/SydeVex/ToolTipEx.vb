' Stand-in for the SydeVex ToolTipEx: an owner-drawn tooltip on a gradient background.
Namespace SydeVex.ToolTipEx.SydeVex.WinControls
    Public Class ToolTipEx
        Inherits ToolTip
        Public Property GradientStartColor As Color = Color.White
        Public Property GradientEndColor As Color = Color.LightSteelBlue

        Sub New(Optional container As ComponentModel.IContainer = Nothing)
            OwnerDraw = True
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Private Sub PaintTip(sender As Object, e As DrawToolTipEventArgs) Handles Me.Draw
            Using b As New Drawing2D.LinearGradientBrush(e.Bounds, GradientStartColor, GradientEndColor, 90.0F)
                e.Graphics.FillRectangle(b, e.Bounds)
            End Using
            e.DrawBorder()
            e.DrawText()
        End Sub
    End Class
End Namespace
