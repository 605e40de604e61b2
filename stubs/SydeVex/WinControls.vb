' Stand-in for the SydeVex WinControls: a colour with alpha, a gradient panel and a list view that reports scrolling.
Namespace SydeVex.WinControls

    Public Class ColorWithAlpha
        Inherits Control
        Public Property Color As Color
        Public Property Alpha As Integer = 255
    End Class

    <Flags> Public Enum Corner
        None = 0
        TopLeft = 1
        TopRight = 2
        BottomLeft = 4
        BottomRight = 8
        All = 15
    End Enum

    Public Enum ImagePosition
        Center
        TopLeft
        TopRight
        BottomLeft
        BottomRight
    End Enum

    ' Paints a gradient from Colors, the Image and the border; the rounding and the other layout settings are only kept.
    Public Class GradientPanel
        Inherits Panel
        Public Property Border As Boolean
        Public Property BorderColor As Color
        Public ReadOnly Property Colors As New List(Of ColorWithAlpha)
        Public Property ContentPadding As Padding
        Public Property CornerRadius As Integer
        Public Property Corners As Corner
        Public Property Gradient As Boolean = True
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public Property GradientOffset As Single
        Public Property GradientSize As Size
        Public Property GradientWrapMode As Drawing2D.WrapMode
        Public Property Grayscale As Boolean
        Public Property Image As Image
        Public Property ImageAlpha As Integer = 255
        Public Property ImagePadding As Padding
        Public Property ImagePosition As ImagePosition
        Public Property ImageSize As Size
        Public Property Rounded As Boolean

        Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics, r = ClientRectangle
            If Gradient AndAlso Colors.Count > 0 AndAlso r.Width > 0 AndAlso r.Height > 0 Then
                Dim cb As New Drawing2D.ColorBlend(Math.Max(2, Colors.Count))
                For i = 0 To cb.Colors.Length - 1
                    Dim c = Colors(Math.Min(i, Colors.Count - 1))
                    cb.Colors(i) = Color.FromArgb(c.Alpha, c.Color)
                    cb.Positions(i) = CSng(i / (cb.Colors.Length - 1))
                Next
                Using b As New Drawing2D.LinearGradientBrush(r, Color.Black, Color.Black, GradientMode) With {.InterpolationColors = cb}
                    g.FillRectangle(b, r)
                End Using
            End If
            If Image IsNot Nothing Then
                Dim s = If(ImageSize.IsEmpty, Image.Size, ImageSize), p = ImagePadding, pos = ImagePosition
                Dim x = If(pos = ImagePosition.Center, (Width - s.Width) \ 2, If(pos = ImagePosition.TopLeft OrElse pos = ImagePosition.BottomLeft, p.Left, Width - s.Width - p.Right))
                Dim y = If(pos = ImagePosition.Center, (Height - s.Height) \ 2, If(pos = ImagePosition.TopLeft OrElse pos = ImagePosition.TopRight, p.Top, Height - s.Height - p.Bottom))
                Using a As New Imaging.ImageAttributes
                    a.SetColorMatrix(New Imaging.ColorMatrix With {.Matrix33 = ImageAlpha / 255.0F})
                    g.DrawImage(Image, New Rectangle(x, y, s.Width, s.Height), 0, 0, Image.Width, Image.Height, GraphicsUnit.Pixel, a)
                End Using
            End If
            If Border Then ControlPaint.DrawBorder(g, r, BorderColor, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub
    End Class

    ' After a scroll bar, wheel or key scroll the top item tells whether the view moved.
    Public Class DragDropListView
        Inherits ListView
        Public Event LVScrollEvent As EventHandler
        Private _top As Integer = -1

        Public Sub New()
            ' Mono's managed ListView scrolls with scroll bar controls of its own, which send it no WM_VSCROLL.
            For Each f As Reflection.FieldInfo In GetType(ListView).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim bar As ScrollBar = TryCast(f.GetValue(Me), ScrollBar)
                If bar IsNot Nothing Then AddHandler bar.ValueChanged, Sub() TopChanged()
            Next
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg <> &H115 AndAlso m.Msg <> &H20A AndAlso m.Msg <> &H100 Then Return ' WM_VSCROLL, WM_MOUSEWHEEL, WM_KEYDOWN
            TopChanged()
        End Sub

        Private Sub TopChanged()
            Dim t = If(TopItem Is Nothing, -1, TopItem.Index)
            If t = _top Then Return
            _top = t
            RaiseEvent LVScrollEvent(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
