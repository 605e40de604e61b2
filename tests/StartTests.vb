Public Class StartTests

    <Fact>
    Public Sub J1_StartOpensTheWindowWithTheSavedSettings()
        Dim w As Dialogs.MainWindow = Player.Window
        Assert.True(Player.OnUi(Function() w.Visible))
        Assert.Equal("Auto", Player.OnUi(Function() w.SpeakerCountBox.Text))
        Assert.Equal(My.Settings.GP2SettingGeneralOpacity, Player.OnUi(Function() w.Opacity))
    End Sub
End Class
