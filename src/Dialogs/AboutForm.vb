Imports SydeVex
Imports System.Resources


' Formulaire "A propos"
Namespace Dialogs
Public Class AboutForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' OriginX and OriginY hold the cursor position inside the title label at mouse-down. MoveX and
    ''' MoveY hold how far the cursor has moved from that point on each move.
    ''' </summary>
    Dim OriginX As Integer
    Dim OriginY As Integer
    Dim MoveX As Integer
    Dim MoveY As Integer


    ''' <summary>
    ''' The form is disposed after closing, so this instance can't be shown again.
    ''' </summary>
    Private Sub QuitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitButton.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ' Ouvre le site web du logiciel
    Private Sub SydeVexLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SydeVexLink.LinkClicked
        ' The desktop shell (explorer.exe) opens the URL with its default handler.
        Process.Start("explorer.exe", "http://www.player-software.example")
    End Sub

    ''' <summary>
    ''' The label moves with the form, so the offset stays relative to the grab point. For example,
    ''' a grab at X=10 followed by a move to X=25 gives MoveX=15 and shifts the form 15 pixels
    ''' right.
    ''' </summary>
    Private Sub AboutTitleLabel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AboutTitleLabel.MouseMove
        If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            MoveX = e.X - OriginX
            MoveY = e.Y - OriginY
            Me.Left = Me.Left + MoveX
            Me.Top = Me.Top + MoveY
        End If
    End Sub

    Private Sub AboutTitleLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AboutTitleLabel.MouseDown
        With e
            OriginX = .X
            OriginY = .Y
        End With
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replaces the designer's "Version : " text with the application's ProductVersion.
        VersionLabel.Text = "Version : " & System.Windows.Forms.Application.ProductVersion
    End Sub
End Class
End Namespace
