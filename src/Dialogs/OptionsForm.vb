Namespace Dialogs
Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

    Private parentForm As System.Windows.Forms.Form

    ''' <summary>
    ''' One PropertySpec a setting (Tag = the setting's name), in the bag of the first prefix its
    ''' name starts with; a tree page a bag.
    ''' </summary>
    Public Sub New(ByVal parent As Form)
        InitializeComponent()
        parentForm = parent
        rien = New PropertyContainer.PropertyTable
        bagAppearanceMainTitleBar = New PropertyContainer.PropertyTable
        bagAppearanceMainWindow = New PropertyContainer.PropertyTable
        bagAppearancePlaylistTitleBar = New PropertyContainer.PropertyTable
        bagAppearancePlaylist = New PropertyContainer.PropertyTable
        bagAppearanceButtons = New PropertyContainer.PropertyTable
        bagAppearanceGeneral = New PropertyContainer.PropertyTable
        bagAppearanceVolume = New PropertyContainer.PropertyTable
        bagGeneralOptions = New PropertyContainer.PropertyTable
        bagPlaylistOptions = New PropertyContainer.PropertyTable
        bagPlayingPreferencesOptions = New PropertyContainer.PropertyTable
        bagFileTypesOptions = New PropertyContainer.PropertyTable
        Dim prefixes() As String = {"AppearanceTitleBar", "AppearanceMain", "AppearancePlaylistBar", "AppearancePlaylist", "AppearanceButtons", "AppearanceGeneral", "AppearanceVolume", "General", "Playlist", "PlayingPreferences"}
        Dim pages() As String = {"Barre de titre", "Fenêtre principale", "Barre de la playlist", "Playlist", "Boutons", "Général", "Volume", "Général", "Playlist", "Lecture"}
        Dim bags() As PropertyContainer.PropertyTable = {bagAppearanceMainTitleBar, bagAppearanceMainWindow, bagAppearancePlaylistTitleBar, bagAppearancePlaylist, bagAppearanceButtons, bagAppearanceGeneral, bagAppearanceVolume, bagGeneralOptions, bagPlaylistOptions, bagPlayingPreferencesOptions}
        For Each p As System.Configuration.SettingsProperty In My.Settings.Properties
            For i As Integer = 0 To prefixes.Length - 1
                If p.Name.StartsWith("GP2Setting" & prefixes(i)) Then
                    Dim spec As New PropertyContainer.PropertySpec(p.Name.Substring(10 + prefixes(i).Length), p.PropertyType, pages(i), p.Name, Nothing)
                    spec.Tag = p.Name
                    bags(i).Properties.Add(spec)
                    bags(i)(spec.Name) = My.Settings(p.Name)
                    Exit For
                End If
            Next
        Next
        Dim root As TreeNode = OptionsTreeView.Nodes.Add("Options")
        Dim appearance As TreeNode = root.Nodes.Add("Apparence")
        root.Tag = rien
        appearance.Tag = rien
        For i As Integer = 0 To bags.Length - 1
            Dim node As TreeNode = If(i < 7, appearance, root).Nodes.Add(pages(i))
            node.Tag = bags(i)
        Next
        root.Nodes.Add("Types de fichiers").Tag = bagFileTypesOptions
        root.ExpandAll()
    End Sub

    Private Sub OptionsTreeView_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles OptionsTreeView.AfterSelect
        OptionsPropertyGrid.SelectedObject = e.Node.Tag
    End Sub

    Private Sub Bags_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagAppearanceMainTitleBar.SetValue, bagAppearanceMainWindow.SetValue, bagAppearancePlaylistTitleBar.SetValue, bagAppearancePlaylist.SetValue, bagGeneralOptions.SetValue
        My.Settings(e.Tag.ToString) = e.Value
    End Sub

    ''' <summary>
    ''' Cancel drops the edits not yet saved by reading the stored settings back.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        My.Settings.Reload()
        MyBase.Close()
    End Sub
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
        My.Settings(e.Tag.ToString) = e.Value
    End Sub
    Private Sub AppearanceGeneral_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagAppearanceGeneral.SetValue
        My.Settings(e.Tag.ToString) = e.Value
    End Sub
    Private Sub AppearanceVolume_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagAppearanceVolume.SetValue
        My.Settings(e.Tag.ToString) = e.Value
    End Sub
    ''' <summary>
    ''' These handlers follow the same pattern as the appearance handlers: one setting is written
    ''' per edited row, keyed by e.Tag.
    ''' </summary>
    Private Sub PlayingPreferencesOptions_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagPlayingPreferencesOptions.SetValue
        My.Settings(e.Tag.ToString) = e.Value
    End Sub
    Private Sub PlaylistOptions_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagPlaylistOptions.SetValue
        My.Settings(e.Tag.ToString) = e.Value
    End Sub
    Private Sub FileTypesOptions_SetValue(ByVal sender As Object, ByVal e As PropertyContainer.PropertySpecEventArgs) Handles bagFileTypesOptions.SetValue
        My.Settings(e.Tag.ToString) = e.Value
    End Sub

    ''' <summary>
    ''' Apply writes the settings that the SetValue handlers already changed to storage and leaves
    ''' the window open, so further edits can be made and saved again.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        My.Settings.Save()
    End Sub


    ''' <summary>
    ''' OK saves exactly as Apply does, then closes. Save runs before Close so that every edit made
    ''' through the handlers is stored before the window goes away.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        My.Settings.Save()
        MyBase.Close()

    End Sub


End Class
End Namespace
