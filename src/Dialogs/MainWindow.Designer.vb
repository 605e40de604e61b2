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
    Friend WithEvents MaskHelpItem As System.Windows.Forms.ToolStripMenuItem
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SavePlaylistDialog = New System.Windows.Forms.SaveFileDialog
        Me.SoundfontDialog = New System.Windows.Forms.OpenFileDialog
        Me.TooltipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.TitleTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Worker = New System.ComponentModel.BackgroundWorker
        Me.PlaylistTooltip = New SydeVex.ToolTipEx.SydeVex.WinControls.ToolTipEx(Me.components)
        Me.BackPanel = New System.Windows.Forms.Panel
        Me.FrontPanel = New System.Windows.Forms.Panel
        Me.TitleBand = New SydeVex.WinControls.GradientPanel
        Me.FirstAccentColor = New SydeVex.WinControls.ColorWithAlpha
        Me.SecondAccentColor = New SydeVex.WinControls.ColorWithAlpha
        Me.ThirdAccentColor = New SydeVex.WinControls.ColorWithAlpha
        Me.IconPicture = New System.Windows.Forms.PictureBox
        Me.AppTitleLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.MiniLeftMeter = New VerticalProgressBar.VerticalProgressBar
        Me.MiniRightMeter = New VerticalProgressBar.VerticalProgressBar
        Me.MenuButton = New System.Windows.Forms.Button
        Me.MinimizeButton = New System.Windows.Forms.Button
        Me.QuitButton = New System.Windows.Forms.Button
        Me.DisplayPanel = New System.Windows.Forms.Panel
        Me.TagDisplay = New NineRays.Win.Widgets.Matrix
        Me.TimeDisplay = New NineRays.Win.Widgets.DigitalLED
        Me.TimeLabel = New System.Windows.Forms.Label
        Me.RatesDisplay = New NineRays.Win.Widgets.DigitalLED
        Me.FirstCaptionLabel = New System.Windows.Forms.Label
        Me.SecondCaptionLabel = New System.Windows.Forms.Label
        Me.LevelsPanel = New System.Windows.Forms.Panel
        Me.LeftChannelLevel = New NineRays.Win.Widgets.LevelBar
        Me.LeftPeakLevel = New NineRays.Win.Widgets.LevelBar
        Me.RightChannelLevel = New NineRays.Win.Widgets.LevelBar
        Me.RightPeakLevel = New NineRays.Win.Widgets.LevelBar
        Me.PositionSlider = New NineRays.Win.Widgets.Slider
        Me.CommandPanel = New System.Windows.Forms.Panel
        Me.PlayButton = New NineRays.Win.Widgets.MultimediaButton
        Me.PauseButton = New NineRays.Win.Widgets.MultimediaButton
        Me.StopButton = New NineRays.Win.Widgets.MultimediaButton
        Me.BrowseButton = New NineRays.Win.Widgets.MultimediaButton
        Me.PlaylistButton = New NineRays.Win.Widgets.MultimediaButton
        Me.VolumeKnob = New NineRays.Win.Widgets.Knob
        Me.VolumeLabel = New System.Windows.Forms.Label
        Me.BalanceSlider = New NineRays.Win.Widgets.Slider
        Me.FrequencySlider = New NineRays.Win.Widgets.Slider
        Me.FxButton = New System.Windows.Forms.Button
        Me.SpeakersLabel = New System.Windows.Forms.Label
        Me.SpeakerCountBox = New System.Windows.Forms.ComboBox
        Me.ReversePlayCheckBox = New System.Windows.Forms.CheckBox
        Me.PitchKeepCheckBox = New System.Windows.Forms.CheckBox
        Me.TimeKeepCheckBox = New System.Windows.Forms.CheckBox
        Me.AboutLink = New System.Windows.Forms.LinkLabel
        Me.SeparatorPanel = New System.Windows.Forms.Panel
        Me.PlaylistBackPanel = New System.Windows.Forms.Panel
        Me.PlaylistFrontPanel = New System.Windows.Forms.Panel
        Me.TopGradientPanel = New SydeVex.WinControls.GradientPanel
        Me.FourthAccentColor = New SydeVex.WinControls.ColorWithAlpha
        Me.FifthAccentColor = New SydeVex.WinControls.ColorWithAlpha
        Me.SixthAccentColor = New SydeVex.WinControls.ColorWithAlpha
        Me.PlaylistLabel = New System.Windows.Forms.Label
        Me.FilesCountLabel = New System.Windows.Forms.Label
        Me.PlaylistView = New SydeVex.WinControls.DragDropListView
        Me.FirstColumn = New System.Windows.Forms.ColumnHeader
        Me.SecondColumn = New System.Windows.Forms.ColumnHeader
        Me.SearchBox = New System.Windows.Forms.TextBox
        Me.SearchNextButton = New System.Windows.Forms.Button
        Me.ShuffleCheckBox = New System.Windows.Forms.CheckBox
        Me.LoadLabel = New System.Windows.Forms.Label
        Me.PlaylistPreviousButton = New System.Windows.Forms.Button
        Me.PlaylistNextButton = New System.Windows.Forms.Button
        Me.PlaylistAddFilesButton = New System.Windows.Forms.Button
        Me.PlaylistDeleteButton = New System.Windows.Forms.Button
        Me.PlaylistSaveButton = New System.Windows.Forms.Button
        Me.PlaylistSearchButton = New System.Windows.Forms.Button
        Me.ResizeLabel = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.ContextMenu
        Me.MiniToUpItem = New System.Windows.Forms.MenuItem
        Me.OpenFileItem = New System.Windows.Forms.MenuItem
        Me.OptionsItem = New System.Windows.Forms.MenuItem
        Me.AlwaysOnTopItem = New System.Windows.Forms.MenuItem
        Me.OptionsMenuItem = New System.Windows.Forms.MenuItem
        Me.FrequencySliderItem = New System.Windows.Forms.MenuItem
        Me.FrequencyShowItem = New System.Windows.Forms.MenuItem
        Me.FrequencyDefaultItem = New System.Windows.Forms.MenuItem
        Me.TransparencyItem = New System.Windows.Forms.MenuItem
        Me.Transparency10Item = New System.Windows.Forms.MenuItem
        Me.Transparency20Item = New System.Windows.Forms.MenuItem
        Me.Transparency30Item = New System.Windows.Forms.MenuItem
        Me.Transparency40Item = New System.Windows.Forms.MenuItem
        Me.Transparency50Item = New System.Windows.Forms.MenuItem
        Me.Transparency60Item = New System.Windows.Forms.MenuItem
        Me.Transparency70Item = New System.Windows.Forms.MenuItem
        Me.Transparency80Item = New System.Windows.Forms.MenuItem
        Me.Transparency90Item = New System.Windows.Forms.MenuItem
        Me.Transparency100Item = New System.Windows.Forms.MenuItem
        Me.SoundfontItem = New System.Windows.Forms.MenuItem
        Me.ChangeScreenItem = New System.Windows.Forms.MenuItem
        Me.QuitItem = New System.Windows.Forms.MenuItem
        Me.PlaylistMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PlayItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddFilesItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddDirectoryItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchOptionsItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfosItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfosDetailsItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExplorerItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DebugInfoItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlaylistOptionsItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeparatorsItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeparatorValueBox = New System.Windows.Forms.ToolStripTextBox
        Me.MaskItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaskValueBox = New System.Windows.Forms.ToolStripTextBox
        Me.ValidateItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaskHelpItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowTooltipsItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowTooltipOnHoverItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowTooltipOnMiddleClickItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator
        Me.Separator4 = New System.Windows.Forms.ToolStripSeparator
        Me.Separator5 = New System.Windows.Forms.ToolStripSeparator
        Me.Separator6 = New System.Windows.Forms.ToolStripSeparator
        Me.Separator7 = New System.Windows.Forms.ToolStripSeparator
        Me.Separator8 = New System.Windows.Forms.ToolStripSeparator
        Me.BackPanel.SuspendLayout()
        Me.FrontPanel.SuspendLayout()
        Me.TitleBand.SuspendLayout()
        Me.DisplayPanel.SuspendLayout()
        Me.LevelsPanel.SuspendLayout()
        Me.CommandPanel.SuspendLayout()
        Me.PlaylistBackPanel.SuspendLayout()
        Me.PlaylistFrontPanel.SuspendLayout()
        Me.TopGradientPanel.SuspendLayout()
        Me.PlaylistMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileDialog
        '
        Me.FileDialog.Filter = "Fichiers audio|*.mp1;*.mp2;*.mp3;*.wav;*.ogg;*.wma;*.mpc;*.flac;*.aif;*.aiff;*.mid;*.gp3;*.gp4;*.gp5|Playlist (*.m3u)|*.m3u|Tous les fichiers|*.*"
        Me.FileDialog.Multiselect = True
        '
        'SavePlaylistDialog
        '
        Me.SavePlaylistDialog.DefaultExt = "m3u"
        Me.SavePlaylistDialog.Filter = "Playlist M3U (*.m3u)|*.m3u"
        '
        'SoundfontDialog
        '
        Me.SoundfontDialog.Filter = "SoundFont (*.sf2)|*.sf2|Tous les fichiers|*.*"
        '
        'TitleTimer
        '
        Me.TitleTimer.Interval = 250
        '
        'TrayIcon
        '
        Me.TrayIcon.Icon = Me.Icon
        Me.TrayIcon.Text = "Lecteur audio"
        '
        'PlaylistTooltip
        '
        Me.PlaylistTooltip.GradientStartColor = System.Drawing.Color.SteelBlue
        Me.PlaylistTooltip.GradientEndColor = System.Drawing.Color.AntiqueWhite
        '
        'BackPanel
        '
        Me.BackPanel.BackColor = System.Drawing.Color.FromArgb(105, 130, 215)
        Me.BackPanel.Controls.Add(Me.FrontPanel)
        Me.BackPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackPanel.Name = "BackPanel"
        Me.BackPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.BackPanel.Size = New System.Drawing.Size(400, 430)
        '
        'FrontPanel
        '
        Me.FrontPanel.BackColor = System.Drawing.Color.FromArgb(215, 225, 240)
        Me.FrontPanel.Controls.Add(Me.PlaylistBackPanel)
        Me.FrontPanel.Controls.Add(Me.SeparatorPanel)
        Me.FrontPanel.Controls.Add(Me.CommandPanel)
        Me.FrontPanel.Controls.Add(Me.PositionSlider)
        Me.FrontPanel.Controls.Add(Me.DisplayPanel)
        Me.FrontPanel.Controls.Add(Me.TitleBand)
        Me.FrontPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrontPanel.Name = "FrontPanel"
        Me.FrontPanel.Size = New System.Drawing.Size(398, 428)
        '
        'TitleBand
        '
        Me.TitleBand.Colors.Add(Me.FirstAccentColor)
        Me.TitleBand.Colors.Add(Me.SecondAccentColor)
        Me.TitleBand.Colors.Add(Me.ThirdAccentColor)
        Me.TitleBand.Controls.Add(Me.IconPicture)
        Me.TitleBand.Controls.Add(Me.AppTitleLabel)
        Me.TitleBand.Controls.Add(Me.TitleLabel)
        Me.TitleBand.Controls.Add(Me.MiniLeftMeter)
        Me.TitleBand.Controls.Add(Me.MiniRightMeter)
        Me.TitleBand.Controls.Add(Me.MenuButton)
        Me.TitleBand.Controls.Add(Me.MinimizeButton)
        Me.TitleBand.Controls.Add(Me.QuitButton)
        Me.TitleBand.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleBand.Gradient = True
        Me.TitleBand.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.TitleBand.Name = "TitleBand"
        Me.TitleBand.Size = New System.Drawing.Size(398, 22)
        '
        'FirstAccentColor
        '
        Me.FirstAccentColor.Color = System.Drawing.Color.LightSteelBlue
        Me.FirstAccentColor.Name = "FirstAccentColor"
        '
        'SecondAccentColor
        '
        Me.SecondAccentColor.Color = System.Drawing.Color.White
        Me.SecondAccentColor.Name = "SecondAccentColor"
        '
        'ThirdAccentColor
        '
        Me.ThirdAccentColor.Color = System.Drawing.Color.LightSteelBlue
        Me.ThirdAccentColor.Name = "ThirdAccentColor"
        '
        'IconPicture
        '
        Me.IconPicture.BackColor = System.Drawing.Color.Transparent
        Me.IconPicture.Image = Me.Icon.ToBitmap
        Me.IconPicture.Location = New System.Drawing.Point(3, 3)
        Me.IconPicture.Name = "IconPicture"
        Me.IconPicture.Size = New System.Drawing.Size(16, 16)
        Me.IconPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'AppTitleLabel
        '
        Me.AppTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.AppTitleLabel.Location = New System.Drawing.Point(20, 0)
        Me.AppTitleLabel.Name = "AppTitleLabel"
        Me.AppTitleLabel.Size = New System.Drawing.Size(76, 22)
        Me.AppTitleLabel.Text = "Lecteur audio"
        Me.AppTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Location = New System.Drawing.Point(98, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(216, 22)
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MiniLeftMeter
        '
        Me.MiniLeftMeter.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.MiniLeftMeter.BackColor = System.Drawing.Color.White
        Me.MiniLeftMeter.ForeColor = System.Drawing.Color.MediumSlateBlue
        Me.MiniLeftMeter.Location = New System.Drawing.Point(318, 4)
        Me.MiniLeftMeter.Name = "MiniLeftMeter"
        Me.MiniLeftMeter.Size = New System.Drawing.Size(4, 14)
        '
        'MiniRightMeter
        '
        Me.MiniRightMeter.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.MiniRightMeter.BackColor = System.Drawing.Color.White
        Me.MiniRightMeter.ForeColor = System.Drawing.Color.MediumSlateBlue
        Me.MiniRightMeter.Location = New System.Drawing.Point(324, 4)
        Me.MiniRightMeter.Name = "MiniRightMeter"
        Me.MiniRightMeter.Size = New System.Drawing.Size(4, 14)
        '
        'MenuButton
        '
        Me.MenuButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.MenuButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MenuButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuButton.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold)
        Me.MenuButton.Location = New System.Drawing.Point(332, 1)
        Me.MenuButton.Name = "MenuButton"
        Me.MenuButton.Size = New System.Drawing.Size(20, 20)
        Me.MenuButton.Text = "≡"
        Me.MenuButton.UseVisualStyleBackColor = False
        '
        'MinimizeButton
        '
        Me.MinimizeButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.MinimizeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MinimizeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MinimizeButton.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold)
        Me.MinimizeButton.Location = New System.Drawing.Point(354, 1)
        Me.MinimizeButton.Name = "MinimizeButton"
        Me.MinimizeButton.Size = New System.Drawing.Size(20, 20)
        Me.MinimizeButton.Text = "_"
        Me.MinimizeButton.UseVisualStyleBackColor = False
        '
        'QuitButton
        '
        Me.QuitButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.QuitButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.QuitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.QuitButton.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold)
        Me.QuitButton.Location = New System.Drawing.Point(376, 1)
        Me.QuitButton.Name = "QuitButton"
        Me.QuitButton.Size = New System.Drawing.Size(20, 20)
        Me.QuitButton.Text = "X"
        Me.QuitButton.UseVisualStyleBackColor = False
        '
        'DisplayPanel
        '
        Me.DisplayPanel.BackColor = System.Drawing.Color.Black
        Me.DisplayPanel.Controls.Add(Me.TagDisplay)
        Me.DisplayPanel.Controls.Add(Me.TimeDisplay)
        Me.DisplayPanel.Controls.Add(Me.TimeLabel)
        Me.DisplayPanel.Controls.Add(Me.RatesDisplay)
        Me.DisplayPanel.Controls.Add(Me.FirstCaptionLabel)
        Me.DisplayPanel.Controls.Add(Me.SecondCaptionLabel)
        Me.DisplayPanel.Controls.Add(Me.LevelsPanel)
        Me.DisplayPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.DisplayPanel.Name = "DisplayPanel"
        Me.DisplayPanel.Size = New System.Drawing.Size(398, 72)
        '
        'TagDisplay
        '
        Me.TagDisplay.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.TagDisplay.BackColor = System.Drawing.Color.Black
        Me.TagDisplay.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TagDisplay.Location = New System.Drawing.Point(4, 4)
        Me.TagDisplay.Name = "TagDisplay"
        Me.TagDisplay.Size = New System.Drawing.Size(390, 22)
        Me.TagDisplay.Text = "Lecteur audio"
        '
        'TimeDisplay
        '
        Me.TimeDisplay.ActiveColor = System.Drawing.Color.DodgerBlue
        Me.TimeDisplay.BackColor = System.Drawing.Color.Black
        Me.TimeDisplay.InactiveColor = System.Drawing.Color.Navy
        Me.TimeDisplay.Location = New System.Drawing.Point(4, 30)
        Me.TimeDisplay.Name = "TimeDisplay"
        Me.TimeDisplay.Size = New System.Drawing.Size(100, 36)
        Me.TimeDisplay.Text = "00:00"
        '
        'TimeLabel
        '
        Me.TimeLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.TimeLabel.Location = New System.Drawing.Point(108, 30)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.Size = New System.Drawing.Size(52, 14)
        Me.TimeLabel.Text = "00:00"
        '
        'RatesDisplay
        '
        Me.RatesDisplay.ActiveColor = System.Drawing.Color.DodgerBlue
        Me.RatesDisplay.BackColor = System.Drawing.Color.Black
        Me.RatesDisplay.InactiveColor = System.Drawing.Color.Navy
        Me.RatesDisplay.Location = New System.Drawing.Point(164, 30)
        Me.RatesDisplay.Name = "RatesDisplay"
        Me.RatesDisplay.Size = New System.Drawing.Size(80, 18)
        Me.RatesDisplay.Text = "000 00"
        '
        'FirstCaptionLabel
        '
        Me.FirstCaptionLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.FirstCaptionLabel.Location = New System.Drawing.Point(164, 50)
        Me.FirstCaptionLabel.Name = "FirstCaptionLabel"
        Me.FirstCaptionLabel.Size = New System.Drawing.Size(40, 14)
        Me.FirstCaptionLabel.Text = "kbps"
        '
        'SecondCaptionLabel
        '
        Me.SecondCaptionLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.SecondCaptionLabel.Location = New System.Drawing.Point(206, 50)
        Me.SecondCaptionLabel.Name = "SecondCaptionLabel"
        Me.SecondCaptionLabel.Size = New System.Drawing.Size(38, 14)
        Me.SecondCaptionLabel.Text = "kHz"
        '
        'LevelsPanel
        '
        Me.LevelsPanel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.LevelsPanel.Controls.Add(Me.LeftChannelLevel)
        Me.LevelsPanel.Controls.Add(Me.LeftPeakLevel)
        Me.LevelsPanel.Controls.Add(Me.RightChannelLevel)
        Me.LevelsPanel.Controls.Add(Me.RightPeakLevel)
        Me.LevelsPanel.Location = New System.Drawing.Point(250, 30)
        Me.LevelsPanel.Name = "LevelsPanel"
        Me.LevelsPanel.Size = New System.Drawing.Size(144, 36)
        '
        'LeftChannelLevel
        '
        Me.LeftChannelLevel.HighColor = System.Drawing.Color.Red
        Me.LeftChannelLevel.LowColor = System.Drawing.Color.Lime
        Me.LeftChannelLevel.Maximum = 32768
        Me.LeftChannelLevel.MidColor = System.Drawing.Color.Yellow
        Me.LeftChannelLevel.Name = "LeftChannelLevel"
        Me.LeftChannelLevel.Size = New System.Drawing.Size(144, 12)
        '
        'LeftPeakLevel
        '
        Me.LeftPeakLevel.HighColor = System.Drawing.Color.Red
        Me.LeftPeakLevel.Location = New System.Drawing.Point(0, 13)
        Me.LeftPeakLevel.LowColor = System.Drawing.Color.SlateBlue
        Me.LeftPeakLevel.Maximum = 32768
        Me.LeftPeakLevel.MidColor = System.Drawing.Color.DarkOrange
        Me.LeftPeakLevel.Name = "LeftPeakLevel"
        Me.LeftPeakLevel.Size = New System.Drawing.Size(144, 4)
        '
        'RightChannelLevel
        '
        Me.RightChannelLevel.HighColor = System.Drawing.Color.Red
        Me.RightChannelLevel.Location = New System.Drawing.Point(0, 19)
        Me.RightChannelLevel.LowColor = System.Drawing.Color.Lime
        Me.RightChannelLevel.Maximum = 32768
        Me.RightChannelLevel.MidColor = System.Drawing.Color.Yellow
        Me.RightChannelLevel.Name = "RightChannelLevel"
        Me.RightChannelLevel.Size = New System.Drawing.Size(144, 12)
        '
        'RightPeakLevel
        '
        Me.RightPeakLevel.HighColor = System.Drawing.Color.Red
        Me.RightPeakLevel.Location = New System.Drawing.Point(0, 32)
        Me.RightPeakLevel.LowColor = System.Drawing.Color.SlateBlue
        Me.RightPeakLevel.Maximum = 32768
        Me.RightPeakLevel.MidColor = System.Drawing.Color.DarkOrange
        Me.RightPeakLevel.Name = "RightPeakLevel"
        Me.RightPeakLevel.Size = New System.Drawing.Size(144, 4)
        '
        'PositionSlider
        '
        Me.PositionSlider.Dock = System.Windows.Forms.DockStyle.Top
        Me.PositionSlider.EndColor = System.Drawing.Color.DarkBlue
        Me.PositionSlider.Name = "PositionSlider"
        Me.PositionSlider.Size = New System.Drawing.Size(398, 14)
        Me.PositionSlider.StartColor = System.Drawing.Color.CornflowerBlue
        '
        'CommandPanel
        '
        Me.CommandPanel.Controls.Add(Me.PlayButton)
        Me.CommandPanel.Controls.Add(Me.PauseButton)
        Me.CommandPanel.Controls.Add(Me.StopButton)
        Me.CommandPanel.Controls.Add(Me.BrowseButton)
        Me.CommandPanel.Controls.Add(Me.PlaylistButton)
        Me.CommandPanel.Controls.Add(Me.VolumeKnob)
        Me.CommandPanel.Controls.Add(Me.VolumeLabel)
        Me.CommandPanel.Controls.Add(Me.BalanceSlider)
        Me.CommandPanel.Controls.Add(Me.FrequencySlider)
        Me.CommandPanel.Controls.Add(Me.FxButton)
        Me.CommandPanel.Controls.Add(Me.SpeakersLabel)
        Me.CommandPanel.Controls.Add(Me.SpeakerCountBox)
        Me.CommandPanel.Controls.Add(Me.ReversePlayCheckBox)
        Me.CommandPanel.Controls.Add(Me.PitchKeepCheckBox)
        Me.CommandPanel.Controls.Add(Me.TimeKeepCheckBox)
        Me.CommandPanel.Controls.Add(Me.AboutLink)
        Me.CommandPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CommandPanel.Name = "CommandPanel"
        Me.CommandPanel.Size = New System.Drawing.Size(398, 76)
        '
        'PlayButton
        '
        Me.PlayButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PlayButton.HoverColor = System.Drawing.Color.Gainsboro
        Me.PlayButton.Location = New System.Drawing.Point(4, 4)
        Me.PlayButton.Name = "PlayButton"
        Me.PlayButton.Size = New System.Drawing.Size(30, 24)
        Me.PlayButton.Text = "►"
        '
        'PauseButton
        '
        Me.PauseButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PauseButton.HoverColor = System.Drawing.Color.Gainsboro
        Me.PauseButton.Location = New System.Drawing.Point(36, 4)
        Me.PauseButton.Name = "PauseButton"
        Me.PauseButton.Size = New System.Drawing.Size(30, 24)
        Me.PauseButton.Text = "❚❚"
        '
        'StopButton
        '
        Me.StopButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StopButton.HoverColor = System.Drawing.Color.Gainsboro
        Me.StopButton.Location = New System.Drawing.Point(68, 4)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(30, 24)
        Me.StopButton.Text = "■"
        '
        'BrowseButton
        '
        Me.BrowseButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BrowseButton.HoverColor = System.Drawing.Color.Gainsboro
        Me.BrowseButton.Location = New System.Drawing.Point(100, 4)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(30, 24)
        Me.BrowseButton.Text = "⏏"
        '
        'PlaylistButton
        '
        Me.PlaylistButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PlaylistButton.HoverColor = System.Drawing.Color.Gainsboro
        Me.PlaylistButton.Location = New System.Drawing.Point(132, 4)
        Me.PlaylistButton.Name = "PlaylistButton"
        Me.PlaylistButton.Size = New System.Drawing.Size(30, 24)
        Me.PlaylistButton.Text = "PL"
        '
        'VolumeKnob
        '
        Me.VolumeKnob.ActiveLedColor = System.Drawing.Color.LightSteelBlue
        Me.VolumeKnob.BackColor = System.Drawing.Color.Black
        Me.VolumeKnob.DialColor = System.Drawing.Color.CornflowerBlue
        Me.VolumeKnob.HighDialColor = System.Drawing.Color.OrangeRed
        Me.VolumeKnob.InactiveLedColor = System.Drawing.Color.CornflowerBlue
        Me.VolumeKnob.Location = New System.Drawing.Point(168, 2)
        Me.VolumeKnob.Name = "VolumeKnob"
        Me.VolumeKnob.Size = New System.Drawing.Size(40, 40)
        Me.VolumeKnob.Value = 80
        '
        'VolumeLabel
        '
        Me.VolumeLabel.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.VolumeLabel.Location = New System.Drawing.Point(164, 42)
        Me.VolumeLabel.Name = "VolumeLabel"
        Me.VolumeLabel.Size = New System.Drawing.Size(48, 15)
        Me.VolumeLabel.Text = "80 %"
        Me.VolumeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BalanceSlider
        '
        Me.BalanceSlider.ActiveLedColor = System.Drawing.Color.LightGreen
        Me.BalanceSlider.ForeColor = System.Drawing.Color.Black
        Me.BalanceSlider.InactiveLedColor = System.Drawing.Color.Green
        Me.BalanceSlider.Location = New System.Drawing.Point(216, 6)
        Me.BalanceSlider.Maximum = 100
        Me.BalanceSlider.Minimum = -100
        Me.BalanceSlider.Name = "BalanceSlider"
        Me.BalanceSlider.Size = New System.Drawing.Size(120, 14)
        '
        'FrequencySlider
        '
        Me.FrequencySlider.ActiveLedColor = System.Drawing.Color.LightGreen
        Me.FrequencySlider.EndColor = System.Drawing.Color.Red
        Me.FrequencySlider.ForeColor = System.Drawing.Color.Black
        Me.FrequencySlider.InactiveLedColor = System.Drawing.Color.Green
        Me.FrequencySlider.Location = New System.Drawing.Point(216, 26)
        Me.FrequencySlider.Maximum = 50
        Me.FrequencySlider.Minimum = -50
        Me.FrequencySlider.Name = "FrequencySlider"
        Me.FrequencySlider.Size = New System.Drawing.Size(120, 14)
        Me.FrequencySlider.StartColor = System.Drawing.Color.Yellow
        '
        'FxButton
        '
        Me.FxButton.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.FxButton.BackColor = System.Drawing.Color.Black
        Me.FxButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FxButton.ForeColor = System.Drawing.Color.DodgerBlue
        Me.FxButton.Location = New System.Drawing.Point(346, 4)
        Me.FxButton.Name = "FxButton"
        Me.FxButton.Size = New System.Drawing.Size(48, 24)
        Me.FxButton.Text = "FX"
        Me.FxButton.UseVisualStyleBackColor = False
        '
        'SpeakersLabel
        '
        Me.SpeakersLabel.Location = New System.Drawing.Point(4, 36)
        Me.SpeakersLabel.Name = "SpeakersLabel"
        Me.SpeakersLabel.Size = New System.Drawing.Size(32, 14)
        Me.SpeakersLabel.Text = "HP :"
        '
        'SpeakerCountBox
        '
        Me.SpeakerCountBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SpeakerCountBox.Items.AddRange(New Object() {"Auto", "2", "4", "6", "8"})
        Me.SpeakerCountBox.Location = New System.Drawing.Point(38, 32)
        Me.SpeakerCountBox.Name = "SpeakerCountBox"
        Me.SpeakerCountBox.Size = New System.Drawing.Size(60, 21)
        '
        'ReversePlayCheckBox
        '
        Me.ReversePlayCheckBox.Location = New System.Drawing.Point(4, 58)
        Me.ReversePlayCheckBox.Name = "ReversePlayCheckBox"
        Me.ReversePlayCheckBox.Size = New System.Drawing.Size(70, 16)
        Me.ReversePlayCheckBox.Text = "Inverse"
        '
        'PitchKeepCheckBox
        '
        Me.PitchKeepCheckBox.Location = New System.Drawing.Point(76, 58)
        Me.PitchKeepCheckBox.Name = "PitchKeepCheckBox"
        Me.PitchKeepCheckBox.Size = New System.Drawing.Size(124, 16)
        Me.PitchKeepCheckBox.Text = "Garder la hauteur"
        '
        'TimeKeepCheckBox
        '
        Me.TimeKeepCheckBox.Location = New System.Drawing.Point(202, 58)
        Me.TimeKeepCheckBox.Name = "TimeKeepCheckBox"
        Me.TimeKeepCheckBox.Size = New System.Drawing.Size(120, 16)
        Me.TimeKeepCheckBox.Text = "Garder le tempo"
        '
        'AboutLink
        '
        Me.AboutLink.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.AboutLink.LinkColor = System.Drawing.Color.SteelBlue
        Me.AboutLink.Location = New System.Drawing.Point(340, 36)
        Me.AboutLink.Name = "AboutLink"
        Me.AboutLink.Size = New System.Drawing.Size(54, 16)
        Me.AboutLink.Text = "A propos"
        '
        'SeparatorPanel
        '
        Me.SeparatorPanel.BackColor = System.Drawing.Color.FromArgb(105, 130, 215)
        Me.SeparatorPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SeparatorPanel.Name = "SeparatorPanel"
        Me.SeparatorPanel.Size = New System.Drawing.Size(398, 2)
        '
        'PlaylistBackPanel
        '
        Me.PlaylistBackPanel.BackColor = System.Drawing.Color.FromArgb(105, 130, 220)
        Me.PlaylistBackPanel.Controls.Add(Me.PlaylistFrontPanel)
        Me.PlaylistBackPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlaylistBackPanel.Name = "PlaylistBackPanel"
        Me.PlaylistBackPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.PlaylistBackPanel.Size = New System.Drawing.Size(398, 242)
        '
        'PlaylistFrontPanel
        '
        Me.PlaylistFrontPanel.BackColor = System.Drawing.Color.FromArgb(215, 225, 250)
        Me.PlaylistFrontPanel.Controls.Add(Me.PlaylistView)
        Me.PlaylistFrontPanel.Controls.Add(Me.TopGradientPanel)
        Me.PlaylistFrontPanel.Controls.Add(Me.SearchBox)
        Me.PlaylistFrontPanel.Controls.Add(Me.SearchNextButton)
        Me.PlaylistFrontPanel.Controls.Add(Me.ShuffleCheckBox)
        Me.PlaylistFrontPanel.Controls.Add(Me.LoadLabel)
        Me.PlaylistFrontPanel.Controls.Add(Me.PlaylistPreviousButton)
        Me.PlaylistFrontPanel.Controls.Add(Me.PlaylistNextButton)
        Me.PlaylistFrontPanel.Controls.Add(Me.PlaylistAddFilesButton)
        Me.PlaylistFrontPanel.Controls.Add(Me.PlaylistDeleteButton)
        Me.PlaylistFrontPanel.Controls.Add(Me.PlaylistSaveButton)
        Me.PlaylistFrontPanel.Controls.Add(Me.PlaylistSearchButton)
        Me.PlaylistFrontPanel.Controls.Add(Me.ResizeLabel)
        Me.PlaylistFrontPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlaylistFrontPanel.Name = "PlaylistFrontPanel"
        Me.PlaylistFrontPanel.Size = New System.Drawing.Size(396, 240)
        '
        'TopGradientPanel
        '
        Me.TopGradientPanel.Colors.Add(Me.FourthAccentColor)
        Me.TopGradientPanel.Colors.Add(Me.FifthAccentColor)
        Me.TopGradientPanel.Colors.Add(Me.SixthAccentColor)
        Me.TopGradientPanel.Controls.Add(Me.PlaylistLabel)
        Me.TopGradientPanel.Controls.Add(Me.FilesCountLabel)
        Me.TopGradientPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopGradientPanel.Gradient = True
        Me.TopGradientPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.TopGradientPanel.Name = "TopGradientPanel"
        Me.TopGradientPanel.Size = New System.Drawing.Size(396, 18)
        '
        'FourthAccentColor
        '
        Me.FourthAccentColor.Color = System.Drawing.Color.LightSteelBlue
        Me.FourthAccentColor.Name = "FourthAccentColor"
        '
        'FifthAccentColor
        '
        Me.FifthAccentColor.Color = System.Drawing.Color.White
        Me.FifthAccentColor.Name = "FifthAccentColor"
        '
        'SixthAccentColor
        '
        Me.SixthAccentColor.Color = System.Drawing.Color.LightSteelBlue
        Me.SixthAccentColor.Name = "SixthAccentColor"
        '
        'PlaylistLabel
        '
        Me.PlaylistLabel.BackColor = System.Drawing.Color.Transparent
        Me.PlaylistLabel.Location = New System.Drawing.Point(4, 2)
        Me.PlaylistLabel.Name = "PlaylistLabel"
        Me.PlaylistLabel.Size = New System.Drawing.Size(100, 14)
        Me.PlaylistLabel.Text = "Playlist"
        '
        'FilesCountLabel
        '
        Me.FilesCountLabel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.FilesCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.FilesCountLabel.Location = New System.Drawing.Point(250, 2)
        Me.FilesCountLabel.Name = "FilesCountLabel"
        Me.FilesCountLabel.Size = New System.Drawing.Size(142, 14)
        Me.FilesCountLabel.Text = "0 fichier(s)"
        Me.FilesCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PlaylistView
        '
        Me.PlaylistView.AllowDrop = True
        Me.PlaylistView.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.PlaylistView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FirstColumn, Me.SecondColumn})
        Me.PlaylistView.ContextMenuStrip = Me.PlaylistMenu
        Me.PlaylistView.FullRowSelect = True
        Me.PlaylistView.HideSelection = False
        Me.PlaylistView.Location = New System.Drawing.Point(0, 18)
        Me.PlaylistView.Name = "PlaylistView"
        Me.PlaylistView.Size = New System.Drawing.Size(396, 172)
        Me.PlaylistView.View = System.Windows.Forms.View.Details
        '
        'FirstColumn
        '
        Me.FirstColumn.Text = "Fichier"
        Me.FirstColumn.Width = 0
        '
        'SecondColumn
        '
        Me.SecondColumn.Text = "Titre"
        Me.SecondColumn.Width = 370
        '
        'SearchBox
        '
        Me.SearchBox.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.SearchBox.Location = New System.Drawing.Point(2, 193)
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(150, 20)
        '
        'SearchNextButton
        '
        Me.SearchNextButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.SearchNextButton.Location = New System.Drawing.Point(154, 192)
        Me.SearchNextButton.Name = "SearchNextButton"
        Me.SearchNextButton.Size = New System.Drawing.Size(24, 22)
        Me.SearchNextButton.Text = ">"
        '
        'ShuffleCheckBox
        '
        Me.ShuffleCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.ShuffleCheckBox.Location = New System.Drawing.Point(184, 195)
        Me.ShuffleCheckBox.Name = "ShuffleCheckBox"
        Me.ShuffleCheckBox.Size = New System.Drawing.Size(80, 16)
        Me.ShuffleCheckBox.Text = "Aléatoire"
        '
        'LoadLabel
        '
        Me.LoadLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.LoadLabel.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.LoadLabel.Location = New System.Drawing.Point(268, 196)
        Me.LoadLabel.Name = "LoadLabel"
        Me.LoadLabel.Size = New System.Drawing.Size(110, 14)
        Me.LoadLabel.Text = "Chargement…"
        Me.LoadLabel.Visible = False
        '
        'PlaylistPreviousButton
        '
        Me.PlaylistPreviousButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.PlaylistPreviousButton.Location = New System.Drawing.Point(2, 216)
        Me.PlaylistPreviousButton.Name = "PlaylistPreviousButton"
        Me.PlaylistPreviousButton.Size = New System.Drawing.Size(30, 22)
        Me.PlaylistPreviousButton.Text = "<<"
        '
        'PlaylistNextButton
        '
        Me.PlaylistNextButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.PlaylistNextButton.Location = New System.Drawing.Point(34, 216)
        Me.PlaylistNextButton.Name = "PlaylistNextButton"
        Me.PlaylistNextButton.Size = New System.Drawing.Size(30, 22)
        Me.PlaylistNextButton.Text = ">>"
        '
        'PlaylistAddFilesButton
        '
        Me.PlaylistAddFilesButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.PlaylistAddFilesButton.Location = New System.Drawing.Point(70, 216)
        Me.PlaylistAddFilesButton.Name = "PlaylistAddFilesButton"
        Me.PlaylistAddFilesButton.Size = New System.Drawing.Size(24, 22)
        Me.PlaylistAddFilesButton.Text = "+"
        '
        'PlaylistDeleteButton
        '
        Me.PlaylistDeleteButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.PlaylistDeleteButton.Location = New System.Drawing.Point(96, 216)
        Me.PlaylistDeleteButton.Name = "PlaylistDeleteButton"
        Me.PlaylistDeleteButton.Size = New System.Drawing.Size(24, 22)
        Me.PlaylistDeleteButton.Text = "-"
        '
        'PlaylistSaveButton
        '
        Me.PlaylistSaveButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.PlaylistSaveButton.Location = New System.Drawing.Point(126, 216)
        Me.PlaylistSaveButton.Name = "PlaylistSaveButton"
        Me.PlaylistSaveButton.Size = New System.Drawing.Size(60, 22)
        Me.PlaylistSaveButton.Text = "Sauver"
        '
        'PlaylistSearchButton
        '
        Me.PlaylistSearchButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.PlaylistSearchButton.Location = New System.Drawing.Point(188, 216)
        Me.PlaylistSearchButton.Name = "PlaylistSearchButton"
        Me.PlaylistSearchButton.Size = New System.Drawing.Size(70, 22)
        Me.PlaylistSearchButton.Text = "Chercher"
        '
        'ResizeLabel
        '
        Me.ResizeLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.ResizeLabel.BackColor = System.Drawing.Color.FromArgb(105, 130, 220)
        Me.ResizeLabel.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.ResizeLabel.Location = New System.Drawing.Point(384, 228)
        Me.ResizeLabel.Name = "ResizeLabel"
        Me.ResizeLabel.Size = New System.Drawing.Size(12, 12)
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MiniToUpItem, Me.OpenFileItem, Me.OptionsItem, Me.ChangeScreenItem, Me.QuitItem})
        '
        'MiniToUpItem
        '
        Me.MiniToUpItem.Index = 0
        Me.MiniToUpItem.OwnerDraw = True
        Me.MiniToUpItem.Text = "Reduire en haut de l'écran"
        '
        'OpenFileItem
        '
        Me.OpenFileItem.Index = 1
        Me.OpenFileItem.OwnerDraw = True
        Me.OpenFileItem.Text = "Ouvrir un ou plusieurs fichiers"
        '
        'OptionsItem
        '
        Me.OptionsItem.Index = 2
        Me.OptionsItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AlwaysOnTopItem, Me.OptionsMenuItem, Me.FrequencySliderItem, Me.TransparencyItem, Me.SoundfontItem})
        Me.OptionsItem.OwnerDraw = True
        Me.OptionsItem.Text = "Options"
        '
        'AlwaysOnTopItem
        '
        Me.AlwaysOnTopItem.Index = 0
        Me.AlwaysOnTopItem.OwnerDraw = True
        Me.AlwaysOnTopItem.Text = "Toujours au premier plan"
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.Index = 1
        Me.OptionsMenuItem.OwnerDraw = True
        Me.OptionsMenuItem.Text = "Configurer les options"
        '
        'FrequencySliderItem
        '
        Me.FrequencySliderItem.Index = 2
        Me.FrequencySliderItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FrequencyShowItem, Me.FrequencyDefaultItem})
        Me.FrequencySliderItem.OwnerDraw = True
        Me.FrequencySliderItem.Text = "Slider de fréquence"
        '
        'FrequencyShowItem
        '
        Me.FrequencyShowItem.Index = 0
        Me.FrequencyShowItem.OwnerDraw = True
        Me.FrequencyShowItem.Text = "Visible"
        '
        'FrequencyDefaultItem
        '
        Me.FrequencyDefaultItem.Index = 1
        Me.FrequencyDefaultItem.OwnerDraw = True
        Me.FrequencyDefaultItem.Text = "Valeur par defaut"
        '
        'TransparencyItem
        '
        Me.TransparencyItem.Index = 3
        Me.TransparencyItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Transparency10Item, Me.Transparency20Item, Me.Transparency30Item, Me.Transparency40Item, Me.Transparency50Item, Me.Transparency60Item, Me.Transparency70Item, Me.Transparency80Item, Me.Transparency90Item, Me.Transparency100Item})
        Me.TransparencyItem.OwnerDraw = True
        Me.TransparencyItem.Text = "Transparence"
        '
        'Transparency10Item
        '
        Me.Transparency10Item.Index = 0
        Me.Transparency10Item.OwnerDraw = True
        Me.Transparency10Item.Text = "10 %"
        '
        'Transparency20Item
        '
        Me.Transparency20Item.Index = 1
        Me.Transparency20Item.OwnerDraw = True
        Me.Transparency20Item.Text = "20 %"
        '
        'Transparency30Item
        '
        Me.Transparency30Item.Index = 2
        Me.Transparency30Item.OwnerDraw = True
        Me.Transparency30Item.Text = "30 %"
        '
        'Transparency40Item
        '
        Me.Transparency40Item.Index = 3
        Me.Transparency40Item.OwnerDraw = True
        Me.Transparency40Item.Text = "40 %"
        '
        'Transparency50Item
        '
        Me.Transparency50Item.Index = 4
        Me.Transparency50Item.OwnerDraw = True
        Me.Transparency50Item.Text = "50 %"
        '
        'Transparency60Item
        '
        Me.Transparency60Item.Index = 5
        Me.Transparency60Item.OwnerDraw = True
        Me.Transparency60Item.Text = "60 %"
        '
        'Transparency70Item
        '
        Me.Transparency70Item.Index = 6
        Me.Transparency70Item.OwnerDraw = True
        Me.Transparency70Item.Text = "70 %"
        '
        'Transparency80Item
        '
        Me.Transparency80Item.Index = 7
        Me.Transparency80Item.OwnerDraw = True
        Me.Transparency80Item.Text = "80 %"
        '
        'Transparency90Item
        '
        Me.Transparency90Item.Index = 8
        Me.Transparency90Item.OwnerDraw = True
        Me.Transparency90Item.Text = "90 %"
        '
        'Transparency100Item
        '
        Me.Transparency100Item.Index = 9
        Me.Transparency100Item.OwnerDraw = True
        Me.Transparency100Item.Text = "100 %"
        '
        'SoundfontItem
        '
        Me.SoundfontItem.Index = 4
        Me.SoundfontItem.OwnerDraw = True
        Me.SoundfontItem.Text = "Choisir la banque de son par défaut ..."
        '
        'ChangeScreenItem
        '
        Me.ChangeScreenItem.Index = 3
        Me.ChangeScreenItem.OwnerDraw = True
        Me.ChangeScreenItem.Text = "Changer d'écran"
        '
        'QuitItem
        '
        Me.QuitItem.Index = 4
        Me.QuitItem.OwnerDraw = True
        Me.QuitItem.Text = "Quitter"
        '
        'PlaylistMenu
        '
        Me.PlaylistMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayItem, Me.Separator2, Me.DeleteItem, Me.Separator3, Me.AddFilesItem, Me.AddDirectoryItem, Me.Separator4, Me.ClearItem, Me.SearchOptionsItem, Me.Separator5, Me.InfosItem, Me.PlaylistOptionsItem})
        Me.PlaylistMenu.Name = "PlaylistMenu"
        '
        'PlayItem
        '
        Me.PlayItem.Name = "PlayItem"
        Me.PlayItem.Text = "Lire"
        '
        'DeleteItem
        '
        Me.DeleteItem.Name = "DeleteItem"
        Me.DeleteItem.Text = "Supprimer"
        '
        'AddFilesItem
        '
        Me.AddFilesItem.Name = "AddFilesItem"
        Me.AddFilesItem.Text = "Ajouter des fichiers…"
        '
        'AddDirectoryItem
        '
        Me.AddDirectoryItem.Name = "AddDirectoryItem"
        Me.AddDirectoryItem.Text = "Ajouter un dossier…"
        '
        'ClearItem
        '
        Me.ClearItem.Name = "ClearItem"
        Me.ClearItem.Text = "Vider la playlist"
        '
        'SearchOptionsItem
        '
        Me.SearchOptionsItem.Name = "SearchOptionsItem"
        Me.SearchOptionsItem.Text = "Rechercher les fichiers introuvables…"
        '
        'InfosItem
        '
        Me.InfosItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfosDetailsItem, Me.ExplorerItem, Me.Separator6, Me.DebugInfoItem})
        Me.InfosItem.Name = "InfosItem"
        Me.InfosItem.Text = "Infos"
        '
        'InfosDetailsItem
        '
        Me.InfosDetailsItem.Name = "InfosDetailsItem"
        Me.InfosDetailsItem.Text = "Informations"
        '
        'ExplorerItem
        '
        Me.ExplorerItem.Name = "ExplorerItem"
        Me.ExplorerItem.Text = "Explorer"
        '
        'DebugInfoItem
        '
        Me.DebugInfoItem.Name = "DebugInfoItem"
        Me.DebugInfoItem.Text = "Infos debug"
        '
        'PlaylistOptionsItem
        '
        Me.PlaylistOptionsItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeparatorsItem, Me.MaskItem, Me.ValidateItem, Me.Separator7, Me.MaskHelpItem, Me.Separator8, Me.ShowTooltipsItem})
        Me.PlaylistOptionsItem.Name = "PlaylistOptionsItem"
        Me.PlaylistOptionsItem.Text = "Options"
        '
        'SeparatorsItem
        '
        Me.SeparatorsItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeparatorValueBox})
        Me.SeparatorsItem.Name = "SeparatorsItem"
        Me.SeparatorsItem.Text = "Séparateur"
        '
        'SeparatorValueBox
        '
        Me.SeparatorValueBox.Name = "SeparatorValueBox"
        '
        'MaskItem
        '
        Me.MaskItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaskValueBox})
        Me.MaskItem.Name = "MaskItem"
        Me.MaskItem.Text = "Masque"
        '
        'MaskValueBox
        '
        Me.MaskValueBox.Name = "MaskValueBox"
        Me.MaskValueBox.Size = New System.Drawing.Size(300, 21)
        '
        'ValidateItem
        '
        Me.ValidateItem.Name = "ValidateItem"
        Me.ValidateItem.Text = "Valider"
        '
        'MaskHelpItem
        '
        Me.MaskHelpItem.Name = "MaskHelpItem"
        Me.MaskHelpItem.Text = "Aide sur les masques"
        '
        'ShowTooltipsItem
        '
        Me.ShowTooltipsItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowTooltipOnHoverItem, Me.ShowTooltipOnMiddleClickItem})
        Me.ShowTooltipsItem.Name = "ShowTooltipsItem"
        Me.ShowTooltipsItem.Text = "Infobulles"
        '
        'ShowTooltipOnHoverItem
        '
        Me.ShowTooltipOnHoverItem.Name = "ShowTooltipOnHoverItem"
        Me.ShowTooltipOnHoverItem.Text = "Au survol"
        '
        'ShowTooltipOnMiddleClickItem
        '
        Me.ShowTooltipOnMiddleClickItem.Name = "ShowTooltipOnMiddleClickItem"
        Me.ShowTooltipOnMiddleClickItem.Text = "Au clic du milieu"
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        '
        'Separator3
        '
        Me.Separator3.Name = "Separator3"
        '
        'Separator4
        '
        Me.Separator4.Name = "Separator4"
        '
        'Separator5
        '
        Me.Separator5.Name = "Separator5"
        '
        'Separator6
        '
        Me.Separator6.Name = "Separator6"
        '
        'Separator7
        '
        Me.Separator7.Name = "Separator7"
        '
        'Separator8
        '
        Me.Separator8.Name = "Separator8"
        '
        'MainWindow
        '
        Me.AllowDrop = True
        Me.ClientSize = New System.Drawing.Size(400, 430)
        Me.Controls.Add(Me.BackPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "MainWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lecteur audio"
        Me.BackPanel.ResumeLayout(False)
        Me.FrontPanel.ResumeLayout(False)
        Me.TitleBand.ResumeLayout(False)
        Me.DisplayPanel.ResumeLayout(False)
        Me.LevelsPanel.ResumeLayout(False)
        Me.CommandPanel.ResumeLayout(False)
        Me.PlaylistBackPanel.ResumeLayout(False)
        Me.PlaylistFrontPanel.ResumeLayout(False)
        Me.TopGradientPanel.ResumeLayout(False)
        Me.PlaylistMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
