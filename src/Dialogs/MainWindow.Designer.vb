Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        Catch ex As Exception
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TooltipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents AboutLink As System.Windows.Forms.LinkLabel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTimer As System.Windows.Forms.Timer
    Friend WithEvents QuitButton As System.Windows.Forms.Button
    Friend WithEvents MinimizeButton As System.Windows.Forms.Button
    Friend WithEvents MiniRightMeter As VerticalProgressBar.VerticalProgressBar
    Friend WithEvents MiniLeftMeter As VerticalProgressBar.VerticalProgressBar
    Friend WithEvents FirstCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SecondCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents LeftChannelLevel As NineRays.Win.Widgets.LevelBar
    Friend WithEvents RightChannelLevel As NineRays.Win.Widgets.LevelBar
    Friend WithEvents LeftPeakLevel As NineRays.Win.Widgets.LevelBar
    Friend WithEvents RightPeakLevel As NineRays.Win.Widgets.LevelBar
    Friend WithEvents TimeDisplay As NineRays.Win.Widgets.DigitalLED
    Friend WithEvents PositionSlider As NineRays.Win.Widgets.Slider
    Friend WithEvents AppTitleLabel As System.Windows.Forms.Label
    Friend WithEvents BackPanel As System.Windows.Forms.Panel
    Friend WithEvents FrontPanel As System.Windows.Forms.Panel
    Friend WithEvents LevelsPanel As System.Windows.Forms.Panel
    Friend WithEvents DisplayPanel As System.Windows.Forms.Panel
    Friend WithEvents PlaylistBackPanel As System.Windows.Forms.Panel
    Friend WithEvents PlaylistFrontPanel As System.Windows.Forms.Panel
    Friend WithEvents MainMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MiniToUpItem As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileItem As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsItem As System.Windows.Forms.MenuItem
    Friend WithEvents QuitItem As System.Windows.Forms.MenuItem
    Friend WithEvents TagDisplay As NineRays.Win.Widgets.Matrix
    Friend WithEvents VolumeKnob As NineRays.Win.Widgets.Knob
    Friend WithEvents AlwaysOnTopItem As System.Windows.Forms.MenuItem
    Friend WithEvents PlaylistPreviousButton As System.Windows.Forms.Button
    Friend WithEvents PlaylistNextButton As System.Windows.Forms.Button
    Friend WithEvents PlaylistSaveButton As System.Windows.Forms.Button
    Friend WithEvents PlaylistSearchButton As System.Windows.Forms.Button
    Friend WithEvents PlaylistAddFilesButton As System.Windows.Forms.Button
    Friend WithEvents TransparencyItem As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency100Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency80Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency60Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency40Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency20Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency10Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency30Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency50Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency70Item As System.Windows.Forms.MenuItem
    Friend WithEvents Transparency90Item As System.Windows.Forms.MenuItem
    Friend WithEvents PlaylistDeleteButton As System.Windows.Forms.Button
    Friend WithEvents BalanceSlider As NineRays.Win.Widgets.Slider
    Friend WithEvents FrequencySlider As NineRays.Win.Widgets.Slider
    Friend WithEvents FrequencySliderItem As System.Windows.Forms.MenuItem
    Friend WithEvents FrequencyDefaultItem As System.Windows.Forms.MenuItem
    Friend WithEvents FrequencyShowItem As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PlayButton As NineRays.Win.Widgets.MultimediaButton
    Friend WithEvents StopButton As NineRays.Win.Widgets.MultimediaButton
    Friend WithEvents PauseButton As NineRays.Win.Widgets.MultimediaButton
    Friend WithEvents PlaylistButton As NineRays.Win.Widgets.MultimediaButton
    Friend WithEvents BrowseButton As NineRays.Win.Widgets.MultimediaButton
    Friend WithEvents CommandPanel As System.Windows.Forms.Panel
    Friend WithEvents VolumeLabel As System.Windows.Forms.Label
    Friend WithEvents MenuButton As System.Windows.Forms.Button
    Friend WithEvents ChangeScreenItem As System.Windows.Forms.MenuItem
    Friend WithEvents SavePlaylistDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ShuffleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FirstColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents PlaylistView As SydeVex.WinControls.DragDropListView
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents RatesDisplay As NineRays.Win.Widgets.DigitalLED
    Friend WithEvents ResizeLabel As System.Windows.Forms.Label
    Friend WithEvents FxButton As System.Windows.Forms.Button
    Friend WithEvents Worker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadLabel As System.Windows.Forms.Label
    Friend WithEvents SeparatorPanel As System.Windows.Forms.Panel
    Friend WithEvents FilesCountLabel As System.Windows.Forms.Label
    Friend WithEvents ReversePlayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PitchKeepCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SecondColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SoundfontItem As System.Windows.Forms.MenuItem
    Friend WithEvents SoundfontDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PlaylistMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PlayItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddFilesItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlaylistOptionsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InfosItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfosDetailsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExplorerItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugInfoItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ValidateItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HideItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IconPicture As System.Windows.Forms.PictureBox
    Friend WithEvents SearchBox As System.Windows.Forms.TextBox
    Friend WithEvents SeparatorValueBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents MaskItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaskValueBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TimeKeepCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AddDirectoryItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchNextButton As System.Windows.Forms.Button
    Friend WithEvents SpeakersLabel As System.Windows.Forms.Label
    Friend WithEvents Separator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowTooltipsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowTooltipOnHoverItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowTooltipOnMiddleClickItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlaylistTooltip As SydeVex.ToolTipEx.SydeVex.WinControls.ToolTipEx
    Friend WithEvents SearchOptionsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeakerCountBox As System.Windows.Forms.ComboBox
    Friend WithEvents TopGradientPanel As SydeVex.WinControls.GradientPanel
    Friend WithEvents FirstAccentColor As SydeVex.WinControls.ColorWithAlpha
    Friend WithEvents SecondAccentColor As SydeVex.WinControls.ColorWithAlpha
    Friend WithEvents ThirdAccentColor As SydeVex.WinControls.ColorWithAlpha
    Friend WithEvents TitleBand As SydeVex.WinControls.GradientPanel
    Friend WithEvents FourthAccentColor As SydeVex.WinControls.ColorWithAlpha
    Friend WithEvents FifthAccentColor As SydeVex.WinControls.ColorWithAlpha
    Friend WithEvents SixthAccentColor As SydeVex.WinControls.ColorWithAlpha
    Friend WithEvents PlaylistLabel As System.Windows.Forms.Label
End Class
End Namespace
