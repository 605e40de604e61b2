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
        Friend WithEvents QuestionMenuItem As System.Windows.Forms.MenuItem

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.MenuBar = New System.Windows.Forms.MainMenu(Me.components)
            Me.FileMenuItem = New System.Windows.Forms.MenuItem
            Me.ExitMenuItem = New System.Windows.Forms.MenuItem
            Me.PlaybackMenuItem = New System.Windows.Forms.MenuItem
            Me.OptionsMenuItem = New System.Windows.Forms.MenuItem
            Me.QuestionMenuItem = New System.Windows.Forms.MenuItem
            Me.HelpMenuItem = New System.Windows.Forms.MenuItem
            Me.AboutMenuItem = New System.Windows.Forms.MenuItem
            Me.VideoPlayer = New AxWMPLib.AxWindowsMediaPlayer
            Me.SuspendLayout()
            '
            'MenuBar
            '
            Me.MenuBar.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileMenuItem, Me.PlaybackMenuItem, Me.OptionsMenuItem, Me.QuestionMenuItem})
            '
            'FileMenuItem
            '
            Me.FileMenuItem.Index = 0
            Me.FileMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ExitMenuItem})
            Me.FileMenuItem.Text = "&Fichier"
            '
            'ExitMenuItem
            '
            Me.ExitMenuItem.Index = 0
            Me.ExitMenuItem.Text = "&Quitter"
            '
            'PlaybackMenuItem
            '
            Me.PlaybackMenuItem.Index = 1
            Me.PlaybackMenuItem.Text = "&Lecture"
            '
            'OptionsMenuItem
            '
            Me.OptionsMenuItem.Index = 2
            Me.OptionsMenuItem.Text = "&Options"
            '
            'QuestionMenuItem
            '
            Me.QuestionMenuItem.Index = 3
            Me.QuestionMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HelpMenuItem, Me.AboutMenuItem})
            Me.QuestionMenuItem.Text = "&?"
            '
            'HelpMenuItem
            '
            Me.HelpMenuItem.Index = 0
            Me.HelpMenuItem.Text = "&Aide"
            '
            'AboutMenuItem
            '
            Me.AboutMenuItem.Index = 1
            Me.AboutMenuItem.Text = "A &propos..."
            '
            'VideoPlayer
            '
            Me.VideoPlayer.Dock = System.Windows.Forms.DockStyle.Fill
            Me.VideoPlayer.Name = "VideoPlayer"
            Me.VideoPlayer.TabIndex = 0
            '
            'MainForm
            '
            Me.ClientSize = New System.Drawing.Size(480, 320)
            Me.Controls.Add(Me.VideoPlayer)
            Me.Menu = Me.MenuBar
            Me.Name = "MainForm"
            Me.Text = "Lecteur"
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
