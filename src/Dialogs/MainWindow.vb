' Main player window. It plays audio files through BASS and its add-ons on a background thread,
' and keeps the playlist in a ListView: each row's Text is the file path, and SubItems(1) holds a
' display text built from the file's tags. Buttons, keys and menus mostly do not touch the audio
' directly. They set PlayerState, and the playing thread (PlaySong) polls that field on each loop
' turn and acts on it; that thread updates the controls only through OnUi. Playing a row goes
' PlayItemAt, then SLoadFilename, then PlaySong, which calls play_next when a file ends. At start
' the BackgroundWorker loads saved_playlists\load.m3u; AutoSavePlaylist rewrites that file after
' each change, and row texts are rebuilt mostly for the rows in view.
Imports System.IO
Imports System.ComponentModel
Imports System.EnterpriseServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Tags
Imports Un4seen.Bass.AddOn.Wma
Imports Un4seen.Bass.AddOn.Mpc

Namespace Dialogs
<JustInTimeActivation(True)> _
Public Class MainWindow

#Region "API calls"
    ''' <summary>
    ''' Win32 SendMessage, with every argument passed as a 32-bit Integer. QueryWindowValue uses it
    ''' to ask a list view how many rows fit in its page.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
#End Region

#Region "Variables"
    Public Const LVM_FIRST As Long = 4096L
    ''' <summary>
    ''' LVM_GETCOUNTPERPAGE is LVM_FIRST plus 40 (4096 + 40 = 4136). It is the list-view message
    ''' that returns the number of whole rows that fit in the view.
    ''' </summary>
    Public Const LVM_GETCOUNTPERPAGE As Long = 4136L

    ''' <summary>
    ''' Handle of the tempo stream that actually plays. It is 0 when nothing plays; StopPlayback
    ''' sets that value after freeing the stream.
    ''' </summary>
    Private _playingChannel As Integer
    ''' <summary>
    ''' The decoding stream opened from the file, or its reversed form. The tempo stream is created
    ''' on it with BASS_FX_FREESOURCE, so freeing _playingChannel frees it as well.
    ''' </summary>
    Private auxChannel As Integer
    Private stopResult As Integer
    Private channelCount As Integer
    ''' <summary>
    ''' The stream's own sample rate in Hz. ApplyFrequency scales it for plain rate changes, and
    ''' PlaySong shows it in kHz.
    ''' </summary>
    Private sampleRate As Integer
    Private volumeLevel As Single
    ''' <summary>
    ''' Chooses which of TimeDisplay and TimeLabel shows the elapsed time (see ShowTime). It starts
    ''' at 0, which ShowTime treats like 2; clicks then switch it between 1 and 2.
    ''' </summary>
    Private modelayout As Integer
    Private displayMode As Integer
    ''' <summary>
    ''' Text of the scrolling title, three spaces of gap included. Timer_Title_Tick rotates it by
    ''' one character per tick.
    ''' </summary>
    Private titleBuilder As System.Text.StringBuilder
    Private artistBuilder As System.Text.StringBuilder
    Private albumBuilder As System.Text.StringBuilder
    Private trackBuilder As System.Text.StringBuilder
    Private infoBuilder As System.Text.StringBuilder
    ''' <summary>
    ''' Posx and Posy keep the pointer position from the last MouseDown on a drag or resize handle,
    ''' in the pressed control's own coordinates. Pass_x and Pass_y are the offsets applied on each
    ''' move.
    ''' </summary>
    Private Posx As Integer
    Private Posy As Integer
    Private Pass_x As Integer
    Private Pass_y As Integer
    Private Windowistomove As Boolean
    ''' <summary>
    ''' True while the position slider is held down. The playing thread then stops writing the
    ''' slider's value, so it does not jump back under the pointer.
    ''' </summary>
    Private bMouseSliderDown As Boolean
    Private isLoading As Boolean
    Private isSeeking As Boolean
    ''' <summary>
    ''' Path of the file being played. Chk_ReversePlay_CheckedChanged restarts this file when
    ''' reverse or speaker settings change.
    ''' </summary>
    Friend CurrentFilePath As String
    ''' <summary>
    ''' Playlist row being played. Next, previous, the title lookup and error marking all count from
    ''' it. It is checked against the row count only at the points where it is used.
    ''' </summary>
    Friend CurrentTrackIndex As Integer
    Private lastTrackCount As Integer
    Private lastPosition As Integer
    ''' <summary>
    ''' Window handle of the VstPluginListForm opened by BtnFX_Click; 0 means none has been created
    ''' yet.
    ''' </summary>
    Public EmbeddedHandle As Integer
    Public EqualizerForm As VstPluginListForm
    Private playlistReader As System.IO.StreamReader
    Friend LoadPlaylistPath As String
    ''' <summary>
    ''' Paths queued for a second worker run once the saved playlist has loaded (see
    ''' Worker_RunWorkerCompleted).
    ''' </summary>
    Friend FilesToAdd As String()
    ''' <summary>
    ''' Tells Worker_DoWork which job to run; it holds LoadPlaylistCommand or AddFilesCommand.
    ''' </summary>
    Friend WorkerTask As String
    Friend WithEvents KeyboardHook As SydeVex.Utils.KeyboardHook.KeyboardActivityHook
    Private UpdatePlaylistThread As System.Threading.Thread
    ''' <summary>
    ''' Runs PlaySong. A new thread is made for each file started, and any live one is aborted
    ''' first.
    ''' </summary>
    Private playingThread As System.Threading.Thread
    ''' <summary>
    ''' Set from the moment a channel starts playing until StopPlayback.
    ''' Chk_ReversePlay_CheckedChanged restarts playback only while it is set.
    ''' </summary>
    Private _isPlayingFile As Boolean
    Private playlistIndex As Integer
    Friend Const AddFilesCommand As String = "ADD_MULTIPLE_FILES_IN_PLAYLIST"
    Friend Const LoadPlaylistCommand As String = "LOAD_PLAYLIST"
    ''' <summary>
    ''' The single search thread. Each new search aborts the previous one before starting its own.
    ''' </summary>
    Private ThSearching As System.Threading.Thread
    ''' <summary>
    ''' rgx, rgx2 and rgx3 are the types that CreateRGX_DLL compiles from its three patterns, in
    ''' that order: whitespace runs, leading or trailing whitespace, and separator runs.
    ''' refreshplaylist uses them to tidy the display text of rows.
    ''' </summary>
    Private rgx As Global.ElvoVo.RegEx.rgx
    Private rgx2 As Global.ElvoVo.RegEx.rgx2
    Private rgx3 As Global.ElvoVo.RegEx.rgx3
    Friend ResetSignal As System.Threading.AutoResetEvent
    Friend WaitHandle As System.Threading.RegisteredWaitHandle
    ''' <summary>
    ''' Result of BASS_Init in MainWindow_Load: True when the audio device opened.
    ''' </summary>
    Friend IsAudioOpen As Boolean
    ''' <summary>
    ''' Makes ForceExit run only once, even when closing triggers it again.
    ''' </summary>
    Friend IsExiting As Boolean
    ''' <summary>
    ''' Written by the UI thread (buttons, keys, menus) and read by the playing thread on every loop
    ''' turn. It carries requests such as StopRequested as well as the states Playing and Paused.
    ''' </summary>
    Public PlayerState As PlayerState2
    ''' <summary>
    ''' Shared so that InvokeChangeMainScreen, itself Shared, can hand a text to the open window's
    ''' ChangeScreen.
    ''' </summary>
    Public Shared PendingMessage As String
    ''' <summary>
    ''' Row of the last search match; -1 makes the next search start at row 0. It is Shared, so
    ''' every MainWindow uses the same value.
    ''' </summary>
    Private Shared lastIndex As Integer = -1
    ''' <summary>
    ''' Flipped on every column click. Starting at "Desc" makes the first click sort ascending.
    ''' </summary>
    Private sortMode As String = "Desc"
#End Region

#Region "Constructeur de la classe"
    Public Event ActionRequested As ActionRequestedHandler
    Public Event ValueRequested As ValueRequestedHandler
    Public Event StateChanged As StateChangedHandler

    ''' <summary>
    ''' Posts a text to the player screen of the open window. A form named MainWindow must be in
    ''' Application.OpenForms. The display change itself is queued onto that window's thread by
    ''' ChangeScreen.
    ''' </summary>
    Public Shared Sub InvokeChangeMainScreen(sAction As String)
        PendingMessage = sAction
        ' The open window: My.Forms gives each calling thread a window of its own.
        CType(Application.OpenForms("MainWindow"), MainWindow).ChangeScreen()
    End Sub

    ''' <summary>
    ''' Builds the window and creates the compiled regex objects. It then shows the window and wires
    ''' the handlers of controls that have no Handles clause.
    ''' </summary>
    Public Sub New()
        ' Cet appel est requis par le concepteur Windows Form.
        InitializeComponent()

        ' The regex objects must exist before any row text is built, because refreshplaylist calls
        ' them for every row it refreshes.
        rgx = New Global.ElvoVo.RegEx.rgx
        rgx2 = New Global.ElvoVo.RegEx.rgx2
        rgx3 = New Global.ElvoVo.RegEx.rgx3

        ' The first Show raises Load, so MainWindow_Load (BASS start-up, settings, start of the
        ' saved playlist's load) runs here, before the AddHandler lines below.
        Me.Show()

        SetPaintStyles()

        ' Each of these events is wired only here. A handler added again elsewhere would run twice
        ' per event.
        AddHandler TitleTimer.Tick, AddressOf Timer_Title_Tick
        AddHandler TimeLabel.MouseUp, AddressOf LblTime_MouseUp
        AddHandler TimeLabel.MouseMove, AddressOf LblTime_MouseMove
        AddHandler PositionSlider.MouseUp, AddressOf PositionBar_MouseUp
        AddHandler VolumeKnob.ValueChanged, AddressOf VolumeKnob_ValueChanged
        AddHandler VolumeKnob.MouseWheel, AddressOf VolumeKnob_MouseWheel
        AddHandler PlaylistDeleteButton.Click, AddressOf CmdPlaylistDeleteFiles_Click
        AddHandler BalanceSlider.DoubleClick, AddressOf BalanceBar_DoubleClick
        AddHandler FrequencySlider.DoubleClick, AddressOf FrequencyBar_DoubleClick
        AddHandler FrequencySlider.MouseMove, AddressOf FrequencyBar_MouseMove
        AddHandler FrequencyDefaultItem.Click, AddressOf MenuSubItemOptions_FrequencySlider_DefaultValue_Click
        AddHandler PlayButton.Click, AddressOf BtnPlay_Click
        AddHandler MenuButton.Click, AddressOf CmdMenu_Click
        AddHandler PlaylistSaveButton.Click, AddressOf CmdPlaylistSave_Click
        AddHandler PlaylistView.MouseDown, AddressOf LstPlayList_MouseDown
        AddHandler PlaylistView.ItemMouseHover, AddressOf LstPlayList_ItemMouseHover
        AddHandler PlaylistView.Resize, AddressOf LstPlayList_Resize
        AddHandler PlaylistView.ColumnClick, AddressOf LstPlayList_ColumnClick
        AddHandler PlaylistView.DoubleClick, AddressOf LstPlayList_DoubleClick
        AddHandler ResizeLabel.MouseMove, AddressOf Lbl_Resize_MouseMove
        AddHandler ResizeLabel.MouseDown, AddressOf Lbl_Resize_MouseDown
        AddHandler Worker.RunWorkerCompleted, AddressOf Worker_RunWorkerCompleted
        AddHandler PitchKeepCheckBox.CheckedChanged, AddressOf Chk_PitchKeep_CheckedChanged
        AddHandler SoundfontItem.Click, AddressOf MenuItem_choose_soundfont_Click
        AddHandler PlayItem.Click, AddressOf MenuPlaylistLire_Click
        AddHandler InfosDetailsItem.Click, AddressOf MenuPlaylistInfosInformations_Click
        AddHandler ExplorerItem.Click, AddressOf MenuPlaylistInfosExplorer_Click
        AddHandler DebugInfoItem.Click, AddressOf MenuPlaylistInfosInfosdebug_Click
        AddHandler ClearItem.Click, AddressOf MenuPlaylistVider_Click
        AddHandler ValidateItem.Click, AddressOf MenuPlaylistOptionsValider_Click
        AddHandler SearchBox.KeyPress, AddressOf txtSearch_KeyPress
        AddHandler TimeKeepCheckBox.CheckedChanged, AddressOf Chk_TimeKeep_CheckedChanged
        AddHandler ShowTooltipOnHoverItem.Click, AddressOf ShowTooltipOnHoverItem_Click
        AddHandler ShowTooltipOnMiddleClickItem.Click, AddressOf ShowTooltipOnMiddleClickItem_Click
        AddHandler SpeakerCountBox.SelectedValueChanged, AddressOf cbNbSpeakers_SelectedValueChanged
        AddHandler Me.FormClosing, AddressOf MainWindow_FormClosing
        AddHandler Me.Resize, AddressOf MainWindow_Resize
        AddHandler Me.DragEnter, AddressOf MainWindow_DragEnter
        AddHandler Me.DragDrop, AddressOf MainWindow_DragDrop
    End Sub
#End Region

    ''' <summary>
    ''' Turns on double buffering, with all painting done in WM_PAINT and an opaque background, and
    ''' repaints the whole window on each resize. UpdateStyles applies the new styles to the window,
    ''' which Show has already created.
    ''' </summary>
    Private Sub SetPaintStyles()
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, False)
        Me.SetStyle(ControlStyles.Opaque, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.UpdateStyles()
    End Sub

#Region "Demarrage et apparence"
    Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts BASS on the default device (-1) at 44100 Hz with this window as owner, and
        ' records in IsAudioOpen whether it started.
        IsAudioOpen = Bass.BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, Me.Handle)
        KeyboardHook = New SydeVex.Utils.KeyboardHook.KeyboardActivityHook()
        ' The global keyboard hook exists before the settings are applied, so the shortcuts work
        ' as soon as the window is up.
        ApplySettings()
        LoadLabel.Visible = True
        ' The playlist autosaved by AutoSavePlaylist is loaded on the BackgroundWorker. LoadLabel
        ' stays visible until Worker_RunWorkerCompleted hides it.
        LoadPlaylistPath = Application.StartupPath & "\saved_playlists\load.m3u"
        WorkerTask = LoadPlaylistCommand
        ' Worker_DoWork reads WorkerTask to choose its job, so WorkerTask must be set before this
        ' call.
        Worker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Applies the saved settings: window options, playlist options and the appearance colours
    ''' that the Options pages edit.
    ''' </summary>
    Friend Sub ApplySettings()
        ' Each value is read from My.Settings. The menu check marks are copied from the control
        ' states, so menus and controls agree after a restart.
        With My.Settings
            Me.Opacity = .GP2SettingGeneralOpacity
            Me.TopMost = .GP2SettingGeneralAlwaysOnTop
            AlwaysOnTopItem.Checked = Me.TopMost
            FrequencySlider.Visible = .GP2SettingGeneralDisplayFrequencyBar
            FrequencyShowItem.Checked = FrequencySlider.Visible
            ShowTooltipOnHoverItem.Checked = .GP2SettingPlaylistDisplayPlaylistItemTooltipHover
            ShowTooltipOnMiddleClickItem.Checked = .GP2SettingPlaylistDisplayPlaylistItemTooltipMiddleClick
            ' FindStringExact gives -1 when the saved speaker choice is not in the list. Math.Max
            ' turns that into 0, the first entry, which PlaySong maps to the default speaker
            ' flags.
            SpeakerCountBox.SelectedIndex = Math.Max(0, SpeakerCountBox.FindStringExact(.GP2SettingGeneralCustomNbSpeakers))
            MaskValueBox.Text = .GP2SettingPlaylistDisplayMask
            SeparatorValueBox.Text = .GP2SettingPlaylistDisplayMaskSep

            BackPanel.BackColor = .GP2SettingAppearanceGeneralColorBorder
            FrontPanel.BackColor = .GP2SettingAppearanceGeneralColorBack1
            CommandPanel.BackColor = .GP2SettingAppearanceGeneralColorBack2
            FirstAccentColor.Color = .GP2SettingAppearanceTitleBarColorBack1
            SecondAccentColor.Color = .GP2SettingAppearanceTitleBarColorBack2
            ThirdAccentColor.Color = .GP2SettingAppearanceTitleBarColorBack3
            AppTitleLabel.ForeColor = .GP2SettingAppearanceTitleBarColorText
            TitleLabel.ForeColor = .GP2SettingAppearanceTitleBarColorText
            TimeLabel.ForeColor = .GP2SettingAppearanceTitleBarColorTime
            ' Meters, LEDs, level bars, check boxes and buttons that share one colour setting are
            ' set in loops over small arrays.
            For Each meter As VerticalProgressBar.VerticalProgressBar In New VerticalProgressBar.VerticalProgressBar() {MiniLeftMeter, MiniRightMeter}
                meter.BackColor = .GP2SettingAppearanceTitleBarVBar1
                meter.ForeColor = .GP2SettingAppearanceTitleBarVBar2
            Next

            FrequencySlider.ForeColor = .GP2SettingAppearanceMainFrequencyBarColorFore
            FrequencySlider.InactiveLedColor = .GP2SettingAppearanceMainFrequencyBarColorInactiveLed
            FrequencySlider.ActiveLedColor = .GP2SettingAppearanceMainFrequencyBarColorActiveLed
            FrequencySlider.StartColor = .GP2SettingAppearanceMainFrequencyBarColorStart
            FrequencySlider.EndColor = .GP2SettingAppearanceMainFrequencyBarColorEnd
            BalanceSlider.ForeColor = .GP2SettingAppearanceMainBalanceBarColorFore
            BalanceSlider.InactiveLedColor = .GP2SettingAppearanceMainBalanceBarColorInactiveLed
            BalanceSlider.ActiveLedColor = .GP2SettingAppearanceMainBalanceBarColorActiveLed
            PositionSlider.StartColor = .GP2SettingAppearanceMainPositionBarColorStart
            PositionSlider.EndColor = .GP2SettingAppearanceMainPositionBarColorEnd
            AboutLink.LinkColor = .GP2SettingAppearanceMainAboutColorText
            AboutLink.ActiveLinkColor = .GP2SettingAppearanceMainAboutColorActiveText
            TagDisplay.BackColor = .GP2SettingAppearanceMainMatrixColorBack
            TagDisplay.ForeColor = .GP2SettingAppearanceMainMatrixColorText
            For Each led As NineRays.Win.Widgets.DigitalLED In New NineRays.Win.Widgets.DigitalLED() {TimeDisplay, RatesDisplay}
                led.BackColor = .GP2SettingAppearanceMainDigitsColorBack
                led.InactiveColor = .GP2SettingAppearanceMainDigitsColorInactive
                led.ActiveColor = .GP2SettingAppearanceMainDigitsColorActive
            Next
            FirstCaptionLabel.ForeColor = .GP2SettingAppearanceMainDigitsColorActive
            SecondCaptionLabel.ForeColor = .GP2SettingAppearanceMainDigitsColorActive
            SpeakersLabel.ForeColor = .GP2SettingAppearanceMainColorText
            FxButton.BackColor = .GP2SettingAppearanceMainBtnFXColorBack
            FxButton.ForeColor = .GP2SettingAppearanceMainBtnFxColorText
            For Each box As CheckBox In New CheckBox() {ReversePlayCheckBox, PitchKeepCheckBox, TimeKeepCheckBox}
                box.BackColor = .GP2SettingAppearanceMainChkColorBack
                box.ForeColor = .GP2SettingAppearanceMainChkColorText
            Next

            VolumeKnob.BackColor = .GP2SettingAppearanceVolumeColorBack
            VolumeKnob.ActiveLedColor = .GP2SettingAppearanceVolumeColorActiveLed
            VolumeKnob.InactiveLedColor = .GP2SettingAppearanceVolumeColorInactiveLed
            VolumeKnob.DialColor = .GP2SettingAppearanceVolumeColorDial
            VolumeKnob.HighDialColor = .GP2SettingAppearanceVolumeColorDialTooMuch
            VolumeKnob.ForeColor = .GP2SettingAppearanceVolumeColorText
            VolumeLabel.ForeColor = .GP2SettingAppearanceVolumeColorText
            For Each bar As NineRays.Win.Widgets.LevelBar In New NineRays.Win.Widgets.LevelBar() {LeftChannelLevel, RightChannelLevel}
                bar.LowColor = .GP2SettingAppearanceVolumePeak1ColorLow
                bar.MidColor = .GP2SettingAppearanceVolumePeak1ColorMid
                bar.HighColor = .GP2SettingAppearanceVolumePeak1ColorHig
            Next
            For Each bar As NineRays.Win.Widgets.LevelBar In New NineRays.Win.Widgets.LevelBar() {LeftPeakLevel, RightPeakLevel}
                bar.LowColor = .GP2SettingAppearanceVolumePeak2ColorLow
                bar.MidColor = .GP2SettingAppearanceVolumePeak2ColorMid
                bar.HighColor = .GP2SettingAppearanceVolumePeak2ColorHig
            Next
            For Each btn As NineRays.Win.Widgets.MultimediaButton In New NineRays.Win.Widgets.MultimediaButton() {PlayButton, StopButton, PauseButton, PlaylistButton, BrowseButton}
                btn.BackColor = .GP2SettingAppearanceButtonsColorFace
                btn.HoverColor = .GP2SettingAppearanceButtonsColorHover
                btn.ForeColor = .GP2SettingAppearanceButtonsColorText
            Next

            PlaylistFrontPanel.BackColor = .GP2SettingAppearancePlaylistColorBack1
            PlaylistView.BackColor = .GP2SettingAppearancePlaylistColorBack2
            PlaylistView.ForeColor = .GP2SettingAppearancePlaylistColorText
            FourthAccentColor.Color = .GP2SettingAppearancePlaylistBarColorBack1
            FifthAccentColor.Color = .GP2SettingAppearancePlaylistBarColorBack2
            SixthAccentColor.Color = .GP2SettingAppearancePlaylistBarColorBack3
            PlaylistLabel.ForeColor = .GP2SettingAppearancePlaylistBarColorText
            FilesCountLabel.ForeColor = .GP2SettingAppearancePlaylistBarColorText
            LoadLabel.BackColor = .GP2SettingAppearancePlaylistLoadingColorBack
            LoadLabel.ForeColor = .GP2SettingAppearancePlaylistLoadingColorText
            SearchBox.BackColor = .GP2SettingAppearancePlaylistSearchColorBack
            SearchBox.ForeColor = .GP2SettingAppearancePlaylistSearchColorText
            PlaylistTooltip.GradientStartColor = .GP2SettingAppearancePlaylistToolTipColorBack1
            PlaylistTooltip.GradientEndColor = .GP2SettingAppearancePlaylistToolTipColorBack2
        End With
        ' The title band and top gradient panel are invalidated so the new accent colours are
        ' painted at once.
        TitleBand.Invalidate()
        TopGradientPanel.Invalidate()
    End Sub

    ''' <summary>Shows PendingMessage on the player's screen.</summary>
    Friend Sub ChangeScreen()
        ' The text goes to the matrix display and also, with three spaces of gap, to titleBuilder.
        ' That way the title scroll carries on with the message instead of the old title.
        OnUi(Sub()
                 titleBuilder = New System.Text.StringBuilder(PendingMessage & "   ")
                 TagDisplay.Text = PendingMessage
             End Sub)
    End Sub

    ''' <summary>Runs the action on the window's thread (queued when called from another one).</summary>
    Private Sub OnUi(ByVal action As MethodInvoker)
        ' BeginInvoke does not wait, so code after OnUi on a worker thread may run before the
        ' action does. The lambdas passed here use values captured at the call, not fields that
        ' may change meanwhile.
        If Me.InvokeRequired Then
            Me.BeginInvoke(action)
        Else
            action()
        End If
    End Sub
