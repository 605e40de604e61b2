' Stand-in for the Windows Media Player ActiveX control: no picture; it keeps the URL and the play state and raises PlayStateChange.
Namespace AxWMPLib

    Public Delegate Sub _WMPOCXEvents_PlayStateChangeEventHandler(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Private _url As String = ""
        Public Event PlayStateChange As _WMPOCXEvents_PlayStateChangeEventHandler
        ' 1 stopped, 2 paused, 3 playing, 10 ready.
        Public ReadOnly Property playState As Integer = 10
        Public ReadOnly Property Ctlcontrols As New PlayerControls(Me)

        ' A file that exists "opens and plays"; anything else leaves the player ready.
        Public Property URL As String
            Get
                Return _url
            End Get
            Set(v As String)
                _url = v
                SetState(If(IO.File.Exists(v), 3, 10))
            End Set
        End Property

        Friend Sub SetState(s As Integer)
            _playState = s
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(s))
        End Sub

        Public Class PlayerControls
            Private ReadOnly _p As AxWindowsMediaPlayer

            Friend Sub New(p As AxWindowsMediaPlayer)
                _p = p
            End Sub

            Public Sub [stop]()
                _p.SetState(1)
            End Sub
        End Class
    End Class

End Namespace
