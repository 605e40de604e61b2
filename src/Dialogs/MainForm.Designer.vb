Namespace Dialogs
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer
        Friend WithEvents MenuBar As System.Windows.Forms.MainMenu
        Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents PlaybackMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents OptionsMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents VideoPlayer As AxWMPLib.AxWindowsMediaPlayer

    End Class
End Namespace
