Namespace Dialogs
    Public Class MainForm
        ''' <summary>
        ''' Video path from the second constructor; with the parameterless one it stays Nothing, and
        ''' the title then ends in " - ".
        ''' </summary>
        Dim fichiervideo As String


        Sub New()
            MyBase.New()
            ' InitializeComponent must run before the AddHandler calls, which need HelpMenuItem
            ' and VideoPlayer to exist.
            Call InitializeComponent()
            Call SetPaintStyles()
            Call Initialisation()
            AddHandler Me.FormClosing, AddressOf MainForm_FormClosing
            AddHandler HelpMenuItem.Click, AddressOf HelpMenuItem_Click
            AddHandler VideoPlayer.PlayStateChange, AddressOf VideoPlayer_PlayStateChange
        End Sub

        Sub New(ByVal texte As String)
            MyBase.New()
            ' Stored first so it is already set when Load builds the title.
            Me.fichiervideo = texte
            Call InitializeComponent()
            Call SetPaintStyles()
            Call Initialisation()
            AddHandler Me.FormClosing, AddressOf MainForm_FormClosing
            AddHandler HelpMenuItem.Click, AddressOf HelpMenuItem_Click
            AddHandler VideoPlayer.PlayStateChange, AddressOf VideoPlayer_PlayStateChange
        End Sub

        ' Ceci règle le scintillement

        Private Sub SetPaintStyles()
            ' UserPaint, AllPaintingInWmPaint and DoubleBuffer make the form paint in one buffered
            ' pass; Opaque skips the background erase and ResizeRedraw repaints the whole form on
            ' resize.
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            Me.SetStyle(ControlStyles.DoubleBuffer, True) ' scintillement
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, False)
            Me.SetStyle(ControlStyles.Opaque, True)
            Me.SetStyle(ControlStyles.ResizeRedraw, True)
            Me.UpdateStyles()
        End Sub

        Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.Focus()
            Me.BringToFront()
            ' Set after BringToFront so the window stays above other windows that are not topmost.
            Me.TopMost = True ' Toujours visible
            Me.Text = Me.Text & " - " & Me.fichiervideo
        End Sub

        Private Sub Initialisation()
            VideoPlayer.URL = fichiervideo
            ' The state change of this first play is raised before New adds the handler.
            VideoPlayer_PlayStateChange(VideoPlayer, New AxWMPLib._WMPOCXEvents_PlayStateChangeEvent(VideoPlayer.playState))
        End Sub

        Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            VideoPlayer.Ctlcontrols.stop()
        End Sub

        Private Sub HelpMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            MsgBox("Cette fenêtre lit le fichier indiqué dans son titre." + ControlChars.CrLf + _
                   "Le menu Lecture montre l'état de la lecture ; Fichier > Quitter ferme la fenêtre.", MsgBoxStyle.Information, "Aide")
        End Sub

        ''' <summary>
        ''' Shows the player's new state in the Playback menu; the title is left as it is.
        ''' </summary>
        Private Sub VideoPlayer_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent)
            Select Case e.newState
                Case 1 : PlaybackMenuItem.Text = "&Lecture : arrêtée"
                Case 2 : PlaybackMenuItem.Text = "&Lecture : en pause"
                Case 3 : PlaybackMenuItem.Text = "&Lecture : en cours"
                Case Else : PlaybackMenuItem.Text = "&Lecture"
            End Select
        End Sub

        Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
            Me.Close()
        End Sub

        Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
            MsgBox("Lumen Video Player" + ControlChars.CrLf + "v1.0.1", MsgBoxStyle.Information, "A propos de Lumen Video Player...")
        End Sub

    End Class
End Namespace
