Namespace Dialogs
Partial Public Class FileCheckForm
    Inherits System.Windows.Forms.Form


    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub

    ''' <summary>
    ''' The button only ends the dialog through the form's normal close path, with no data kept.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' One grid row per playlist file that is missing (FILENOTFOUND) or that the engine can't open
    ''' (FILENOTLOADED); the row's Tag keeps the playlist item.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Dim lv As ListView = CType(Me.Owner, MainWindow).PlaylistView
        Dim code As String, h As Integer
        FileListGrid.Rows.Clear()
        ProgressBar.Maximum = lv.Items.Count
        ProgressBar.Value = 0
        For Each it As ListViewItem In lv.Items
            code = Nothing
            If Not IO.File.Exists(it.SubItems(0).Text) Then
                code = "FILENOTFOUND"
            Else
                h = Un4seen.Bass.Bass.BASS_StreamCreateFile(it.SubItems(0).Text, 0, 0, Un4seen.Bass.BASSStream.BASS_STREAM_DECODE)
                If h = 0 Then code = "FILENOTLOADED" Else Un4seen.Bass.Bass.BASS_StreamFree(h)
            End If
            If code IsNot Nothing Then FileListGrid.Rows(FileListGrid.Rows.Add(True, it.SubItems(0).Text, code)).Tag = it
            ProgressBar.Value += 1
            ProgressBar.Refresh()
        Next
        Filter_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub Filter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllRadioButton.CheckedChanged, NotFoundRadioButton.CheckedChanged, IncompatibleRadioButton.CheckedChanged, NoneRadioButton.CheckedChanged
        FileListGrid.CurrentCell = Nothing
        For Each r As DataGridViewRow In FileListGrid.Rows
            r.Visible = AllRadioButton.Checked OrElse (NotFoundRadioButton.Checked AndAlso r.Cells(2).Value = "FILENOTFOUND") OrElse (IncompatibleRadioButton.Checked AndAlso r.Cells(2).Value = "FILENOTLOADED")
        Next
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        FileListGrid.EndEdit()
        For i As Integer = FileListGrid.Rows.Count - 1 To 0 Step -1
            If FileListGrid.Rows(i).Visible AndAlso FileListGrid.Rows(i).Cells(0).Value Then
                CType(FileListGrid.Rows(i).Tag, ListViewItem).Remove()
                FileListGrid.Rows.RemoveAt(i)
            End If
        Next
        CType(Me.Owner, MainWindow).AutoSavePlaylist()
        CType(Me.Owner, MainWindow).UpdateVisiblePlaylist()
    End Sub

End Class
End Namespace
