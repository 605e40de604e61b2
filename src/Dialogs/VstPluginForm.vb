Namespace Dialogs
''' <summary>
''' One VST plug-in set on the list form's channel, with its information.
''' </summary>
Public Class VstPluginForm
    Inherits System.Windows.Forms.Form

    Private _list As VstPluginListForm
    Private _dll As String
    Private _channel As Integer
    Private _vst As Integer
    Private InfoLabel As New Label

    Public Sub New(ByVal list As VstPluginListForm, ByVal dll As String)
        _list = list
        _dll = dll
        InfoLabel.Dock = DockStyle.Fill
        Controls.Add(InfoLabel)
        ClientSize = New Size(280, 80)
        ShowInTaskbar = False
        Text = "Effet VST - " & IO.Path.GetFileNameWithoutExtension(dll)
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' Sets the plug-in on the list form's channel when that channel changed, then shows its state.
    ''' </summary>
    Public Sub RefreshDisplay()
        If _channel <> _list.Channel Then
            _channel = _list.Channel
            _vst = Un4seen.Bass.AddOn.Vst.BassVst.BASS_VST_ChannelSetDSP(_channel, _dll, 0, 0)
        End If
        Dim info As New Un4seen.Bass.AddOn.Vst.BASS_VST_INFO
        If Un4seen.Bass.AddOn.Vst.BassVst.BASS_VST_GetInfo(_vst, info) Then
            InfoLabel.Text = "Effet : " & info.effectName & vbCrLf & "Canal : " & _channel
        Else
            InfoLabel.Text = "Effet non appliqué (aucun morceau en lecture ou module invalide)."
        End If
    End Sub

    Private Sub VstPluginForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Un4seen.Bass.AddOn.Vst.BassVst.BASS_VST_ChannelRemoveDSP(_channel, _vst)
    End Sub
End Class
End Namespace
