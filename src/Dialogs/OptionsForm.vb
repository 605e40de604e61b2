Namespace Dialogs
Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

    Private parentForm As System.Windows.Forms.Form
#Region " Fenêtre des options "

    Private WithEvents rien As PropertyContainer.PropertyTable

#End Region

#Region " Bag pour la personnalisation des apparences "

    Private WithEvents bagAppearanceMainTitleBar As PropertyContainer.PropertyTable

    Private WithEvents bagAppearanceMainWindow As PropertyContainer.PropertyTable

    Private WithEvents bagAppearancePlaylistTitleBar As PropertyContainer.PropertyTable

    Private WithEvents bagAppearancePlaylist As PropertyContainer.PropertyTable

    Private WithEvents bagAppearanceButtons As PropertyContainer.PropertyTable

    Private WithEvents bagAppearanceGeneral As PropertyContainer.PropertyTable

    Private WithEvents bagAppearanceVolume As PropertyContainer.PropertyTable

#End Region

#Region " Bag pour les options générales "

    Private WithEvents bagGeneralOptions As PropertyContainer.PropertyTable

#End Region

#Region " Bag pour les options de la playlist "

    Private WithEvents bagPlaylistOptions As PropertyContainer.PropertyTable

#End Region

#Region " Bag pour les options de lecture "

    Private WithEvents bagPlayingPreferencesOptions As PropertyContainer.PropertyTable

#End Region

#Region " Bag pour les options des types de fichiers associés "

    Private WithEvents bagFileTypesOptions As PropertyContainer.PropertyTable

#End Region

    ''' <summary>
    ''' Each SetValue handler uses the property spec's Tag as the settings key, so every spec's Tag
    ''' must match a setting name. A Tag left as Nothing throws on ToString. The value goes into the
    ''' in-memory settings as soon as the grid row is edited, before any Save.
    ''' </summary>
    Private Sub AppearanceButtons_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagAppearanceButtons.SetValue
        App.Configuration.SettingsModule.Settings(e.Tag.ToString) = e.Value
    End Sub
    Private Sub AppearanceGeneral_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagAppearanceGeneral.SetValue
        App.Configuration.SettingsModule.Settings(e.Tag.ToString) = e.Value
    End Sub
    Private Sub AppearanceVolume_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagAppearanceVolume.SetValue
        App.Configuration.SettingsModule.Settings(e.Tag.ToString) = e.Value
    End Sub
    ''' <summary>
    ''' These handlers follow the same pattern as the appearance handlers: one setting is written
    ''' per edited row, keyed by e.Tag.
    ''' </summary>
    Private Sub PlayingPreferencesOptions_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagPlayingPreferencesOptions.SetValue
        App.Configuration.SettingsModule.Settings(e.Tag.ToString) = e.Value
    End Sub
    Private Sub PlaylistOptions_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagPlaylistOptions.SetValue
        App.Configuration.SettingsModule.Settings(e.Tag.ToString) = e.Value
    End Sub
    Private Sub FileTypesOptions_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagFileTypesOptions.SetValue
        App.Configuration.SettingsModule.Settings(e.Tag.ToString) = e.Value
    End Sub

    ''' <summary>
    ''' Apply writes the settings that the SetValue handlers already changed to storage and leaves
    ''' the window open, so further edits can be made and saved again.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        App.Configuration.SettingsModule.Settings.Save()
    End Sub


    ''' <summary>
    ''' OK saves exactly as Apply does, then closes. Save runs before Close so that every edit made
    ''' through the handlers is stored before the window goes away.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        App.Configuration.SettingsModule.Settings.Save()
        MyBase.Close()

    End Sub


End Class
End Namespace
