Namespace Dialogs
Public Class VstPluginListForm

    ''' <summary>
    ''' The channel the plug-ins apply to; MainWindow sets it when a new stream starts.
    ''' </summary>
    Public Channel As Integer

    Public Sub New(ByVal channel As Integer, ByVal ownerHandle As Integer)
        InitializeComponent()
        Me.Channel = channel
        Me.Owner = CType(Control.FromHandle(New IntPtr(ownerHandle)), Form)
        If IO.Directory.Exists(My.Settings.GP2SettingGeneralDefaultVSTDirectory) Then
            For Each f As String In IO.Directory.GetFiles(My.Settings.GP2SettingGeneralDefaultVSTDirectory, "*.dll")
                PluginListBox.Items.Add(IO.Path.GetFileName(f))
            Next
        End If
    End Sub

    Private Sub PluginListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PluginListBox.DoubleClick
        If PluginListBox.SelectedItem IsNot Nothing Then
            Dim f As New VstPluginForm(Me, IO.Path.Combine(My.Settings.GP2SettingGeneralDefaultVSTDirectory, PluginListBox.SelectedItem))
            f.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Hidden rather than closed, so MainWindow's EmbeddedHandle stays valid and the FX button
    ''' brings it back.
    ''' </summary>
    Private Sub VstPluginListForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True : Me.Hide()
    End Sub
End Class
End Namespace
