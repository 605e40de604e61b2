' Stand-in for the SydeVex system-wide keyboard hook: a message filter that reports the key presses the application receives.
Namespace SydeVex.Utils.KeyboardHook
    Public Class KeyboardActivityHook
        Implements IMessageFilter
        Public Event KeyDown As KeyEventHandler

        Sub New()
            Application.AddMessageFilter(Me)
        End Sub

        ' WM_KEYDOWN, WM_SYSKEYDOWN: reported, never swallowed.
        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg = &H100 OrElse m.Msg = &H104 Then RaiseEvent KeyDown(Me, New KeyEventArgs(CType(m.WParam.ToInt32(), Keys) Or Control.ModifierKeys))
            Return False
        End Function
    End Class
End Namespace
