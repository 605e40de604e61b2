' Stand-in for the NineRays widgets: plain self-drawn slider, knob, level bar, LED digits, text matrix and button.
Namespace NineRays.Win.Widgets

    ' Shared base: a double-buffered control holding an Integer clamped to Minimum..Maximum.
    Public MustInherit Class RangeControl
        Inherits Control
        Private _min, _value As Integer, _max As Integer = 100
        Public Event ValueChanged As EventHandler

        Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property Minimum As Integer
            Get
                Return _min
            End Get
            Set(v As Integer)
                _min = v
                Value = _value
                Invalidate()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(v As Integer)
                _max = v
                Value = _value
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(v As Integer)
                v = Math.Max(_min, Math.Min(_max, v))
                If v = _value Then Return
                _value = v
                Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected ReadOnly Property Fraction As Single
            Get
                Return If(_max > _min, CSng((_value - _min) / (_max - _min)), 0)
            End Get
        End Property
    End Class

    Public Class Slider
        Inherits RangeControl
        Public Property ActiveLedColor As Color = Color.Lime
        Public Property InactiveLedColor As Color = Color.DarkGreen
        Public Property StartColor As Color = Color.Navy
        Public Property EndColor As Color = Color.DodgerBlue

        Private Sub Track(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then Value = Minimum + CInt((Maximum - Minimum) * e.X / Math.Max(1, Width - 1))
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Track(e)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Track(e)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim r As New Rectangle(0, Height \ 3, Math.Max(1, Width - 1), Math.Max(1, Height \ 3)), x = CInt(Fraction * r.Width)
            Using i As New SolidBrush(InactiveLedColor), g As New Drawing2D.LinearGradientBrush(r, StartColor, EndColor, 0F), a As New SolidBrush(ActiveLedColor), p As New Pen(ForeColor)
                e.Graphics.FillRectangle(i, r)
                e.Graphics.FillRectangle(g, 0, r.Y, x, r.Height)
                e.Graphics.DrawRectangle(p, r)
                e.Graphics.FillRectangle(a, x - 2, 0, 5, Height)
            End Using
        End Sub
    End Class

    Public Class Knob
        Inherits RangeControl
        Public Property DialColor As Color = Color.Gray
        Public Property HighDialColor As Color = Color.OrangeRed
        Public Property ActiveLedColor As Color = Color.Lime
        Public Property InactiveLedColor As Color = Color.DarkGreen
        Private _y, _v As Integer

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _y = e.Y
            _v = Value
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then Value = _v + CInt((_y - e.Y) * (Maximum - Minimum) / 100)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics, c = (Math.Min(Width, Height) - 1) / 2.0F, f = Fraction
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For i = 0 To 10 ' 11 LEDs on a 270° arc
                Dim a = (135 + 27 * i) * Math.PI / 180
                Using b As New SolidBrush(If(i < f * 10 + 0.5, ActiveLedColor, InactiveLedColor))
                    g.FillEllipse(b, CSng(c + Math.Cos(a) * (c - 3) - 2), CSng(c + Math.Sin(a) * (c - 3) - 2), 4, 4)
                End Using
            Next
            Dim t = (135 + 270 * f) * Math.PI / 180
            Using b As New SolidBrush(If(f > 0.75, HighDialColor, DialColor)), p As New Pen(ForeColor, 2)
                g.FillEllipse(b, 8, 8, c * 2 - 16, c * 2 - 16)
                g.DrawLine(p, c, c, CSng(c + Math.Cos(t) * (c - 10)), CSng(c + Math.Sin(t) * (c - 10)))
            End Using
        End Sub
    End Class

    Public Class LevelBar
        Inherits RangeControl
        Public Property LowColor As Color = Color.Lime
        Public Property MidColor As Color = Color.Yellow
        Public Property HighColor As Color = Color.Red

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim f = Fraction
            Using b As New SolidBrush(If(f < 0.6, LowColor, If(f < 0.85, MidColor, HighColor)))
                If Height > Width Then
                    e.Graphics.FillRectangle(b, 0, Height - CInt(f * Height), Width, CInt(f * Height))
                Else
                    e.Graphics.FillRectangle(b, 0, 0, CInt(f * Width), Height)
                End If
            End Using
        End Sub
    End Class

    Public Class DigitalLED
        Inherits Control
        Public Property ActiveColor As Color = Color.Lime
        Public Property InactiveColor As Color = Color.FromArgb(32, 48, 32)

        Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        ' One cell per character: a ghost "8" under each digit, then the character.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim w = Width / Math.Max(1, Text.Length), flags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding
            Using f As New Font(FontFamily.GenericMonospace, CSng(Math.Max(1, Math.Min(Height * 0.8, w * 1.5))), FontStyle.Bold, GraphicsUnit.Pixel)
                For i = 0 To Text.Length - 1
                    Dim r As New Rectangle(CInt(i * w), 0, CInt(w), Height)
                    If Char.IsDigit(Text(i)) Then TextRenderer.DrawText(e.Graphics, "8", f, r, InactiveColor, flags)
                    TextRenderer.DrawText(e.Graphics, Text(i), f, r, ActiveColor, flags)
                Next
            End Using
        End Sub
    End Class

    Public Class Matrix
        Inherits Control

        Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
        End Sub
    End Class

    Public Class MultimediaButton
        Inherits Control
        Public Property HoverColor As Color = Color.LightSteelBlue
        Private _hover As Boolean

        Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If _hover Then
                Using b As New SolidBrush(HoverColor)
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, ForeColor, ButtonBorderStyle.Solid)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

End Namespace