#End Region

    Public Function QueryWindowValue(ByVal windowHandle As Long) As Long
        ' Returns the rows per page plus one; for example, a view with 12 whole rows gives 13.
        ' When SendMessage returns 0 or less, lastTrackCount is returned instead.
        Dim result As Integer = SendMessage(CInt(windowHandle), CInt(LVM_GETCOUNTPERPAGE), 0, 0)
        If result <= 0 Then
            result = lastTrackCount
        Else
            result += 1
        End If
        Return result
    End Function

#Region "Dessin des menus"
    ''' <summary>
    ''' Owner-draws a menu item in 11-pixel bold Arial. The Select compares e.State with exact flag
    ''' combinations, so a state holding any further flag falls to Case Else and is drawn white on
    ''' black. Checked items get a check mark and a tab before the text; disabled ones get
    ''' "[indisponible]" after it.
    ''' </summary>
    Public Shared Sub CustomDrawForm(ByVal strText As String, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim rect As Rectangle
        Dim fnt As Font
        fnt = New Font("Arial", 11.0F, FontStyle.Bold, GraphicsUnit.Pixel)
        rect = e.Bounds

        Select Case e.State
            Case DrawItemState.Checked Or DrawItemState.NoAccelerator
                e.Graphics.FillRectangle(Brushes.WhiteSmoke, rect)
                e.Graphics.DrawString("√ " & vbTab & strText, fnt, Brushes.Black, e.Bounds.X, e.Bounds.Y)
            Case DrawItemState.Disabled Or DrawItemState.Grayed Or DrawItemState.NoAccelerator
                e.Graphics.FillRectangle(Brushes.Gray, rect)
                e.Graphics.DrawString(strText & vbTab & "[indisponible]", fnt, Brushes.WhiteSmoke, e.Bounds.X, e.Bounds.Y)
            Case DrawItemState.NoAccelerator Or DrawItemState.Selected
                e.Graphics.FillRectangle(Brushes.CornflowerBlue, rect)
                e.Graphics.DrawString(strText, fnt, Brushes.WhiteSmoke, e.Bounds.X, e.Bounds.Y)
            Case DrawItemState.Checked Or DrawItemState.NoAccelerator Or DrawItemState.Selected
                e.Graphics.FillRectangle(Brushes.WhiteSmoke, rect)
                e.Graphics.DrawString("√" & vbTab & strText, fnt, Brushes.CornflowerBlue, e.Bounds.X, e.Bounds.Y)
            Case DrawItemState.Disabled Or DrawItemState.Grayed Or DrawItemState.NoAccelerator Or DrawItemState.Selected
                e.Graphics.FillRectangle(Brushes.Gray, rect)
                e.Graphics.DrawString(strText & vbTab & "[indisponible]", fnt, Brushes.WhiteSmoke, e.Bounds.X, e.Bounds.Y)
            Case Else
                e.Graphics.FillRectangle(Brushes.Black, rect)
                e.Graphics.DrawString(strText, fnt, Brushes.WhiteSmoke, e.Bounds.X, e.Bounds.Y)
        End Select

        ' The font is created on every call and disposed here. The brushes are the shared system
        ' brushes and are not disposed.
        fnt.Dispose()
        fnt = Nothing
        rect = Nothing
    End Sub

    ''' <summary>
    ''' Gives an owner-drawn item a fixed size. Every menu item in this window passes 200 by 15
    ''' pixels.
    ''' </summary>
    Public Shared Sub MeasureForm(ByVal itemWidth As Integer, ByVal itemHeight As Integer, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        e.ItemWidth = itemWidth
        e.ItemHeight = itemHeight
    End Sub
#End Region

    ''' <summary>
    ''' Closing the window by any means goes through ForceExit, which frees BASS and exits the
    ''' application.
    ''' </summary>
    Private Sub MainWindow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ForceExit("force")
    End Sub

    ''' <summary>
    ''' Compiles the three patterns into an assembly named ElvoVo.RegEx, whose types rgx, rgx2 and
    ''' rgx3 the constructor creates. Regex.CompileToAssembly writes the DLL to the current
    ''' directory. Any exception is swallowed, so a failure leaves no trace.
    ''' </summary>
    Private Sub CreateRGX_DLL()
        ' Patterns: two or more whitespace characters; whitespace at the start or end of the text;
        ' and a run of one or more separator markers, each with the spaces around it.
        Dim _compilerCompilerInfo As RegexCompilationInfo() = { _
            New RegexCompilationInfo("\s{2,}", RegexOptions.Compiled, "rgx", "ElvoVo.RegEx", True), _
             New RegexCompilationInfo("^[ \s]+|[ \s]+$", RegexOptions.Compiled, "rgx2", "ElvoVo.RegEx", True), _
             New RegexCompilationInfo("(\s*#SEP#{1}\s*)+", RegexOptions.Compiled, "rgx3", "ElvoVo.RegEx", True)}

        Try
            Regex.CompileToAssembly(_compilerCompilerInfo, New System.Reflection.AssemblyName("ElvoVo.RegEx"))
        Catch Ex As Exception

        End Try
    End Sub

#Region "Shortcut"

    ''' <summary>
    ''' The hook reports keys system-wide. ContainsFocus tells MainWindow_KeyDown whether the letter
    ''' shortcuts apply, since media keys work whatever has the focus.
    ''' </summary>
    Public Sub KeyboardHook_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyboardHook.KeyDown
        MainWindow_KeyDown(e, Me.ContainsFocus)
    End Sub

    ''' <summary>
    ''' Shortcuts. The media keys act wherever the focus is; while the window has the focus (and
    ''' the search box hasn't), Z X C V B stand for previous, play, pause, stop and next, and + / -
    ''' for the volume.
    ''' </summary>
    Friend Sub MainWindow_KeyDown(ByVal e As System.Windows.Forms.KeyEventArgs, ByVal focused As Boolean)
        ' Letters are first turned into the media key they stand for. A single Select then handles
        ' both real media keys and the mapped letters.
        Dim key As Keys = e.KeyCode
        If focused AndAlso Not SearchBox.Focused Then
            Select Case e.KeyCode
                Case Keys.Z : key = Keys.MediaPreviousTrack
                Case Keys.X : key = Keys.Play
                Case Keys.C : key = Keys.Pause
                Case Keys.V : key = Keys.MediaStop
                Case Keys.B : key = Keys.MediaNextTrack
                Case Keys.Add, Keys.Oemplus : key = Keys.VolumeUp
                Case Keys.Subtract, Keys.OemMinus : key = Keys.VolumeDown
            End Select
        End If
        Select Case key
            Case Keys.Play
                BtnPlay_Click(Me, EventArgs.Empty)
            Case Keys.Pause
                BtnPause_Click(Me, EventArgs.Empty)
            Case Keys.MediaPlayPause
                ' Play/pause toggles. While playing or paused it goes to BtnPause_Click, which
                ' asks to pause or to resume; in any other state it starts playback.
                If PlayerState = PlayerState2.Playing Or PlayerState = PlayerState2.Paused Then
                    BtnPause_Click(Me, EventArgs.Empty)
                Else
                    BtnPlay_Click(Me, EventArgs.Empty)
                End If
            Case Keys.MediaStop
                BtnStop_Click(Me, EventArgs.Empty)
            Case Keys.MediaNextTrack
                CmdPlaylistNext_Click(Me, EventArgs.Empty)
            Case Keys.MediaPreviousTrack
                CmdPlaylistPrevious_Click(Me, EventArgs.Empty)
            Case Keys.VolumeUp
                ' Volume moves in steps of 5, as with the mouse wheel. The knob's ValueChanged
                ' handler applies the new value to the channel.
                VolumeKnob.Value += 5
            Case Keys.VolumeDown
                VolumeKnob.Value -= 5
        End Select
    End Sub
#End Region

#Region "Form Closing"
    ''' <summary>
    ''' Stops and frees the playing stream, stops BASS output, frees BASS itself, then disposes the
    ''' window. ForceExit calls it with a fresh CancelEventArgs, which it ignores.
    ''' </summary>
    Private Sub MainWindow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        stopResult = CInt(Bass.BASS_ChannelStop(_playingChannel))
        Bass.BASS_StreamFree(_playingChannel)
        Bass.BASS_Stop()
        Bass.BASS_Free()
        Dispose()
    End Sub

    ''' <summary>
    ''' Leaves the program: playback stops, the audio engine is freed (MainWindow_Closing) and the
    ''' application exits, which saves the settings. Runs once, whatever the reason.
    ''' </summary>
    Private Sub ForceExit(ByVal reason As String)
        ' Application.Exit raises FormClosing again, and that handler calls ForceExit. The
        ' IsExiting flag makes this second call return at once.
        If IsExiting Then Return
        IsExiting = True
        ' StopRequested is set first, so a playing thread still polling sees the stop even if the
        ' abort comes later.
        PlayerState = PlayerState2.StopRequested
        If playingThread IsNot Nothing AndAlso playingThread.IsAlive Then playingThread.Abort()
        TrayIcon.Visible = False
        MainWindow_Closing(Me, New System.ComponentModel.CancelEventArgs())
        Application.Exit()
    End Sub
#End Region

#Region "Detect file encoding into playlist"
    ''' <summary>
    ''' Chooses the encoding of a playlist file from its first four bytes. The byte-order marks of
    ''' UTF-8, UTF-32 little-endian, UTF-16 little-endian, UTF-16 big-endian and UTF-32 big-endian
    ''' are recognised; anything else gives the system's default ANSI code page. A stream that
    ''' cannot seek gives ASCII. The file is opened only for this check and closed in Finally, and a
    ''' read error is swallowed, returning whatever was set so far.
    ''' </summary>
    Private Function DetectStreamEncoding(ByVal strFileName As String) As Encoding
        Dim retourEncod As Encoding = Nothing

        Dim fs As New FileStream(strFileName, FileMode.Open, FileAccess.Read, FileShare.Read)

        Try
            If fs.CanSeek Then

                Dim bytSignature(4) As Byte
                fs.Read(bytSignature, 0, 4)

                If bytSignature(0) = 239 And _
                    bytSignature(1) = 187 And _
                    bytSignature(2) = 191 Then
                    retourEncod = Encoding.UTF8
                ElseIf bytSignature(0) = 255 And bytSignature(1) = 254 And bytSignature(2) = 0 And bytSignature(3) = 0 Then
                    retourEncod = Encoding.UTF32
                ElseIf bytSignature(0) = 255 And bytSignature(1) = 254 Then
                    retourEncod = Encoding.Unicode
                ElseIf bytSignature(0) = 254 And bytSignature(1) = 255 Then
                    retourEncod = Encoding.BigEndianUnicode
                ElseIf bytSignature(0) = 0 And bytSignature(1) = 0 And bytSignature(2) = 254 And bytSignature(3) = 255 Then
                    ' UTF32Encoding(True, True) is big-endian and expects a byte-order mark.
                    retourEncod = New UTF32Encoding(True, True)
                Else
                    retourEncod = System.Text.Encoding.Default
                End If
                fs.Seek(0, SeekOrigin.Begin)
            Else
                retourEncod = System.Text.Encoding.ASCII
            End If
        Catch ex As Exception
        Finally
            fs.Close()
            fs.Dispose()
            fs = Nothing
        End Try

        Return retourEncod
    End Function
#End Region

#Region "Form Closed"

    ''' <summary>
    ''' The quit button, the Quit menu item and closing the window all end in ForceExit.
    ''' </summary>
    Private Sub CmdQuitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuitButton.Click
        ForceExit("button")
    End Sub

    Private Sub CmdReduire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinimizeButton.Click
        MinimizeWindow()
    End Sub

    ''' <summary>
    ''' The tray icon is the way back: double-clicking it calls RestoreFromTray.
    ''' </summary>
    Private Sub MinimizeWindow()
        TrayIcon.Visible = True
        Me.Hide() ' minimizing hides it (MainWindow_Resize) only where a window manager minimizes
    End Sub

    ''' <summary>
    ''' Undoes minimising to the tray. The window is shown and set back to Normal, since a minimised
    ''' window shown again would stay minimised. The tray icon is then hidden and the window brought
    ''' to the front.
    ''' </summary>
    Private Sub RestoreFromTray()
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        TrayIcon.Visible = False
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Returns the extension with its dot, as FileInfo reports it: ".MP3" for "a.MP3", and an empty
    ''' string when there is none. Callers lower-case it before comparing.
    ''' </summary>
    Public Shared Function GetExtension(ByVal Strfilename As String) As String
        Dim objFile As New System.IO.FileInfo(Strfilename)
        Return objFile.Extension
    End Function
#End Region

#Region "Main Form Position"

    ''' <summary>
    ''' Centres the form on screen 0 or 1 of Screen.AllScreens. It finds the first screen whose
    ''' Primary flag equals that of the form's current screen. If that index is 1, or there is only
    ''' one screen, the form goes to screen 0; otherwise it goes to screen 1. Example with the
    ''' primary screen at index 0 and a second one at 1: a form on the primary gives 0 and moves to
    ''' screen 1, and a form on the second gives 1 and moves to screen 0. Repeated calls therefore
    ''' alternate.
    ''' </summary>
    Private Sub DoPosWindow(ByRef pForm As Form)
        Dim currentScreen As Screen = Screen.FromHandle(pForm.Handle) 'On determine sur quelle ecran est la playlist
        Dim ecran As Integer = -1
        Dim t, ecr As Integer
        Dim ok As Boolean = currentScreen.Primary
        Dim myscreens() As Screen = Screen.AllScreens
        ecr = myscreens.GetUpperBound(0)

        For t = 0 To ecr

            If myscreens(t).Primary = ok Then
                ecran = t
                Exit For
            End If
        Next

        If ecran <> -1 Then
            If ecran = 1 Or ecr = 0 Then ' a single screen: centred on it
                ' Left = working-area left + (working-area width - form width) / 2. Example: a
                ' 1920-wide area starting at 0 and a 400-wide form give 760.
                pForm.Left = myscreens(0).WorkingArea.Left + (myscreens(0).WorkingArea.Width - pForm.Width) / 2
                pForm.Top = myscreens(0).WorkingArea.Top + (myscreens(0).WorkingArea.Height - pForm.Height) / 2
            Else
                pForm.Left = myscreens(1).WorkingArea.Left + (myscreens(1).WorkingArea.Width - pForm.Width) / 2
                pForm.Top = myscreens(1).WorkingArea.Top + (myscreens(1).WorkingArea.Height - pForm.Height) / 2
            End If
        End If
        t = 0
        currentScreen = Nothing
        ecran = Nothing
        ok = Nothing
        myscreens = Nothing
        ecr = Nothing
    End Sub

    Private Sub DoPosWindow()
        DoPosWindow(Me)
    End Sub

    ''' <summary>
    ''' Toggles always-on-top and keeps the menu check mark and the stored setting in step with it.
    ''' ToggleFrequencySlider below does the same for the frequency slider.
    ''' </summary>
    Private Sub AlwaysOnTop()
        Me.TopMost = Not Me.TopMost
        AlwaysOnTopItem.Checked = Me.TopMost
        My.Settings.GP2SettingGeneralAlwaysOnTop = Me.TopMost
    End Sub

    Private Sub ToggleFrequencySlider()
        FrequencySlider.Visible = Not FrequencySlider.Visible
        FrequencyShowItem.Checked = FrequencySlider.Visible
        My.Settings.GP2SettingGeneralDisplayFrequencyBar = FrequencySlider.Visible
    End Sub

    ''' <summary>
    ''' Shows or hides the playlist panel and grows or shrinks the window by the panel's height, so
    ''' the player part keeps its size.
    ''' </summary>
    Private Sub TogglePlaylist()
        If PlaylistBackPanel.Visible Then
            PlaylistBackPanel.Visible = False
            Me.Height -= PlaylistBackPanel.Height
        Else
            Me.Height += PlaylistBackPanel.Height
            PlaylistBackPanel.Visible = True
        End If
    End Sub

    Private Sub CmdMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The main menu opens just below the menu button.
        MainMenu.Show(MenuButton, New Point(0, MenuButton.Height))
    End Sub
#End Region

#Region "A Propos"

    Private Sub LAbout_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AboutLink.LinkClicked
        Dim Propos As New AboutForm
        Propos.Show()
    End Sub

#End Region

#Region "ToolTip"

    Private Sub BalanceBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BalanceSlider.MouseMove
        S_LoadDelayedToolTip()
    End Sub

    Private Sub BalanceBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BalanceSlider.MouseUp
        S_LoadDelayedToolTip()
    End Sub

    ''' <summary>
    ''' Applies the balance to the playing channel; the value shows in a tooltip after the
    ''' tooltip's delay.
    ''' </summary>
    Private Sub S_LoadDelayedToolTip()
        ' BASS_ChannelSetAttributes takes rate, volume and pan. -1 keeps the current rate and
        ' volume, so only the pan is set, to the slider value. The tooltip text is refreshed on
        ' every move and release.
        Bass.BASS_ChannelSetAttributes(_playingChannel, -1, -1, BalanceSlider.Value)
        TooltipHelper.SetToolTip(BalanceSlider, "Balance : " & BalanceSlider.Value.ToString)
    End Sub

    Private Sub BalanceBar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A double-click centres the balance (pan 0) and applies it at once.
        BalanceSlider.Value = 0
        S_LoadDelayedToolTip()
    End Sub

    ''' <summary>
    ''' Builds the row tooltip from the file's tags, read anew on every call. GetTagBassFromFile
    ''' fills slot 0 with the track, 1 artist, 2 album, 3 title and 4 path, so the array needs five
    ''' slots; tags(4) declares indexes 0 to 4.
    ''' </summary>
    Private Function ItemToolTipText(ByVal item As ListViewItem) As String
        Dim tags(4) As String
        GetTagBassFromFile(item.SubItems(0).Text, tags)
        Return "Fichier : " & tags(4) & vbCrLf & "Piste : " & tags(0) & vbCrLf & "Artiste : " & tags(1) & vbCrLf & _
               "Album : " & tags(2) & vbCrLf & "Titre : " & tags(3)
    End Function

    Private Sub LstPlayList_ItemMouseHover(ByVal sender As Object, ByVal e As ListViewItemMouseHoverEventArgs)
        ' The tooltip shows only while the hover setting is on. It appears 16 pixels right of and
        ' below the pointer and stays for 5000 ms.
        If My.Settings.GP2SettingPlaylistDisplayPlaylistItemTooltipHover Then
            Dim p As Point = PlaylistView.PointToClient(Control.MousePosition)
            PlaylistTooltip.Show(ItemToolTipText(e.Item), PlaylistView, p.X + 16, p.Y + 16, 5000)
        End If
    End Sub

    Private Sub LstPlayList_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' A middle click shows the same tooltip for the row under the pointer; a click on empty
        ' space shows nothing.
        If e.Button = MouseButtons.Middle AndAlso My.Settings.GP2SettingPlaylistDisplayPlaylistItemTooltipMiddleClick Then
            Dim item As ListViewItem = PlaylistView.GetItemAt(e.X, e.Y)
            If item IsNot Nothing Then PlaylistTooltip.Show(ItemToolTipText(item), PlaylistView, e.X + 16, e.Y + 16, 5000)
        End If
    End Sub

    ''' <summary>
    ''' Each menu item toggles its own check mark and stores it. The hover and middle-click handlers
    ''' read the setting, not the check mark.
    ''' </summary>
    Private Sub ShowTooltipOnHoverItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowTooltipOnHoverItem.Checked = Not ShowTooltipOnHoverItem.Checked
        My.Settings.GP2SettingPlaylistDisplayPlaylistItemTooltipHover = ShowTooltipOnHoverItem.Checked
    End Sub

    Private Sub ShowTooltipOnMiddleClickItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowTooltipOnMiddleClickItem.Checked = Not ShowTooltipOnMiddleClickItem.Checked
        My.Settings.GP2SettingPlaylistDisplayPlaylistItemTooltipMiddleClick = ShowTooltipOnMiddleClickItem.Checked
    End Sub

#End Region


#Region "Deplacement du programme"

    ''' <summary>
    ''' Dragging: MouseDown stores where the pointer is on the control. Each MouseMove with the left
    ''' button down moves the window by the pointer's offset from that spot. Because the control
    ''' moves with the window, the pointer stays at the same place on it.
    ''' </summary>
    Private Sub TitlePanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleBand.MouseDown
        Posx = e.X
        Posy = e.Y
    End Sub

    Private Sub TitlePanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleBand.MouseMove
        If Control.MouseButtons = MouseButtons.Left Then
            Pass_x = e.X - Posx
            Pass_y = e.Y - Posy
            Me.Left = Me.Left + Pass_x
            Me.Top = Me.Top + Pass_y
            ' Windowistomove is set only by the title band's drag.
            Windowistomove = True
        End If
    End Sub

    Private Sub TitlePanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleBand.MouseUp
        ' On release, ctl_deplacement snaps the window to the screen edges. The labels below end
        ' their drags the same way.
        ctl_deplacement()
    End Sub

    Private Sub lbl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AppTitleLabel.MouseMove
        If Control.MouseButtons = MouseButtons.Left Then
            Pass_x = e.X - Posx
            Pass_y = e.Y - Posy
            Me.Left = Me.Left + Pass_x
            Me.Top = Me.Top + Pass_y
        End If
    End Sub

    Private Sub LblAppli_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AppTitleLabel.MouseDown
        Posx = e.X
        Posy = e.Y
    End Sub

    ''' <summary>
    ''' The time label's MouseDown also starts a drag; its MouseMove and MouseUp are wired in the
    ''' constructor.
    ''' </summary>
    Private Sub LblTime_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TimeLabel.MouseDown
        Posx = e.X
        Posy = e.Y
    End Sub

    Private Sub Lbl_Title_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseDown
        Posx = e.X
        Posy = e.Y
    End Sub

    Private Sub Lbl_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseMove
        If Control.MouseButtons = MouseButtons.Left Then
            Pass_x = e.X - Posx
            Pass_y = e.Y - Posy
            Me.Left = Me.Left + Pass_x
            Me.Top = Me.Top + Pass_y
        End If
    End Sub

    Private Sub LblAppli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AppTitleLabel.MouseUp
        ctl_deplacement()
    End Sub

    Private Sub Lbl_Title_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseUp
        ctl_deplacement()
    End Sub

    Private Sub LblTime_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Control.MouseButtons = MouseButtons.Left Then
            Pass_x = e.X - Posx
            Pass_y = e.Y - Posy
            Me.Left = Me.Left + Pass_x
            Me.Top = Me.Top + Pass_y
        End If
    End Sub

    Private Sub LblTime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ctl_deplacement()
    End Sub

    Private Sub Lbl_Resize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Posx = e.X
        Posy = e.Y
    End Sub

    Private Sub Lbl_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The window grows by how far the pointer moved from where the resize label was pressed.
        ' Example: pressed at X = 5 and now at X = 25, the window gets 20 pixels wider.
        If Control.MouseButtons = MouseButtons.Left Then
            Me.Width = Me.Width + e.X - Posx
            Me.Height = Me.Height + e.Y - Posy
        End If
    End Sub

    ''' <summary>
    ''' Snaps the window after a drag, using the Bounds of the screen holding it, measured from 0,
    ''' and a 35-pixel margin. A top under 35 becomes 1, and a bottom within 35 of the screen height
    ''' is put on it. A left between 0 and 34 becomes 1, and a right within 35 of the width is put
    ''' on it. The two negative cases park the window wholly left of x = 0. Example, 1080-high
    ''' screen and 200-high window: a top of 870 puts the bottom at 1070, past 1045, so the top
    ''' becomes 880.
    ''' </summary>
    Private Sub ctl_deplacement()
        If Me.Top < 35 Then
            Me.Top = 1
        End If
        If Me.Bottom > Screen.FromControl(Me).Bounds.Height - 35 Then
            Me.Top = Screen.FromControl(Me).Bounds.Height - Me.Height
        End If
        If Me.Left < 35 And Me.Left >= 0 Then
            Me.Left = 1
        End If
        If Me.Left < -(Screen.FromControl(Me).Bounds.Width - 35) Then
            Me.Left = -Screen.FromControl(Me).Bounds.Width
        End If
        If Me.Right > Screen.FromControl(Me).Bounds.Width - 35 Then
            Me.Left = Screen.FromControl(Me).Bounds.Width - Me.Width
        End If
        If Me.Right > -35 And Me.Right <= 0 Then
            Me.Left = -Me.Width
        End If
    End Sub

#End Region

#Region "Changer le layout du temps / Timecode"

    Private Sub TimeLbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeDisplay.Click
        ' Clicking either time display switches modelayout between 1 and 2, which swaps elapsed
        ' and remaining time in ShowTime.
        If modelayout = 1 Then
            modelayout = 2
        Else
            modelayout = 1
        End If
    End Sub

    Private Sub LblTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeLabel.Click
        If modelayout = 1 Then
            modelayout = 2
        Else
            modelayout = 1
        End If
    End Sub

#End Region

#Region "Controles des evenements du slider de position"
    Private Sub ControlBal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PositionSlider.KeyDown
    End Sub

    Private Sub PositionBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PositionSlider.MouseDown
        ' While the slider is held, the playing thread leaves its value alone (see
        ' bMouseSliderDown).
        bMouseSliderDown = True
    End Sub

    Private Sub PositionBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        bMouseSliderDown = False
        ' The slider works in seconds, since PlaySong sets its Maximum to the length in seconds.
        ' The value is converted to bytes for this channel, and playback jumps there.
        Bass.BASS_ChannelSetPosition(_playingChannel, Bass.BASS_ChannelSeconds2Bytes(_playingChannel, PositionSlider.Value))
    End Sub

#End Region

#Region "Thread and Play from PlayList"

    ''' <summary>
    ''' Starts the playing thread for a file. modePlaylist is the start position in bytes, passed to
    ''' PlaySong as the part after "|"; 0 starts at the beginning. A live playing thread is first
    ''' asked to stop and then aborted.
    ''' </summary>
    Friend Sub SLoadFilename(ByVal filename As String, Optional ByVal modePlaylist As Integer = 0)
        Try
            Try
                If playingThread IsNot Nothing Then
                    If playingThread.IsAlive Then
                        PlayerState = PlayerState2.StopRequested
                        playingThread.Abort()
                    End If
                End If

                ' Return leaves through the Finally block. So the new thread is always created and
                ' started, whether an old thread existed or not and whether the abort threw.
                Return
            Catch eX As Exception

            Finally
                playingThread = New System.Threading.Thread(AddressOf PlaySong)
                playingThread.Name = "Playing thread"
                playingThread.IsBackground = True
                ' Playing is set before Start, so the StopRequested left for the aborted thread
                ' does not end the new one on its first loop turn.
                PlayerState = PlayerState2.Playing
                ' The argument is "path|position", which PlaySong splits on "|".
                playingThread.Start(filename & "|" & modePlaylist)
            End Try
        Catch outerEx As Exception

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Body of the playing thread. The argument is "file|position": the stream is opened by the
    ''' file's extension, starts at that position (bytes) and plays until its end, updating the
    ''' displays; then the next track plays. A missing or unreadable file marks the row and opens
    ''' the error window.
    ''' </summary>
    Private Sub PlaySong(ByVal arg As Object)
        Dim args() As String = CStr(arg).Split("|"c)
        Dim strFileName As String = args(0)
        ' Streams are opened for decoding only, because what plays is the tempo stream built on
        ' them. BASS_UNICODE makes BASS read the path as a UTF-16 string.
        Dim flags As BASSStream = BASSStream.BASS_STREAM_DECODE Or BASSStream.BASS_UNICODE
        ' Indexed by SpeakerCountBox.SelectedIndex: 0 is the default, then front, rear, centre/LFE
        ' and rear2 speakers. An index outside 0 to 4 throws here.
        Dim speakers() As BASSStream = {BASSStream.BASS_DEFAULT, BASSStream.BASS_SPEAKER_FRONT, BASSStream.BASS_SPEAKER_REAR, BASSStream.BASS_SPEAKER_CENLFE, BASSStream.BASS_SPEAKER_REAR2}
        ' Any stream left from the previous file is stopped and freed first.
        StopPlayback()
        CurrentFilePath = strFileName

        ' The add-ons open WMA and Musepack files, and BASSMIDI opens .mid files rendered at 44100
        ' Hz; every other extension goes to BASS itself.
        Select Case GetExtension(strFileName).ToLower
            Case ".wma"
                auxChannel = BassWma.BASS_WMA_StreamCreateFile(strFileName, 0, 0, flags)
            Case ".mpc"
                auxChannel = BassMpc.BASS_MPC_StreamCreateFile(strFileName, 0, 0, flags)
            Case ".mid"
                auxChannel = BassMidi.BASS_MIDI_StreamCreateFile(strFileName, 0, 0, flags, 44100)
                ' The soundfont bank named in the settings is loaded. A result of 0 means it
                ' failed, and the MIDI stream then gets no font. Preset -1 takes every preset of
                ' the font.
                Dim font As Integer = BassMidi.BASS_MIDI_FontInit(My.Settings.GP2SettingGeneralDefaultSoundfontBank, 0)
                If font <> 0 Then
                    BassMidi.BASS_MIDI_StreamSetFonts(auxChannel, New BASS_MIDI_FONT() {New BASS_MIDI_FONT With {.font = font, .preset = -1}}, 1)
                End If
            Case Else
                auxChannel = Bass.BASS_StreamCreateFile(strFileName, 0, 0, flags)
        End Select

        ' A handle of 0 means the file could not be opened. File.Exists tells a missing file from
        ' one BASS could not read. The row marking and the error window are queued to the UI
        ' thread, and the thread ends.
        If auxChannel = 0 Then
            Dim code As String = If(File.Exists(strFileName), "FILENOTLOADED", "FILENOTFOUND")
            PlayerState = PlayerState2.StopRequested
            OnUi(Sub() ShowPlayError(code))
            Return
        End If

        ' Reversed playback wraps the decoding stream in a reverse stream that frees its source
        ' along with itself.
        If ReversePlayCheckBox.Checked Then
            auxChannel = BassFx.BASS_FX_ReverseCreate(auxChannel, 2, BASSStream.BASS_STREAM_DECODE Or BASSStream.BASS_FX_FREESOURCE)
        End If
        ' The tempo stream plays the decoding (or reversed) stream on the chosen speakers and
        ' frees it when freed itself, so only _playingChannel needs freeing later.
        _playingChannel = BassFx.BASS_FX_TempoCreate(auxChannel, BASSStream.BASS_FX_FREESOURCE Or speakers(SpeakerCountBox.SelectedIndex))
        ' The rate is read from the stream already open; 0 is replaced by 44100 (see
        ' AddFilesKHzBapsDureeBass_ex).
        sampleRate = AddFilesKHzBapsDureeBass_ex(strFileName, _playingChannel)
        channelCount = Bass.BASS_ChannelGetInfo(_playingChannel).chans
        ' A position above 0 restarts where the previous stream was, as happens when the reverse
        ' or speaker option changes.
        If CLng(args(1)) > 0 Then Bass.BASS_ChannelSetPosition(_playingChannel, CLng(args(1)))
        ' The knob volume and the balance are applied before playing. ApplyFrequency then sets the
        ' frequency slider and the pitch or time keep option on the new stream.
        Bass.BASS_ChannelSetAttributes(_playingChannel, -1, VolumeKnob.Value, BalanceSlider.Value)
        ApplyFrequency()

        ' The length in seconds becomes the position slider's Maximum, so every slider value is a
        ' number of seconds.
        Dim totalSeconds As Double = Bass.BASS_ChannelBytes2Seconds(_playingChannel, Bass.BASS_ChannelGetLength(_playingChannel))
        ' RatesDisplay shows bitrate and sample rate. For example, 192 kbps at 44100 Hz gives "192
        ' 44", because integer division drops the fraction.
        Dim rates As String = AddFilesKBpsBass(strFileName).ToString & " " & (sampleRate \ 1000).ToString
        OnUi(Sub()
                 Dim title As String = New FileInfo(strFileName).Name
                 ' The row's display text is used as the title only when CurrentTrackIndex still
                 ' points at a row with this path; otherwise the file name is shown.
                 If CurrentTrackIndex < PlaylistView.Items.Count AndAlso PlaylistView.Items(CurrentTrackIndex).Text = strFileName Then
                     title = PlaylistView.Items(CurrentTrackIndex).SubItems(1).Text
                 End If
                 TitleLabel.Text = title
                 TagDisplay.Text = title
                 titleBuilder = New System.Text.StringBuilder(title & "   ")
                 RatesDisplay.Text = rates
                 PositionSlider.Maximum = CInt(totalSeconds)
                 ' The title scroll starts here, after titleBuilder holds the new title.
                 TitleTimer.Start()
             End Sub)

        Bass.BASS_ChannelPlay(_playingChannel, False)
        ' From here _isPlayingFile tells the reverse and speaker handlers that there is a channel
        ' to restart.
        _isPlayingFile = True
        OnUi(Sub()
                 ' An open equalizer window is pointed at the new channel, since the one it used
                 ' has been freed.
                 If EqualizerForm IsNot Nothing Then EqualizerForm.Channel = _playingChannel
                 RefreshPluginForms()
             End Sub)

        ' peakLeft and peakRight hold the highest level since peakTick. They are reset to 0 every
        ' GP2SettingGeneralVuMetersPeakResolution milliseconds.
        Dim peakLeft, peakRight As Integer
        Dim peakTick As Integer = Environment.TickCount
        Do
            ' Each turn serves requests first. Stop, next and previous end this thread through
            ' ProcessPlayerState; pause and resume are applied and the loop goes on.
            Select Case PlayerState
                Case PlayerState2.StopRequested, PlayerState2.NextRequested, PlayerState2.PreviousRequested
                    ProcessPlayerState(PlayerState)
                    Return
                Case PlayerState2.PauseRequested, PlayerState2.ResumeRequested
                    UpdatePlayerState(PlayerState)
            End Select
            ' A stopped channel means the file has reached its end.
            If Bass.BASS_ChannelIsActive(_playingChannel) = BASSActive.BASS_ACTIVE_STOPPED Then Exit Do

            Dim seconds As Double = Bass.BASS_ChannelBytes2Seconds(_playingChannel, Bass.BASS_ChannelGetPosition(_playingChannel))
            ' BASS_ChannelGetLevel packs the left level in the low 16 bits and the right level in
            ' the high 16 bits.
            Dim level As Integer = Bass.BASS_ChannelGetLevel(_playingChannel)
            Dim levelLeft As Integer = level And &HFFFF
            Dim levelRight As Integer = (level >> 16) And &HFFFF
            If Environment.TickCount - peakTick > My.Settings.GP2SettingGeneralVuMetersPeakResolution Then
                peakLeft = 0
                peakRight = 0
                peakTick = Environment.TickCount
            End If
            peakLeft = Math.Max(peakLeft, levelLeft)
            peakRight = Math.Max(peakRight, levelRight)
            ' pl and pr are declared inside the loop, so each queued OnUi call shows the peaks of
            ' its own turn, even if peakLeft and peakRight change before it runs.
            Dim pl As Integer = peakLeft, pr As Integer = peakRight
            OnUi(Sub()
                     ShowTime(seconds, totalSeconds)
                     ' The slider is left alone while held, and its value is capped at its
                     ' Maximum.
                     If Not bMouseSliderDown Then PositionSlider.Value = CInt(Math.Min(seconds, PositionSlider.Maximum))
                     LeftChannelLevel.Value = levelLeft
                     RightChannelLevel.Value = levelRight
                     LeftPeakLevel.Value = pl
                     RightPeakLevel.Value = pr
                     ' The mini meters show a percent of 32768, the full level: 16384 gives 50.
                     MiniLeftMeter.Value = levelLeft * 100 \ 32768
                     MiniRightMeter.Value = levelRight * 100 \ 32768
                 End Sub)
            ' The loop's period, and with it the display refresh rate, is
            ' GP2SettingGeneralVuMetersResolution milliseconds.
            System.Threading.Thread.Sleep(My.Settings.GP2SettingGeneralVuMetersResolution)
        Loop

        ' At a file's natural end the stream is freed and the next row is played. play_next queues
        ' the change to the UI thread with BeginInvoke, and this thread then returns.
        StopPlayback()
        PlayerState = PlayerState2.StopRequested
        play_next()
    End Sub

    ''' <summary>
    ''' Elapsed time is rounded down and remaining time up. Example: 75.4 s of 200 s gives 01:15 and
    ''' -02:05. The "mm:ss" format drops hours, so 3700 s reads 01:40. modelayout 1 puts the
    ''' remaining time on TimeDisplay; any other value puts the elapsed time there.
    ''' </summary>
    Private Sub ShowTime(ByVal seconds As Double, ByVal totalSeconds As Double)
        Dim elapsed As String = TimeSpan.FromSeconds(Math.Floor(seconds)).ToString("mm\:ss")
        Dim remaining As String = "-" & TimeSpan.FromSeconds(Math.Ceiling(Math.Max(0, totalSeconds - seconds))).ToString("mm\:ss")
        If modelayout = 1 Then
            TimeDisplay.Text = remaining
            TimeLabel.Text = elapsed
        Else
            TimeDisplay.Text = elapsed
            TimeLabel.Text = remaining
        End If
    End Sub

    ''' <summary>Marks the playing row and opens the error window on it.</summary>
    Private Sub ShowPlayError(ByVal code As String)
        ' The row is the one at CurrentTrackIndex. When that index is past the last row, nothing
        ' is marked and no window opens.
        If CurrentTrackIndex >= PlaylistView.Items.Count Then Return
        Dim item As ListViewItem = PlaylistView.Items(CurrentTrackIndex)
        ' A missing file and an unreadable file get different colours, both from the appearance
        ' settings.
        If code = "FILENOTFOUND" Then
            item.ForeColor = My.Settings.GP2SettingAppearancePlaylistColorItemError1
        Else
            item.ForeColor = My.Settings.GP2SettingAppearancePlaylistColorItemError2
        End If
        Dim errorForm As New ErrorDetailsForm(code, item)
        errorForm.Show(Me)
    End Sub

    ''' <summary>
    ''' Stops and frees the playing stream, then queues a reset of the times, position slider and
    ''' meters onto the UI thread.
    ''' </summary>
    Private Sub StopPlayback()
        _isPlayingFile = False
        stopResult = CInt(Bass.BASS_ChannelStop(_playingChannel))
        Bass.BASS_StreamFree(_playingChannel)
        ' With the handle at 0, later volume, balance and seek calls reach no stream until
        ' PlaySong creates a new one.
        _playingChannel = 0
        OnUi(Sub()
                 TitleTimer.Stop()
                 TimeDisplay.Text = "00:00"
                 TimeLabel.Text = "00:00"
                 PositionSlider.Value = 0
                 For Each bar As NineRays.Win.Widgets.LevelBar In New NineRays.Win.Widgets.LevelBar() {LeftChannelLevel, RightChannelLevel, LeftPeakLevel, RightPeakLevel}
                     bar.Value = 0
                 Next
                 MiniLeftMeter.Value = 0
                 MiniRightMeter.Value = 0
             End Sub)
    End Sub

    ''' <summary>
    ''' Called after PlayerState has been set. Paused pauses the channel and the title scroll; any
    ''' other state resumes both.
    ''' </summary>
    Private Sub TogglePause()
        If PlayerState = PlayerState2.Paused Then
            Bass.BASS_ChannelPause(_playingChannel)
            OnUi(AddressOf TitleTimer.Stop)
        Else
            Bass.BASS_ChannelPlay(_playingChannel, False)
            OnUi(AddressOf TitleTimer.Start)
        End If
    End Sub

    ''' <summary>Plays the row after the current one (a random row when shuffling); none past the end.</summary>
    Private Sub play_next()
        ' Runs on the UI thread because it reads check boxes and the list. When called from the
        ' playing thread it queues itself with BeginInvoke.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New MethodInvoker(AddressOf play_next))
            Return
        End If
        If ShuffleCheckBox.Checked Or My.Settings.GP2SettingPlayingPreferencesRandomPlay Then
            ' Random().Next(count) gives 0 to count - 1. With an empty list it gives 0, which
            ' PlayItemAt ignores.
            PlayItemAt(New Random().Next(PlaylistView.Items.Count))
        Else
            PlayItemAt(CurrentTrackIndex + 1)
        End If
    End Sub

    ''' <summary>Plays the row before the current one; the first row stays the first.</summary>
    Private Sub play_previous()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New MethodInvoker(AddressOf play_previous))
            Return
        End If
        PlayItemAt(Math.Max(0, CurrentTrackIndex - 1))
    End Sub

    ''' <summary>
    ''' The one entry point for playing a row. Out-of-range indexes are ignored, which is how
    ''' reaching the end of the list stops playback. The row becomes the only selection and is
    ''' scrolled into view before its path is loaded.
    ''' </summary>
    Private Sub PlayItemAt(ByVal index As Integer)
        If index < 0 OrElse index >= PlaylistView.Items.Count Then Return
        CurrentTrackIndex = index
        PlaylistView.SelectedItems.Clear()
        PlaylistView.Items(index).Selected = True
        PlaylistView.Items(index).EnsureVisible()
        SLoadFilename(PlaylistView.Items(index).Text)
    End Sub

    ''' <summary>
    ''' Play resumes when paused. Otherwise it plays the first selected row, or the current row when
    ''' nothing is selected.
    ''' </summary>
    Private Sub BtnPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If PlayerState = PlayerState2.Paused Then
            PlayerState = PlayerState2.ResumeRequested
        ElseIf PlaylistView.SelectedIndices.Count > 0 Then
            PlayItemAt(PlaylistView.SelectedIndices(0))
        Else
            PlayItemAt(CurrentTrackIndex)
        End If
    End Sub

    Private Sub LstPlayList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If PlaylistView.SelectedIndices.Count > 0 Then PlayItemAt(PlaylistView.SelectedIndices(0))
    End Sub

    Private Sub MenuPlaylistLire_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LstPlayList_DoubleClick(sender, e)
    End Sub

    Private Sub Timer_Title_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Moves the first character to the end on each tick, so "Song   " becomes "ong   S". A
        ' missing or empty text leaves the display as it is.
        If titleBuilder Is Nothing OrElse titleBuilder.Length = 0 Then Return
        titleBuilder.Append(titleBuilder(0)).Remove(0, 1)
        TagDisplay.Text = titleBuilder.ToString
    End Sub

    Private Sub VolumeKnob_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the volume is set: -1 keeps the rate and -101 keeps the pan.
        volumeLevel = VolumeKnob.Value
        VolumeLabel.Text = VolumeKnob.Value.ToString & " %"
        Bass.BASS_ChannelSetAttributes(_playingChannel, -1, VolumeKnob.Value, -101)
    End Sub

    Private Sub VolumeKnob_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Each wheel notch moves the volume by 5 in the wheel's direction, whatever the size of
        ' the delta.
        VolumeKnob.Value += Math.Sign(e.Delta) * 5
    End Sub

    ''' <summary>
    ''' The frequency slider gives a change in percent. Pitch keep changes the tempo alone, time
    ''' keep the pitch alone (by as many semitones as the rate change would give), otherwise the
    ''' playback rate changes both.
    ''' </summary>
    Private Sub ApplyFrequency()
        Dim percent As Integer = FrequencySlider.Value
        ' Pitch keep: the tempo changes by the percent, and rate 0 sets the stream back to its
        ' original rate, so the pitch stays.
        If PitchKeepCheckBox.Checked Then
            BassFx.BASS_FX_TempoSet(_playingChannel, percent, 0, 0)
            Bass.BASS_ChannelSetAttributes(_playingChannel, 0, -1, -101)
        ElseIf TimeKeepCheckBox.Checked Then
            ' Time keep: the pitch moves by 12 × log2(1 + percent / 100) semitones. At +12 % that
            ' is about 1.96 semitones.
            BassFx.BASS_FX_TempoSet(_playingChannel, 0, 0, CSng(12 * Math.Log(1 + percent / 100, 2)))
            Bass.BASS_ChannelSetAttributes(_playingChannel, 0, -1, -101)
        Else
            BassFx.BASS_FX_TempoSet(_playingChannel, 0, 0, 0)
            ' Plain rate change: sampleRate × (100 + percent) \ 100; for example, 44100 Hz at +10
            ' % gives 48510 Hz. Tempo and pitch changes are cleared first.
            Bass.BASS_ChannelSetAttributes(_playingChannel, sampleRate * (100 + percent) \ 100, -1, -101)
        End If
    End Sub

    Private Sub FrequencyBar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Resets the frequency change to 0 % and applies it; the menu's default-value item calls
        ' this too.
        FrequencySlider.Value = 0
        ApplyFrequency()
    End Sub

    Private Sub MenuSubItemOptions_FrequencySlider_DefaultValue_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        FrequencyBar_DoubleClick(sender, e)
    End Sub

    Private Sub FrequencyBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' While dragging with the left button, the change is applied at once and the tooltip shows
        ' the percent.
        If e.Button = MouseButtons.Left Then
            ApplyFrequency()
            TooltipHelper.SetToolTip(FrequencySlider, "Fréquence : " & FrequencySlider.Value.ToString & " %")
        End If
    End Sub

    Private Sub Chk_PitchKeep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Pitch keep and time keep exclude each other. Checking one unchecks the other, whose own
        ' handler then runs ApplyFrequency as well.
        If PitchKeepCheckBox.Checked Then TimeKeepCheckBox.Checked = False
        ApplyFrequency()
    End Sub

    Private Sub Chk_TimeKeep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TimeKeepCheckBox.Checked Then PitchKeepCheckBox.Checked = False
        ApplyFrequency()
    End Sub

    ''' <summary>The speakers' choice is kept and the playing file restarts on them where it was.</summary>
    Private Sub cbNbSpeakers_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Settings.GP2SettingGeneralCustomNbSpeakers = SpeakerCountBox.Text
        ' Chk_ReversePlay_CheckedChanged is reused because it restarts the current file at its
        ' position, which rebuilds the stream with the new speaker flags.
        Chk_ReversePlay_CheckedChanged(sender, e)
    End Sub

    Private Sub MenuItem_choose_soundfont_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the stored setting changes. The new soundfont is loaded when the next MIDI file
        ' starts in PlaySong.
        If SoundfontDialog.ShowDialog() = DialogResult.OK Then
            My.Settings.GP2SettingGeneralDefaultSoundfontBank = SoundfontDialog.FileName
            My.Settings.GP2SettingGeneralDefaultSoundfontDirectory = Path.GetDirectoryName(SoundfontDialog.FileName)
        End If
    End Sub

#End Region

#Region "Etat du lecteur"
    ''' <summary>
    ''' Called from the playing thread's loop on a stop, next or previous request. Next and previous
    ''' free the stream, set Playing, then queue the row change. The queued PlayItemAt starts a new
    ''' thread, and the current one returns right after this call.
    ''' </summary>
    Public Sub ProcessPlayerState(ByVal state As PlayerState2)
        Select Case state
            Case PlayerState2.Playing

            Case PlayerState2.StopRequested
                StopPlayback()
            Case PlayerState2.PauseRequested, PlayerState2.Paused, PlayerState2.ResumeRequested

            Case PlayerState2.NextRequested
                StopPlayback()
                PlayerState = PlayerState2.Playing
                play_next()
            Case PlayerState2.PreviousRequested
                StopPlayback()
                PlayerState = PlayerState2.Playing
                play_previous()
        End Select
    End Sub

    ''' <summary>
    ''' Turns a pause or resume request into the state it asks for, then applies it with
    ''' TogglePause. TogglePause reads the new state, so PlayerState must be set first for it to
    ''' pause rather than play.
    ''' </summary>
    Public Sub UpdatePlayerState(ByVal state As PlayerState2)
        Select Case state
            Case PlayerState2.PauseRequested
                PlayerState = PlayerState2.Paused
                TogglePause()
            Case PlayerState2.Paused

            Case PlayerState2.ResumeRequested
                PlayerState = PlayerState2.Playing
                TogglePause()
        End Select
    End Sub
#End Region

#Region "Evenements contre indesirables"

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        ShowFileMenu()
    End Sub

    Private Sub BtnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PauseButton.Click
        ' Pause only sets a request, which the playing thread applies on its next loop turn.
        ' Pressed while paused it asks to resume; in any other state it does nothing.
        Select Case PlayerState
            Case PlayerState2.Playing
                PlayerState = PlayerState2.PauseRequested
            Case PlayerState2.Paused
                PlayerState = PlayerState2.ResumeRequested
        End Select
    End Sub

    Private Sub BtnPlaylist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistButton.Click
        TogglePlaylist()
    End Sub

    Private Sub BtnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopButton.Click
        ' Stop only sets the request; the playing thread then stops the stream and ends. With no
        ' playing thread, the state just stays StopRequested.
        PlayerState = PlayerState2.StopRequested
    End Sub

    Private Sub Lbl_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitleLabel.DoubleClick
        ' Double-clicking the title band or a title label moves the window to the other screen
        ' (see DoPosWindow).
        DoPosWindow()
    End Sub

    Private Sub LblTitle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AppTitleLabel.DoubleClick
        DoPosWindow()
    End Sub

    Private Sub LblTime_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeLabel.DoubleClick
        ' Double-clicking the time label also switches the time layout.
        DoPosWindow()
        LblTime_Click(sender, e)
    End Sub

    Private Sub TitlePanel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitleBand.DoubleClick
        DoPosWindow()
    End Sub

#End Region

#Region "Draw des MenuItems du systray"

    Private Sub MenuItemOptions_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles OptionsItem.DrawItem
        ' Each owner-drawn menu item draws its own French caption through CustomDrawForm and takes
        ' the 200 by 15 size through MeasureForm.
        CustomDrawForm("Options", e)
    End Sub
    Private Sub MenuItemOptions_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles OptionsItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuItemOpenFile_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles OpenFileItem.DrawItem
        CustomDrawForm("Ouvrir un ou plusieurs fichiers", e)
    End Sub
    Private Sub MenuItemOpenFile_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles OpenFileItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuItemMiniToUp_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles MiniToUpItem.DrawItem
        CustomDrawForm("Reduire en haut de l'écran", e)
    End Sub
    Private Sub MenuItemMiniToUp_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles MiniToUpItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuItemChangeScreen_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ChangeScreenItem.DrawItem
        CustomDrawForm("Changer d'écran", e)
    End Sub
    Private Sub MenuItemChangeScreen_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles ChangeScreenItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuItemQuitter_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles QuitItem.DrawItem
        CustomDrawForm("Quitter", e)
    End Sub
    Private Sub MenuItemQuitter_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles QuitItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_AlwaysOnTop_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles AlwaysOnTopItem.DrawItem
        CustomDrawForm("Toujours au premier plan", e)
    End Sub
    Private Sub MenuSubItemOptions_AlwaysOnTop_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles AlwaysOnTopItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Options_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles OptionsMenuItem.DrawItem
        CustomDrawForm("Configurer les options", e)
    End Sub
    Private Sub MenuSubItemOptions_Options_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles OptionsMenuItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_FrequencySlider_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles FrequencySliderItem.DrawItem
        CustomDrawForm("Slider de fréquence", e)
    End Sub
    Private Sub MenuSubItemOptions_FrequencySlider_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles FrequencySliderItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_FrequencySlider_Afficher_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles FrequencyShowItem.DrawItem
        CustomDrawForm("Visible", e)
    End Sub
    Private Sub MenuSubItemOptions_FrequencySlider_Afficher_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles FrequencyShowItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_FrequencySlider_DefaultValue_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles FrequencyDefaultItem.DrawItem
        CustomDrawForm("Valeur par defaut", e)
    End Sub
    Private Sub MenuSubItemOptions_FrequencySlider_DefaultValue_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles FrequencyDefaultItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_SaveSettings_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        CustomDrawForm("Sauvegarder les options", e)
    End Sub
    Private Sub MenuSubItemOptions_SaveSettings_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TransparencyItem.DrawItem
        CustomDrawForm("Transparence", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles TransparencyItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_10_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency10Item.DrawItem
        CustomDrawForm("10 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_10_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency10Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_20_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency20Item.DrawItem
        CustomDrawForm("20 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_20_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency20Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_30_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency30Item.DrawItem
        CustomDrawForm("30 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_30_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency30Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_40_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency40Item.DrawItem
        CustomDrawForm("40 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_40_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency40Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_50_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency50Item.DrawItem
        CustomDrawForm("50 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_50_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency50Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_60_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency60Item.DrawItem
        CustomDrawForm("60 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_60_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency60Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_70_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency70Item.DrawItem
        CustomDrawForm("70 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_70_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency70Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_80_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency80Item.DrawItem
        CustomDrawForm("80 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_80_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency80Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_90_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency90Item.DrawItem
        CustomDrawForm("90 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_90_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency90Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub

    Private Sub MenuSubItemOptions_Transparency_100_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Transparency100Item.DrawItem
        CustomDrawForm("100 %", e)
    End Sub
    Private Sub MenuSubItemOptions_Transparency_100_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Transparency100Item.MeasureItem
        MeasureForm(200, 15, e)
    End Sub


    Private Sub MenuItem_choose_soundfont_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles SoundfontItem.DrawItem
        CustomDrawForm("Choisir la banque de son par défaut ...", e)
    End Sub

    Private Sub MenuItem_choose_soundfont_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles SoundfontItem.MeasureItem
        MeasureForm(200, 15, e)
    End Sub
#End Region

#Region "Click sur item du menu du systray"
    Private Sub MenuItemMiniToUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MiniToUpItem.Click
        ' The window ends centred at the top of the screen that DoPosWindow picks. The first Left
        ' is replaced by DoPosWindow's, and then Top is set to 0.
        Dim currentScreen As Screen = Screen.FromHandle(Me.Handle) 'On determine sur quelle ecran est la playlist
        Left = currentScreen.WorkingArea.Left + (currentScreen.WorkingArea.Width - Me.Width) / 2
        DoPosWindow()
        Location = New Point(Me.Left, 0)
        currentScreen = Nothing
    End Sub

    Private Sub MenuItemOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenFileItem.Click
        ShowFileMenu()
    End Sub

    Private Sub MenuItemQuitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuitItem.Click
        ForceExit("menu")
    End Sub

    Private Sub MenuSubItemOptions_AlwaysOnTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlwaysOnTopItem.Click
        AlwaysOnTop()
    End Sub

    Private Sub MenuSubItemOptions_FrequencySlider_Afficher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FrequencyShowItem.Click
        ToggleFrequencySlider()
    End Sub

    Private Sub MenuSubItemOptions_Options_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsMenuItem.Click
        ' Brings an open OptionsForm to the front, or creates one with this window as its
        ' argument. frm keeps the last form looked at even when none matched, so only boolFind
        ' says whether it is an OptionsForm.
        Dim frm As Form = Nothing
        Dim boolFind As Boolean = False
        For Each frm In My.Application.OpenForms
            If TypeOf frm Is OptionsForm Then
                boolFind = True
                Exit For
            End If
        Next

        If boolFind = True Then
            frm.Show()
            frm.Focus()
        Else
            Dim options_frm As New OptionsForm(Me)
            options_frm.Show()
        End If
        boolFind = Nothing
    End Sub

    Private Sub MenuSubItemOptions_Transparency_100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency100Item.Click
        ' Each transparency item labelled n % sets Opacity to n / 100 and stores it, so the next
        ' start uses the same value.
        Me.Opacity = 1
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_90_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency90Item.Click
        Me.Opacity = 0.9
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_80_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency80Item.Click
        Me.Opacity = 0.8
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_70_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency70Item.Click
        Me.Opacity = 0.7
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_60_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency60Item.Click
        Me.Opacity = 0.6
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency50Item.Click
        Me.Opacity = 0.5
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency40Item.Click
        Me.Opacity = 0.4
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency30Item.Click
        Me.Opacity = 0.3
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency20Item.Click
        Me.Opacity = 0.2
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuSubItemOptions_Transparency_10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Transparency10Item.Click
        Me.Opacity = 0.1
        My.Settings.GP2SettingGeneralOpacity = Me.Opacity
    End Sub

    Private Sub MenuItemChangeScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeScreenItem.Click
        DoPosWindow(Me)
    End Sub

    Private Sub Systray_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayIcon.DoubleClick
        RestoreFromTray()
    End Sub

    Private Sub MainWindow_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Minimising through the window manager hides the window as well.
        If FormWindowState.Minimized = WindowState Then
            Me.Hide()
        End If
    End Sub

    Private Sub RemoveFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveSelectedFiles()
    End Sub

    Private Sub OpenFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowFileMenu()
    End Sub
#End Region

#Region "Drap and Drop Fichier"
    Private Sub MainWindow_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Only dropped files and folders are accepted; any other data gets no drop effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub MainWindow_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' A drop anywhere on the window is handled like a drop on the playlist.
        LstPlayList_DragDrop(sender, e)
    End Sub

    Private Sub LstPlayList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PlaylistView.KeyDown
        Select Case e.KeyCode
            ' Delete removes the selected rows.
            Case Keys.Delete
                RemoveSelectedFiles()
        End Select
    End Sub

    Private Sub LstPlayList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
            Handles PlaylistView.DragDrop
        ' Dropped folders are searched, with their subfolders, for each listed extension. Dropped
        ' files are added whatever their extension, and .m3u files among them are read as
        ' playlists by AddFilesInPlaylist. Afterwards the rows in view are given their texts.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim listFichierAdd As ArrayList
            Dim curFiles As String()
            Dim dropedfile() As String = e.Data.GetData("FileDrop", False)
            listFichierAdd = New ArrayList
            Dim existingExtensions As String() = _
            Split("*.mp1;*.mp2;*.mp3;*.wma;" _
                  & "*.wav;*.ogg;*.aiff;*.m2a;" _
                  & "*.mpa;*.m1a;*.swa;*.aif;" _
                  & "*.mp3pro;*.mpc;*.mpp;*.mp+;" _
                  & "*.ape;*.apl;*.aac;" _
                  & "*.mp4;*.m4a;*.m4b;*.flac;" _
                  & "*.ac3;*.ofr;*.ofs;*.spx;*.tta;*.wv;" _
                  & "*.mo3;*.it;*.xm;*.s3m;*.mtm;*.mod;*.umx;" _
                  & "*.mid;" _
                  & "*.gp3;*.gp4;*.gp5;" _
                  & "*.cda;" _
                  & "*.avi;*.mpg;*.wmv" _
                , ";")

            For Each rootDir As String In dropedfile
                ' File.GetAttributes works on both files and folders; the Directory bit tells the
                ' two apart.
                If (System.IO.File.GetAttributes(rootDir) And System.IO.FileAttributes.Directory) = System.IO.FileAttributes.Directory Then
                    For Each tmpFileExt As String In existingExtensions
                        ' There is one search per pattern, so files from a folder are added
                        ' grouped by extension, in the list's order, not in folder order.
                        curFiles = Directory.GetFiles(rootDir, tmpFileExt, SearchOption.AllDirectories)
                        ' A three-letter pattern also matches longer extensions (*.aif finds .aiff), which have their own.
                        listFichierAdd.AddRange(Array.FindAll(curFiles, Function(f) ("*" & Path.GetExtension(f)).Equals(tmpFileExt, StringComparison.OrdinalIgnoreCase)))
                    Next
                Else
                    listFichierAdd.Add(rootDir)
                End If
            Next

            ' The ArrayList is turned into a String array for AddFilesInPlaylist.
            Me.AddFilesInPlaylist(listFichierAdd.ToArray(GetType(String)))
            UpdateVisiblePlaylist()

            curFiles = Nothing
            dropedfile = Nothing
            listFichierAdd = Nothing
            existingExtensions = Nothing
        End If
    End Sub

    Private Sub LstPlayList_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles PlaylistView.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Adds each path in order: .m3u files are expanded into their entries, and other paths become
    ''' rows. The autosaved playlist is rewritten once, at the end. It also runs on the worker
    ''' thread, where AddFilesTags moves each row's creation onto the UI thread.
    ''' </summary>
    Private Sub AddFilesInPlaylist(ByVal myTexts As String())
        Dim t As Integer = 0
        For t = 0 To myTexts.Length - 1
            If GetExtension(myTexts(t)).ToLower = ".m3u" Then
                LoadTunefromPlaylist(myTexts(t))

            Else
                Me.AddFilesTags(myTexts(t), False, Nothing)
            End If
        Next
        AutoSavePlaylist()
        t = Nothing
    End Sub
#End Region

#Region "Add_Files_In_Playlist"

#Region "Getting Bpm Infos"
    ''' <summary>
    ''' Average bitrate in kbps, from file size and length: bytes ÷ seconds ÷ 125 (8 bits per byte,
    ''' 1000 bits per kbit). Example: a 4,000,000-byte file lasting 200 s gives 20,000 bytes per
    ''' second, so 160 kbps. CType rounds to the nearest integer, and the stream is opened only to
    ''' measure and is freed at once.
    ''' </summary>
    Private Function AddFilesKBpsBass(ByVal StrFilename As String) As Integer
        Dim tmp_Handle_chan As Integer
        If GetExtension(StrFilename).ToLower = ".wma" Then
            tmp_Handle_chan = BassWma.BASS_WMA_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
        ElseIf GetExtension(StrFilename).ToLower = ".mpc" Then
            tmp_Handle_chan = BassMpc.BASS_MPC_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
        Else
            tmp_Handle_chan = Bass.BASS_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
        End If
        Dim Retour As Integer = CType((Bass.BASS_StreamGetFilePosition(tmp_Handle_chan, BASSStreamFilePosition.BASS_FILEPOS_END) / Bass.BASS_ChannelBytes2Seconds(tmp_Handle_chan, Bass.BASS_ChannelGetLength(tmp_Handle_chan)) / 125.0F), Integer)
        Bass.BASS_StreamFree(tmp_Handle_chan)      '==> Mandatory
        tmp_Handle_chan = Nothing
        Return Retour
    End Function

    ''' <summary>
    ''' The same measure divided by 128 instead of 125: the 4,000,000-byte, 200 s example gives
    ''' 156.25, rounded to 156.
    ''' </summary>
    Private Function AddFilesKBpsDureeBass(ByVal StrFilename As String) As Integer
        Dim tmp_Handle_chan As Integer
        If GetExtension(StrFilename).ToLower = ".wma" Then
            tmp_Handle_chan = BassWma.BASS_WMA_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
        ElseIf GetExtension(StrFilename).ToLower = ".mpc" Then
            tmp_Handle_chan = BassMpc.BASS_MPC_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
        Else
            tmp_Handle_chan = Bass.BASS_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
        End If
        Dim Retour As Integer = CType((Bass.BASS_StreamGetFilePosition(tmp_Handle_chan, BASSStreamFilePosition.BASS_FILEPOS_END) / Bass.BASS_ChannelBytes2Seconds(tmp_Handle_chan, Bass.BASS_ChannelGetLength(tmp_Handle_chan)) / 128.0F), Integer)
        Bass.BASS_StreamFree(tmp_Handle_chan)      '==> Mandatory
        tmp_Handle_chan = Nothing
        Return Retour
    End Function

    ''' <summary>
    ''' Recuperation de Frequence de bande Bass
    ''' </summary>
    ''' <param name="StrFilename">Fichier a analyser</param>
    Private Function AddFilesKHzBapsDureeBass(ByVal StrFilename As String) As Integer
        'Creation du stream
        Dim tmp_Handle_chan As Integer
        Dim tmp_freq As Integer
        ' The file is opened only to read its rate attribute and is freed afterwards. When it
        ' cannot be opened the rate stays 0, and below it becomes 44100.
        If GetExtension(StrFilename).ToLower = ".wma" Then
            tmp_Handle_chan = BassWma.BASS_WMA_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
            Bass.BASS_ChannelGetAttributes(tmp_Handle_chan, tmp_freq, Nothing, Nothing)
        ElseIf GetExtension(StrFilename).ToLower = ".mpc" Then
            tmp_Handle_chan = BassMpc.BASS_MPC_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
            Bass.BASS_ChannelGetAttributes(tmp_Handle_chan, tmp_freq, Nothing, Nothing)
        Else
            tmp_Handle_chan = Bass.BASS_StreamCreateFile(StrFilename, 0, 0, BASSStream.BASS_UNICODE Or BASSStream.BASS_STREAM_AUTOFREE)
            Bass.BASS_ChannelGetAttributes(tmp_Handle_chan, tmp_freq, Nothing, Nothing)
        End If

        If tmp_freq = 0 Then
            tmp_freq = 44100
        End If

        Bass.BASS_StreamFree(tmp_Handle_chan)      '==> Mandatory
        tmp_Handle_chan = Nothing
        Return tmp_freq
    End Function

    ''' <summary>
    ''' Reads the rate from a stream that is already open, the playing one, instead of opening the
    ''' file again. A rate of 0 gives 44100, as above.
    ''' </summary>
    Private Function AddFilesKHzBapsDureeBass_ex(ByVal StrFilename As String, ByVal tmp_handle_chan As Integer) As Integer
        Dim tmp_freq As Integer

        Bass.BASS_ChannelGetAttributes(tmp_handle_chan, tmp_freq, Nothing, Nothing)

        If tmp_freq = 0 Then
            tmp_freq = 44100
        End If

        Return tmp_freq
    End Function
#End Region

    ''' <summary>
    ''' Opens a new MainForm with the file's details on every call.
    ''' </summary>
    Public Shared Sub ShowTrackInfo(ByVal Strfilename As String)
        Dim RuntimeInfos As New MainForm(Strfilename)
        RuntimeInfos.Show()
    End Sub

    ''' <summary>
    ''' Fills the five-slot array: 0 track, 1 artist, 2 album, 3 title, 4 path. Guitar Pro files go
    ''' through GPMiDWrapper; every other file goes through the BASS tag reader on a decode-only
    ''' stream. Any exception gives the "Unknown" values with track "0", so all five slots are
    ''' filled on error too.
    ''' </summary>
    Overloads Shared Sub GetTagBassFromFile(ByVal strFileName As String, ByRef arrtagsplayer() As String)
        Dim Extension_tmp As String
        Try
            Extension_tmp = GetExtension(strFileName).ToLower

            If Array.IndexOf(New String() {".gp3", ".gp4", ".gp5"}, Extension_tmp) >= 0 Then
                Extension_tmp = Nothing

                Dim tmpGPMDWrapper As New GPMiDWrapper.GPMiDWrapper(strFileName)
                ' IsLoaded is checked on the type after the constructor has run, and Unload is
                ' called only when the file loaded.
                If GPMiDWrapper.GPMiDWrapper.IsLoaded = True Then
                    arrtagsplayer(0) = 0
                    arrtagsplayer(1) = tmpGPMDWrapper.GetAuthor
                    arrtagsplayer(2) = tmpGPMDWrapper.GetAlbum
                    arrtagsplayer(3) = tmpGPMDWrapper.GetTitle
                    arrtagsplayer(4) = strFileName
                    GPMiDWrapper.GPMiDWrapper.Unload()
                Else
                    arrtagsplayer(0) = 0
                    ' An unreadable Guitar Pro file shows its note split over the artist and album
                    ' slots, which the display mask joins with a separator.
                    arrtagsplayer(1) = "<Unsupported"
                    arrtagsplayer(2) = "Guitar Pro file>"
                    arrtagsplayer(3) = ""
                    arrtagsplayer(4) = strFileName
                End If

                tmpGPMDWrapper = Nothing
            Else
                Extension_tmp = Nothing

                Dim Tmp_Handle_chan As Integer
                Dim MyTag As New TAG_INFO
                ' The tag reader needs a stream handle. A decode-only stream is opened just for
                ' this and freed right after.
                Tmp_Handle_chan = Bass.BASS_StreamCreateFile(strFileName, 0, 0, BASSStream.BASS_STREAM_DECODE)
                BassTags.BASS_TAG_GetFromFile(Tmp_Handle_chan, MyTag)

                Bass.BASS_StreamFree(Tmp_Handle_chan)      '==> Mandatory
                Tmp_Handle_chan = Nothing

                ' When no tag object comes back, artist, album and title are left empty, so
                ' refreshplaylist shows the file name instead.
                If Not MyTag Is Nothing Then
                    arrtagsplayer(0) = MyTag.track.ToString
                    arrtagsplayer(1) = MyTag.artist.ToString()
                    arrtagsplayer(2) = MyTag.album.ToString()
                    arrtagsplayer(3) = MyTag.title.ToString
                    arrtagsplayer(4) = strFileName

                    MyTag = Nothing
                Else
                    arrtagsplayer(0) = ""
                    arrtagsplayer(1) = ""
                    arrtagsplayer(2) = ""
                    arrtagsplayer(3) = ""
                    arrtagsplayer(4) = strFileName
                End If
            End If

        Catch ex As Exception
            arrtagsplayer(0) = "0"
            arrtagsplayer(1) = "Unknown Artist"
            arrtagsplayer(2) = "Unknown Album"
            arrtagsplayer(3) = "Unknown Title"
            arrtagsplayer(4) = strFileName
        End Try

        Extension_tmp = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the display text (SubItems(1)) of rows max to max + min + 50, capped at the last
    ''' row. AddFilesTags passes -50 and a row index, which refreshes only that row.
    ''' UpdateVisiblePlaylist passes 0 and the top row, which refreshes 51 rows from it. The mask's
    ''' validate item passes the row count and 0, which covers every row. An exception ends the
    ''' loop, and the rows after it keep their old text.
    ''' </summary>
    Friend Sub refreshplaylist(ByVal lw As ListView, ByVal min As Integer, ByVal max As Integer)
        Dim mystringtemp() As String, i As Integer, intTrackNumber As Integer, strMask As String, strCustomMask As String
        Dim maxindice As Integer

        ReDim mystringtemp(4)
        maxindice = max + min + 50
        ' The separator is read once per call, while the mask is read again for each row.
        strCustomMask = My.Settings.GP2SettingPlaylistDisplayMaskSep

        Try
            If maxindice >= lw.Items.Count Then
                maxindice = lw.Items.Count - 1
            End If

            For i = max To maxindice

                GetTagBassFromFile(lw.Items(i).SubItems(0).Text, mystringtemp)
                ' A track that is not a number counts as 0. Numbers below 10 get a leading zero,
                ' so 7 shows as 07 and 0 as 00.
                If Not IsNumeric(mystringtemp(0)) Then
                    intTrackNumber = 0
                Else
                    intTrackNumber = Convert.ToInt32(mystringtemp(0))
                End If

                If intTrackNumber < 10 Then
                    mystringtemp(0) = "0" & intTrackNumber.ToString
                Else
                    mystringtemp(0) = intTrackNumber.ToString
                End If

                strMask = My.Settings.GP2SettingPlaylistDisplayMask

                ' When artist, album and title are all empty, the file name stands in as the
                ' title.
                If (mystringtemp(1).Length + mystringtemp(2).Length + mystringtemp(3).Length) = 0 Then
                    mystringtemp(3) = New System.IO.FileInfo(mystringtemp(4)).Name
                End If

                ' <NUM> is the row position counted from 1. Tag values are trimmed by rgx2 before
                ' they are put in.
                strMask = Replace(strMask, "<NUM>", lw.Items(i).Index + 1)
                strMask = Replace(strMask, "<TRACK>", rgx2.Replace(mystringtemp(0), ""))
                strMask = Replace(strMask, "<ARTIST>", rgx2.Replace(mystringtemp(1), ""))
                strMask = Replace(strMask, "<ALBUM>", rgx2.Replace(mystringtemp(2), ""))
                strMask = Replace(strMask, "<TITLE>", rgx2.Replace(mystringtemp(3), ""))
                ' <SEP> first becomes a marker so empty fields can be tidied. rgx turns each run
                ' of two or more spaces into one, and rgx3 turns each run of markers with their
                ' spaces into a single " #SEP# ". Example: mask "<NUM> <SEP> <ARTIST> <SEP>
                ' <TITLE>" with no artist gives "3 #SEP#  #SEP# Song", then "3 #SEP# Song", and
                ' with the separator "-" the row reads "3 - Song".
                strMask = Replace(strMask, "<SEP>", "#SEP#")

                strMask = rgx.Replace(strMask, " ")
                strMask = rgx3.Replace(strMask, " #SEP# ")
                strMask = Replace(strMask, "#SEP#", strCustomMask)
                lw.Items(i).SubItems(1).Text = strMask
            Next

        Catch ex As Exception
        Finally
        End Try

        If mystringtemp Is Nothing = False Then
            System.Array.Clear(mystringtemp, 0, mystringtemp.Length)
        End If

        mystringtemp = Nothing
        intTrackNumber = Nothing
        strMask = Nothing
        i = Nothing
        strCustomMask = Nothing
    End Sub
#End Region

    Private Sub CmdPlaylistAddFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistAddFilesButton.Click
        ShowFileMenu()
    End Sub

    Private Sub ShowFileMenu()
        ' The chosen files are added on the UI thread, then the rows in view get their texts and
        ' the file count is updated.
        If FileDialog.ShowDialog() = DialogResult.OK Then
            Me.AddFilesInPlaylist(FileDialog.FileNames)
            UpdateVisiblePlaylist()
        End If
    End Sub

    ''' <summary>
    ''' Adds a row for the file (path in SubItems(0), display text in SubItems(1)), or takes the
    ''' row given. Its text follows the display mask at once when bRefresh is set or when the row
    ''' is among those in view; the others get theirs when they scroll into view.
    ''' </summary>
    Private Sub AddFilesTags(ByVal strFileName As String, ByVal bRefresh As Boolean, ByVal lvItem As ListViewItem)
        ' From a worker thread, the call is run on the list's thread with Invoke, which waits. So
        ' rows are added in order and the worker waits for each one.
        If PlaylistView.InvokeRequired Then
            PlaylistView.Invoke(New Action(Of String, Boolean, ListViewItem)(AddressOf AddFilesTags), strFileName, bRefresh, lvItem)
            Return
        End If
        If lvItem Is Nothing Then
            lvItem = New ListViewItem(strFileName)
            lvItem.SubItems.Add(New FileInfo(strFileName).Name)
            PlaylistView.Items.Add(lvItem)
        End If
        ' Any row within 50 of the top row, or above it, gets its text at once. This matches the
        ' 51 rows from the top that UpdateVisiblePlaylist refreshes.
        Dim top As Integer = If(PlaylistView.TopItem Is Nothing, 0, PlaylistView.TopItem.Index)
        If bRefresh Or lvItem.Index <= top + 50 Then
            refreshplaylist(PlaylistView, -50, lvItem.Index)
        End If
    End Sub

    ''' <summary>Adds the entries of an .m3u playlist; comment lines (#) and blank lines are skipped.</summary>
    Private Sub LoadTunefromPlaylist(ByVal strFileName As String)
        Dim strLine As String
        ' The encoding comes from DetectStreamEncoding, and the reader may still switch when its
        ' own byte-order-mark detection finds one.
        playlistReader = New StreamReader(strFileName, DetectStreamEncoding(strFileName), True)
        Try
            Do While playlistReader.Peek() >= 0
                strLine = playlistReader.ReadLine().Trim()
                If strLine.Length > 0 AndAlso Not strLine.StartsWith("#") Then
                    ' Relative entries are resolved against the playlist's folder. Rooted entries
                    ' pass through Path.Combine unchanged, because it returns a rooted second part
                    ' as it is.
                    AddFilesTags(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(strFileName)), strLine), False, Nothing)
                End If
            Loop
        Finally
            ' The reader is closed even when reading or adding throws.
            playlistReader.Close()
        End Try
    End Sub

    ''' <summary>Writes the rows' paths as an .m3u playlist (UTF-16, which DetectStreamEncoding reads back).</summary>
    Private Sub SavePlayListtoM3U(ByVal stream As Stream)
        ' Writes "#EXTM3U" and then one path per row. The writer is not closed here, since closing
        ' it would close the caller's stream; the caller owns that stream and closes it. Flush
        ' pushes the text into the stream before then.
        Dim writer As New StreamWriter(stream, Encoding.Unicode)
        writer.WriteLine("#EXTM3U")
        For Each item As ListViewItem In PlaylistView.Items
            writer.WriteLine(item.Text)
        Next
        writer.Flush()
    End Sub

    Private Sub CmdPlaylistSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If SavePlaylistDialog.ShowDialog() = DialogResult.OK Then
            ' The file is created or overwritten, and the Using block closes it after writing.
            Using stream As New FileStream(SavePlaylistDialog.FileName, FileMode.Create)
                SavePlayListtoM3U(stream)
            End Using
        End If
    End Sub

    Private Sub RemoveSelectedFiles()
        ' After the removal, the autosave and the texts in view are updated, since <NUM> shifts
        ' for the rows below.
        For Each item As ListViewItem In PlaylistView.SelectedItems
            item.Remove()
        Next
        AutoSavePlaylist()
        UpdateVisiblePlaylist()
    End Sub

    Private Sub CmdPlaylistDeleteFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveSelectedFiles()
    End Sub

    Private Sub MenuPlaylistVider_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clearing also empties the autosaved playlist, so the next start loads no rows.
        PlaylistView.Items.Clear()
        AutoSavePlaylist()
        UpdateVisiblePlaylist()
    End Sub

    ''' <summary>Rebuilds the text of the rows in view, and the files' count.</summary>
    Friend Sub UpdateVisiblePlaylist()
        ' Invoke waits until the UI thread has done the update, so a calling thread such as the
        ' scroll thread ends only after it.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf UpdateVisiblePlaylist))
            Return
        End If
        FilesCountLabel.Text = PlaylistView.Items.Count.ToString & " fichier(s)"
        If PlaylistView.TopItem IsNot Nothing Then refreshplaylist(PlaylistView, 0, PlaylistView.TopItem.Index)
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' Chains the start-up jobs: once the saved playlist is loaded, a second run of the same
        ' worker adds the paths in FilesToAdd, and only then is the loading label hidden.
        ' RunWorkerAsync may be called again here because the first run has completed.
        If WorkerTask = LoadPlaylistCommand AndAlso FilesToAdd IsNot Nothing Then
            WorkerTask = AddFilesCommand
            Worker.RunWorkerAsync()
            Return
        End If
        LoadLabel.Visible = False
        UpdateVisiblePlaylist()
    End Sub

    Private Sub MenuPlaylistOptionsValider_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stores the new mask and separator and rebuilds every row with them (see refreshplaylist
        ' for the range).
        My.Settings.GP2SettingPlaylistDisplayMask = MaskValueBox.Text
        My.Settings.GP2SettingPlaylistDisplayMaskSep = SeparatorValueBox.Text
        refreshplaylist(PlaylistView, PlaylistView.Items.Count, 0)
    End Sub

    Private Sub LstPlayList_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        sortMode = If(sortMode = "Asc", "Desc", "Asc")
        ' Setting ListViewItemSorter sorts the list at once by the clicked column and the new
        ' direction.
        PlaylistView.ListViewItemSorter = New ListViewItemSorter(e.Column, sortMode)
    End Sub

    Private Sub LstPlayList_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The second column takes the width the first leaves free, never less than 0.
        SecondColumn.Width = Math.Max(0, PlaylistView.ClientSize.Width - FirstColumn.Width)
    End Sub

    ''' <summary>Selects the first row whose text or path holds the search box's text.</summary>
    Private Sub SearchFromListBox()
        lastIndex = -1
        SearchFromListBoxFile()
    End Sub

    ''' <summary>Selects the next matching row after the last one found, from the top again at the end.</summary>
    Private Sub SearchFromListBoxFile()
        ' A search started on the search thread runs on the UI thread through Invoke, because it
        ' reads the box and selects rows.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf SearchFromListBoxFile))
            Return
        End If
        Dim text As String = SearchBox.Text.ToLower
        ' An empty box matches nothing and leaves the selection as it is.
        If text.Length = 0 Then Return
        Dim count As Integer = PlaylistView.Items.Count
        For i As Integer = 1 To count
            ' Rows are visited starting after lastIndex and wrapping with Mod. With 5 rows and
            ' lastIndex 3 the order is 4, 0, 1, 2, 3, so the last match comes back only when it is
            ' the only one. An empty list runs the loop zero times.
            Dim item As ListViewItem = PlaylistView.Items((lastIndex + i) Mod count)
            ' The match ignores case because both the display text and the path are lower-cased.
            If item.SubItems(1).Text.ToLower.Contains(text) Or item.Text.ToLower.Contains(text) Then
                lastIndex = item.Index
                PlaylistView.SelectedItems.Clear()
                item.Selected = True
                item.EnsureVisible()
                Return
            End If
        Next
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Enter searches for the next match; Handled keeps the key out of the text box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            btnSearchNext_Click(sender, e)
        End If
    End Sub

    Private Sub ShowConfigBoxForSearch(ByVal owner As Form)
        Dim checkForm As New FileCheckForm
        checkForm.Show(owner)
    End Sub

    Private Function SelectedPath() As String
        ' Returns the path of the first selected row, or Nothing when no row is selected, in which
        ' case the info menu items do nothing.
        If PlaylistView.SelectedItems.Count = 0 Then Return Nothing
        Return PlaylistView.SelectedItems(0).Text
    End Function

    Private Sub MenuPlaylistInfosInformations_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If SelectedPath() IsNot Nothing Then ShowTrackInfo(SelectedPath())
    End Sub

    Private Sub MenuPlaylistInfosExplorer_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The folder is quoted so that a path with spaces reaches Explorer as one argument.
        If SelectedPath() IsNot Nothing Then Process.Start("explorer.exe", """" & Path.GetDirectoryName(SelectedPath()) & """")
    End Sub

    Private Sub MenuPlaylistInfosInfosdebug_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Shows the rate, bitrate and length of the selected file. A file that fails to open gives
        ' a negative length, which Math.Max turns into 0.
        Dim strFileName As String = SelectedPath()
        If strFileName Is Nothing Then Return
        Dim handle As Integer = Bass.BASS_StreamCreateFile(strFileName, 0, 0, BASSStream.BASS_STREAM_DECODE)
        Dim seconds As Double = Bass.BASS_ChannelBytes2Seconds(handle, Bass.BASS_ChannelGetLength(handle))
        Bass.BASS_StreamFree(handle)
        MsgBox("Fichier : " & strFileName & vbCrLf & _
               "Fréquence : " & AddFilesKHzBapsDureeBass(strFileName) & " Hz" & vbCrLf & _
               "Débit : " & AddFilesKBpsBass(strFileName) & " kbps" & vbCrLf & _
               "Durée : " & TimeSpan.FromSeconds(Math.Max(0, Math.Round(seconds))).ToString, MsgBoxStyle.Information, "Infos debug")
    End Sub

#Region "Evenement sur bouton playlist"
    Private Sub CmdPlaylistNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistNextButton.Click
        ' The request is left to the playing thread when one is alive. When none is, the next row
        ' is played directly from the current index.
        PlayerState = PlayerState2.NextRequested
        If playingThread Is Nothing OrElse Not playingThread.IsAlive Then
            play_next()
        End If
    End Sub

    Private Sub CmdPlaylistPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistPreviousButton.Click
        PlayerState = PlayerState2.PreviousRequested
        If playingThread Is Nothing OrElse Not playingThread.IsAlive Then
            play_previous()
        End If
    End Sub
#End Region

    Private Sub BtnFX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FxButton.Click
        ' The plugin list is created once and its handle kept; later clicks find the same window
        ' by handle and show it again. It starts with the current channel, and PlaySong passes it
        ' each new channel later.
        If EmbeddedHandle = 0 Then
            EqualizerForm = New VstPluginListForm(_playingChannel, CInt(Me.Handle))
            EmbeddedHandle = CInt(EqualizerForm.Handle)
            EqualizerForm.Show()
        Else
            Control.FromHandle(CType(EmbeddedHandle, IntPtr)).Show()
            Control.FromHandle(CType(EmbeddedHandle, IntPtr)).Focus()
        End If
    End Sub

    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles Worker.DoWork
        Dim bgw As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Runs on the worker thread. The job is chosen by WorkerTask, which
        ' Worker_RunWorkerCompleted switches between runs.
        If Not bgw.CancellationPending Then
            Select Case WorkerTask
                Case LoadPlaylistCommand
                    LoadTunefromPlaylist(LoadPlaylistPath)
                Case AddFilesCommand
                    Me.AddFilesInPlaylist(FilesToAdd)
            End Select
        End If
        bgw = Nothing
    End Sub

    ''' <summary>
    ''' Asks every open VstPluginForm to refresh its display after PlaySong has started a new
    ''' channel.
    ''' </summary>
    Private Sub RefreshPluginForms()
        Dim pluginForm As VstPluginForm
        Dim openForms As FormCollection = My.Application.OpenForms
        Dim frm As Form
        For Each frm In openForms
            If TypeOf frm Is VstPluginForm Then
                pluginForm = DirectCast(frm, VstPluginForm)
                pluginForm.RefreshDisplay()
            End If
        Next
        frm = Nothing
        pluginForm = Nothing
        openForms = Nothing
    End Sub

    Private Sub LstPlayList_LVScrollEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistView.LVScrollEvent
        Try
            ' Each scroll starts a thread that rebuilds the texts in view through
            ' UpdateVisiblePlaylist. An earlier one still running is aborted first, so the last
            ' scroll's update is the one that counts. Errors while starting are swallowed.
            If UpdatePlaylistThread IsNot Nothing AndAlso UpdatePlaylistThread.IsAlive Then
                UpdatePlaylistThread.Abort()
            End If
            UpdatePlaylistThread = New System.Threading.Thread(AddressOf UpdateVisiblePlaylist)
            UpdatePlaylistThread.Name = "Updating playlist"
            UpdatePlaylistThread.IsBackground = True
            UpdatePlaylistThread.Start()
        Catch eX As Exception

        End Try
    End Sub

    Private Sub AddFileWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' Adds the single file whose path is the worker argument.
        Me.AddFilesTags(CStr(e.Argument), False, Nothing)
    End Sub

    Private Sub CmdPlaylistSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistSearchButton.Click
        ' My.Forms gives the default PlaylistSearchForm instance, so repeated clicks show the same
        ' window.
        My.Forms.PlaylistSearchForm.Show()
    End Sub

    Private Sub Chk_ReversePlay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReversePlayCheckBox.CheckedChanged
        ' Rebuilds the stream for the current file at its current byte position, which PlaySong
        ' then applies with the new reverse or speaker setting. Nothing happens while no file is
        ' playing.
        If _isPlayingFile And Not (_playingChannel = 0) Then
            SLoadFilename(CurrentFilePath, CInt(Bass.BASS_ChannelGetPosition(_playingChannel)))
        End If
    End Sub

    Friend Sub AutoSavePlaylist()
        ' Rewrites saved_playlists\load.m3u, the file loaded at start, with every row. File.Exists
        ' is False for a folder, so CreateDirectory is called each time; it leaves an existing
        ' folder as it is.
        If Not File.Exists(Application.StartupPath & "\saved_playlists\") Then
            Directory.CreateDirectory(Application.StartupPath & "\saved_playlists\")
        End If

        Dim stream As New FileStream(Application.StartupPath & "\saved_playlists\" & "load" & ".m3u", FileMode.Create)

        SavePlayListtoM3U(stream)

        stream.Close()
    End Sub

    Private Sub LstPlayList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistView.SelectedIndexChanged

    End Sub

    Private Sub MenuPlaylistSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteItem.Click
        RemoveSelectedFiles()
    End Sub

    Private Sub MenuPlaylistAjouterFichiers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddFilesItem.Click
        ShowFileMenu()
    End Sub

    Private Sub MenuPlaylistOptionsAidemasques_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MaskHelpItem.Click
        MsgBox("Dans la zone de texte, écrivez le format d'affichage de la playlist comme vous voudriez le voir." & vbCrLf & vbCrLf & _
               "Les mots suivants seront remplacés par leurs valeurs respectives :" & vbCrLf & vbCrLf & _
               "<NUM>" & vbTab & vbTab & ": Position dans la playlist" & vbCrLf & _
               "<TRACK>" & vbTab & ": Numéro de la piste" & vbCrLf & _
               "<ARTIST>" & vbTab & ": Nom de l'artiste" & vbCrLf & _
               "<ALBUM>" & vbTab & ": Nom de l'album" & vbCrLf & _
               "<TITLE>" & vbTab & vbTab & ": Titre de la musique" & vbCrLf & _
               "<SEP>" & vbTab & vbTab & ": Séparateur" & vbCrLf & vbCrLf & _
               "Exemple de masque : <NUM> <SEP> <TRACK> <SEP> <ARTIST>" & _
               " <SEP> <ALBUM> <SEP> <TITLE>", MsgBoxStyle.OkOnly)
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SearchBox.KeyDown
        ' F3 searches for the next match on a new search thread, aborting any search still
        ' running.
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            Try
                If ThSearching IsNot Nothing Then ThSearching.Abort()
                ThSearching = Nothing
                ThSearching = New System.Threading.Thread(AddressOf SearchFromListBoxFile)
                ThSearching.Name = "Internal searching thread"
                ThSearching.SetApartmentState(Threading.ApartmentState.STA)
                ThSearching.IsBackground = True
                ThSearching.Start()

            Catch eX As Exception

            Finally
            End Try
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SearchBox.TextChanged
        Try
            ' Each change of the text restarts the search from the first row, because
            ' SearchFromListBox resets lastIndex.
            If ThSearching IsNot Nothing Then ThSearching.Abort()
            ThSearching = Nothing
            ThSearching = New System.Threading.Thread(AddressOf SearchFromListBox)
            ThSearching.Name = "Internal searching thread"
            ThSearching.SetApartmentState(Threading.ApartmentState.STA)
            ThSearching.IsBackground = True
            ThSearching.Start()

        Catch eX As Exception

        Finally
        End Try
    End Sub

    Private Sub MenuPlaylistAjouterRepertoire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddDirectoryItem.Click
        ' Shows the open FolderScanForm or creates one, so this menu keeps only one open.
        Dim frm As Form = Nothing
        Dim boolFind As Boolean = False
        For Each frm In My.Application.OpenForms
            If TypeOf frm Is FolderScanForm Then
                boolFind = True
                Exit For
            End If
        Next

        If boolFind = True Then
            frm.Show()
            frm.Focus()
        Else
            Dim scan_frm As New FolderScanForm()
            scan_frm.Show()
        End If
        boolFind = Nothing

    End Sub

    Private Sub btnSearchNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchNextButton.Click
        Try
            ' The next-match button continues the search after the last match, on a new search
            ' thread.
            If ThSearching IsNot Nothing Then ThSearching.Abort()
            ThSearching = Nothing
            ThSearching = New System.Threading.Thread(AddressOf SearchFromListBoxFile)
            ThSearching.Name = "Internal searching thread"
            ThSearching.SetApartmentState(Threading.ApartmentState.STA)
            ThSearching.IsBackground = True
            ThSearching.Start()

        Catch eX As Exception

        Finally
        End Try
    End Sub

    Friend Sub WaitMilliseconds(ByVal milliseconds As Long)
        ' Waits the given time while still handling window messages. It sleeps 1 ms between
        ' DoEvents calls instead of looping without pause.
        Dim TickCount As Double = System.Environment.TickCount + milliseconds
        Do Until System.Environment.TickCount >= TickCount
            System.Threading.Thread.Sleep(1)
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub


    Private Sub MenuPlaylistRechercherLesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchOptionsItem.Click
        ShowConfigBoxForSearch(Me)
    End Sub

    Private Sub BGWorker_DoWork(sender As Object, e As DoWorkEventArgs)

    End Sub

    Private Sub BGWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs)

    End Sub

    Private Sub BGWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)

    End Sub

    ''' <summary>
    ''' Delegate types for the three public events. Each passes a PlayerState2 value, and
    ''' ValueRequestedHandler also passes a number.
    ''' </summary>
    Public Delegate Sub ActionRequestedHandler(ByVal Action As PlayerState2)
    Public Delegate Sub ValueRequestedHandler(ByVal value As Integer, ByVal action As PlayerState2)
    Public Delegate Sub StateChangedHandler(ByVal Action As PlayerState2)

    ''' <summary>
    ''' The values are distinct powers of two, but PlayerState is set and compared as one value at a
    ''' time. Playing and Paused are states; the Requested values are requests that the playing
    ''' thread turns into a state or into the end of its run.
    ''' </summary>
    Public Enum PlayerState2 As Integer
        Playing = 1
        StopRequested = 2
        PauseRequested = 4
        Paused = 8
        ResumeRequested = 16
        NextRequested = 32
        PreviousRequested = 64
    End Enum
End Class
End Namespace
