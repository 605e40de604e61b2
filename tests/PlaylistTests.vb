Public Class PlaylistTests

    <Fact>
    Public Sub J2_BrowseAddsTheChosenFilesAsRowsAndSavesThePlaylist()
        Player.Reset()
        Dim w As Dialogs.MainWindow = Player.Window
        Dim folder As String = Player.NewFolder()
        Dim wav As String = Player.MakeWav(Path.Combine(folder, "un.wav"), 1)
        File.Copy(Path.Combine(Player.Data, "song.mp3"), Path.Combine(folder, "deux.mp3"))
        Player.WithDialog(Sub() Player.Click(w.BrowseButton), Player.ChooseFile(w.FileDialog, """" & Path.Combine(folder, "un.wav") & """ """ & Path.Combine(folder, "deux.mp3") & """"))
        Dim rows As String() = Player.OnUi(Function() w.PlaylistView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
        Assert.Equal(2, rows.Length)
        Assert.Contains(rows, Function(r) r.EndsWith("un.wav"))
        Assert.Contains(rows, Function(r) r.Contains("Artiste test") AndAlso r.Contains("Chanson test"))
        Dim saved As String = File.ReadAllText(Path.Combine(Application.StartupPath, "saved_playlists", "load.m3u"))
        Assert.Contains(wav, saved)
    End Sub
End Class
