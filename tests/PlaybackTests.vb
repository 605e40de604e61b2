' Playback and its rules: requests to the playing thread, the list's ends.
Public Class PlaybackTests
    ''' <summary>
    ''' Flags that reach private instance and shared fields: _playingChannel of the window here, and
    ''' the Fonts field of BassMidi below.
    ''' </summary>
    Shared ReadOnly Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ''' <summary>
    ''' All tests share this one window, read once when the class is first used.
    ''' </summary>
    Shared ReadOnly W As Dialogs.MainWindow = Player.Window

    ' The playing channel (a private field: no control shows it): state (0 stopped, 1 playing, 3 paused), seconds, freq/volume/pan.
    Shared Function Chan() As Integer
        ' The field is read on every call, so after a restart it yields the new handle. It is 0
        ' when nothing plays. Tests use Chan() > h to notice that a new channel was created.
        Return CInt(GetType(Dialogs.MainWindow).GetField("_playingChannel", Hidden).GetValue(W))
    End Function

    Shared Function Active() As Integer
        Return Un4seen.Bass.Bass.BASS_ChannelIsActive(Chan())
    End Function

    Shared Function Secs() As Double
        ' The position in bytes is turned into seconds on the same channel.
        Return Un4seen.Bass.Bass.BASS_ChannelBytes2Seconds(Chan(), Un4seen.Bass.Bass.BASS_ChannelGetPosition(Chan()))
    End Function

    Shared Function Attr() As Integer()
        ' BASS_ChannelGetAttributes fills the three slots ByRef. Tests read a(0) as the rate, a(1)
        ' as the volume and a(2) as the pan.
        Dim a(2) As Integer
        Un4seen.Bass.Bass.BASS_ChannelGetAttributes(Chan(), a(0), a(1), a(2))
        Return a
    End Function

    ' Channel seconds played per wall-clock second.
    Shared Function Clock() As Double
        Dim a = Secs(), t = Stopwatch.StartNew()
        Threading.Thread.Sleep(400)
        ' Dividing by the measured elapsed time rather than a fixed 0.4 covers a longer sleep. For
        ' example, 2.0 s to 2.6 s over 0.4 s gives 1.5, a tempo of +50 %.
        Return (Secs() - a) / t.Elapsed.TotalSeconds
    End Function

    Shared Function Shown(c As Control) As String
        Return Player.OnUi(Function() c.Text)
    End Function

    Shared Sub Click(c As Control)
        Player.OnUi(Sub() Player.Click(c))
    End Sub

    Shared Sub Press(item As Object) ' a Button or menu item
        ' With item typed Object, PerformClick is bound late. This lets one helper take both a
        ' Button and a menu item, which share no type declaring that method.
        Player.OnUi(Sub() item.PerformClick())
    End Sub

    ' Raises On<what> (MouseDown, MouseMove, MouseUp, MouseWheel, DoubleClick) as the left button does.
    Shared Sub Mouse(c As Control, what As String, Optional x As Integer = 5, Optional y As Integer = 5, Optional delta As Integer = 0)
        ' The event always carries the left button and one click. x and y default to (5, 5), and
        ' delta matters only for MouseWheel.
        Player.Raise(c, what, New MouseEventArgs(MouseButtons.Left, 1, x, y, delta))
    End Sub

    ' A user's double-click, as Windows Forms orders it: down, up, down, double-click, up.
    Shared Sub DoubleClick(c As Control, x As Integer)
        For Each what In {"MouseDown", "MouseUp", "MouseDown", "DoubleClick", "MouseUp"}
            Mouse(c, what, x)
        Next
    End Sub

    ' A fresh playlist of these files, added as the add commands do.
    Shared Sub Load(ParamArray files As String())
        ' Resetting first means the later Items.Count = files.Length refers to these files alone.
        Player.Reset()
        Player.OnUi(Sub()
                        ' FilesToAdd and WorkerTask are set before RunWorkerAsync, so the
                        ' background work starts with the add command and these paths.
                        W.FilesToAdd = files
                        W.WorkerTask = Dialogs.MainWindow.AddFilesCommand
                        W.Worker.RunWorkerAsync()
                    End Sub)
        ' The wait ends only when the worker is idle and every file has its row.
        Player.WaitFor(Function() Not W.Worker.IsBusy AndAlso W.PlaylistView.Items.Count = files.Length)
    End Sub

    Shared Function Wavs(ParamArray seconds As Double()) As String()
        Dim folder = Player.NewFolder()
        ' The files are named t0.wav, t1.wav and so on, one per length in a new folder. Wavs(3, 5)
        ' gives a 3 s t0.wav and a 5 s t1.wav.
        Return seconds.Select(Function(s, i) Player.MakeWav(Path.Combine(folder, "t" & i & ".wav"), s)).ToArray()
    End Function

    ' Selects row i and clicks Play (or the playlist menu's Play).
    Shared Sub Play(i As Integer, Optional menu As Boolean = False)
        Player.OnUi(Sub()
                        ' Clearing first leaves row i as the only selected row for Play to pick.
                        W.PlaylistView.SelectedItems.Clear()
                        W.PlaylistView.Items(i).Selected = True
                        If menu Then W.PlayItem.PerformClick() Else Player.Click(W.PlayButton)
                    End Sub)
    End Sub

    Shared Sub Playing(i As Integer)
        ' Five views must agree: the index, the path matching the row's text, the Playing state
        ' and an active channel.
        Player.WaitFor(Function() W.CurrentTrackIndex = i AndAlso W.CurrentFilePath = W.PlaylistView.Items(i).Text AndAlso W.PlayerState = Dialogs.MainWindow.PlayerState2.Playing AndAlso Active() = 1)
    End Sub

    Shared Sub Started(ParamArray seconds As Double())
        Load(Wavs(seconds))
        Play(0)
        Playing(0)
    End Sub

    <Fact>
    Public Sub PlayShowsTitleTimePositionAndLevelsThenPlaysTheNextRow()
        ' The first file is 3 s and the second 5 s, so after three seconds row 1 must take over.
        Started(3, 5)
        Dim title = Player.OnUi(Function() W.PlaylistView.Items(0).SubItems(1).Text)
        ' One second into a 3 s file, the time display shows "00:01" elapsed and the label
        ' "-00:02" remaining. The tag display holds a text three characters longer than the title,
        ' and the levels are above zero.
        Player.WaitFor(Function() W.TitleLabel.Text = title AndAlso W.TagDisplay.Text <> title AndAlso W.TagDisplay.Text.Length = title.Length + 3 AndAlso
                           W.TimeDisplay.Text = "00:01" AndAlso W.TimeLabel.Text = "-00:02" AndAlso W.PositionSlider.Value = 1 AndAlso
                           W.LeftChannelLevel.Value > 0 AndAlso W.RightPeakLevel.Value > 0 AndAlso W.MiniLeftMeter.Value > 0)
        Playing(1)
    End Sub

    <Fact>
    Public Sub DoubleClickAndPlaylistMenuPlayTheSelectedRow()
        Load(Wavs(5, 5))
        Player.OnUi(Sub() W.PlaylistView.Items(1).Selected = True)
        ' Only the DoubleClick event is raised, and it must play row 1, the selected row, not row
        ' 0.
        Mouse(W.PlaylistView, "DoubleClick")
        Playing(1)
        Play(0, True)
        Playing(0)
    End Sub

    <Fact>
    Public Sub WithShuffleTheEndPlaysARandomRow()
        ' Shuffle is set before the file starts, and Finally clears it so later tests play in list
        ' order.
        Player.OnUi(Sub() W.ShuffleCheckBox.Checked = True)
        Try
            Started(0.5) ' the only row: without shuffle nothing follows
            Dim first = Chan()
            ' A higher handle than the first one shows that the single row was started again after
            ' it ended.
            Player.WaitFor(Function() Chan() > first)
            Playing(0)
        Finally
            Player.OnUi(Sub() W.ShuffleCheckBox.Checked = False)
        End Try
    End Sub

    <Fact>
    Public Sub PauseStopsTheClockThenPauseOrPlayGoesOn()
        Started(6)
        ' Waiting past 1.5 s makes a restart from zero distinguishable from resuming.
        Player.WaitFor(Function() Secs() > 1.5)
        ' Resume is tried twice: once with Pause pressed again, once with Play.
        For Each goOn As Control In New Control() {W.PauseButton, W.PlayButton}
            Click(W.PauseButton)
            Player.WaitFor(Function() W.PlayerState = Dialogs.MainWindow.PlayerState2.Paused AndAlso Active() = 3)
            Dim at = Secs(), time = Shown(W.TimeLabel)
            Threading.Thread.Sleep(300)
            ' While paused, the position must not move at all during 300 ms.
            Assert.Equal(at, Secs())
            Assert.Equal(time, Shown(W.TimeLabel))
            Click(goOn)
            Player.WaitFor(Function() Secs() > at, 1) ' sooner than a restart would get there
            ' The remaining-time label has to start moving again as well.
            Player.WaitFor(Function() W.TimeLabel.Text <> time)
        Next
    End Sub

    <Fact>
    Public Sub StopEndsPlaybackAndResetsTheDisplays()
        Started(5)
        ' The displays are first allowed to move, so their return to zero can be seen.
        Player.WaitFor(Function() W.PositionSlider.Value = 1 AndAlso W.LeftPeakLevel.Value > 0)
        ' The handle is kept because Chan() becomes 0 once Stop has freed it.
        Dim h = Chan()
        Click(W.StopButton)
        Player.WaitFor(Function() Chan() = 0 AndAlso W.TimeDisplay.Text = "00:00" AndAlso W.TimeLabel.Text = "00:00" AndAlso W.PositionSlider.Value = 0 AndAlso
                           W.LeftChannelLevel.Value + W.RightPeakLevel.Value + W.MiniLeftMeter.Value = 0)
        Assert.Equal(-1, Un4seen.Bass.Bass.BASS_ChannelGetLength(h)) ' freed
    End Sub

    <Fact>
    Public Sub NextAndPreviousButtonsPlayTheNeighbouringRow()
        Started(5, 5)
        Press(W.PlaylistNextButton)
        Playing(1)
        Press(W.PlaylistPreviousButton)
        Playing(0)
    End Sub

    <Fact>
    Public Sub PreviousOnTheFirstRowPlaysItAgainAndNextOnTheLastStops()
        Dim random = My.Settings.GP2SettingPlayingPreferencesRandomPlay
        ' With random play off, Next on the last row stops instead of picking another row. Finally
        ' restores the user's choice.
        My.Settings.GP2SettingPlayingPreferencesRandomPlay = False
        Try
            Started(5, 5)
            Dim first = Chan()
            Press(W.PlaylistPreviousButton)
            ' Previous on row 0 restarts row 0 on a new channel.
            Player.WaitFor(Function() Chan() > first)
            Playing(0)
            Play(1)
            Playing(1)
            Press(W.PlaylistNextButton)
            Player.WaitFor(Function() Chan() = 0)
            Threading.Thread.Sleep(300)
            ' After 300 ms the channel is still 0, so nothing started late, and the index stays on
            ' the last row.
            Assert.Equal(0, Chan())
            Assert.Equal(1, W.CurrentTrackIndex)
        Finally
            My.Settings.GP2SettingPlayingPreferencesRandomPlay = random
        End Try
    End Sub

    <Fact>
    Public Sub AStopRightAfterPlayIsKept()
        Load(Wavs(5))
        Player.OnUi(Sub()
                        ' Play and Stop go through one UI call, so Stop is handled before control
                        ' returns. The channel must be inactive half a second later.
                        Play(0)
                        Player.Click(W.StopButton)
                    End Sub)
        Threading.Thread.Sleep(500)
        Assert.Equal(0, Active())
    End Sub

    ' A request (PlayerState2) found by the playing thread, row 1 of 3 playing or paused: the row,
    ' state and channel (0 stopped, 1 playing, 3 paused) after.
    <Theory>
    <InlineData(False, "ResumeRequested", 1, "Playing", 1)>
    <InlineData(True, "StopRequested", 1, "StopRequested", 0)>
    <InlineData(True, "NextRequested", 2, "Playing", 1)>
    Public Sub ThePlayingThreadActsOnTheRequests(paused As Boolean, given As String, row As Integer, after As String, channel As Integer)
        Load(Wavs(5, 5, 5))
        Play(1)
        Playing(1)
        If paused Then Click(W.PauseButton)
        ' Waits for the channel to report 3 (paused) or 1 (playing) before the request is written.
        Player.WaitFor(Function() Active() = If(paused, 3, 1))
        ' PlayerState is written directly instead of through a button, so only the playing thread
        ' can act on it. From paused, StopRequested ends with channel 0 and stays StopRequested,
        ' and NextRequested plays row 2. From playing, ResumeRequested keeps row 1 playing.
        Player.OnUi(Sub() W.PlayerState = [Enum].Parse(GetType(Dialogs.MainWindow.PlayerState2), given))
        Player.WaitFor(Function() W.CurrentTrackIndex = row AndAlso W.PlayerState.ToString = after AndAlso Active() = channel)
    End Sub

    <Fact>
    Public Sub DraggingThePositionSliderSeeks()
        Started(8)
        ' Three quarters of an 8 s file is 6 s. The position is checked right after MouseUp,
        ' before any timer tick, so the seek must happen during the mouse events.
        Dim x = Player.OnUi(Function() W.PositionSlider.Width * 3 \ 4)
        Mouse(W.PositionSlider, "MouseDown", 10)
        Mouse(W.PositionSlider, "MouseMove", x)
        Mouse(W.PositionSlider, "MouseUp", x)
        Assert.InRange(Secs(), 6, 6.5)
        Player.WaitFor(Function() W.TimeDisplay.Text = "00:06" AndAlso W.PositionSlider.Value = 6)
    End Sub

    <Fact>
    Public Sub VolumeKnobDragAndWheelSetChannelVolumeAndLabel()
        Started(5)
        Player.OnUi(Sub() W.VolumeKnob.Value = 50)
        Mouse(W.VolumeKnob, "MouseDown", 20, 30)
        ' Moving 10 pixels up, from y 30 to 20, must take the volume from 50 to 60 on the channel
        ' and on the label.
        Mouse(W.VolumeKnob, "MouseMove", 20, 20)
        Assert.Equal(60, Attr()(1))
        Assert.Equal("60 %", Shown(W.VolumeLabel))
        ' One wheel notch down (delta -120) lowers the volume by 5.
        Mouse(W.VolumeKnob, "MouseWheel", delta:=-120)
        Assert.Equal(55, Attr()(1))
        Assert.Equal("55 %", Shown(W.VolumeLabel))
    End Sub

    <Fact>
    Public Sub BalanceSliderPansTheChannelAndDoubleClickCentresIt()
        Started(5)
        Mouse(W.BalanceSlider, "MouseDown", 90)
        Mouse(W.BalanceSlider, "MouseMove", 100)
        Dim pan = Player.OnUi(Function() W.BalanceSlider.Value)
        ' The pan reached depends on the slider's width, so only a range is asserted. The channel
        ' pan and the tooltip text must both equal the slider's value.
        Assert.InRange(pan, 60, 90)
        Assert.Equal(pan, Attr()(2))
        Assert.Equal("Balance : " & pan, Player.OnUi(Function() W.TooltipHelper.GetToolTip(W.BalanceSlider)))
        Assert.True(Player.OnUi(Function() W.TooltipHelper.InitialDelay) > 0)
        ' The double-click must centre the balance at 0, on the channel and in the tooltip.
        DoubleClick(W.BalanceSlider, 100)
        Assert.Equal(0, Player.OnUi(Function() W.BalanceSlider.Value))
        Assert.Equal(0, Attr()(2))
        Assert.Equal("Balance : 0", Player.OnUi(Function() W.TooltipHelper.GetToolTip(W.BalanceSlider)))
    End Sub

    <Fact>
    Public Sub FrequencySliderAndKeepBoxesSetRateAndTempo()
        Started(10)
        Mouse(W.FrequencySlider, "MouseMove", 200) ' +50 %
        ' 66150 is 44100 × 1.5, the rate raised by the slider's +50 %.
        Assert.Equal(66150, Attr()(0))
        Click(W.PitchKeepCheckBox)
        Assert.Equal(44100, Attr()(0))
        ' With pitch kept, the rate returns to 44100 but the position still runs at about 1.5
        ' times real time.
        Assert.InRange(Clock(), 1.3, 1.7)
        Click(W.TimeKeepCheckBox)
        ' Checking TimeKeep clears PitchKeep. The rate stays 44100 and playback runs at about real
        ' time.
        Assert.False(Player.OnUi(Function() W.PitchKeepCheckBox.Checked))
        Assert.Equal(44100, Attr()(0))
        Assert.InRange(Clock(), 0.8, 1.2)
        Click(W.TimeKeepCheckBox)
        ' Clearing TimeKeep brings back the raised rate of 66150.
        Assert.Equal(66150, Attr()(0))
        DoubleClick(W.FrequencySlider, 200)
        Assert.Equal(0, Player.OnUi(Function() W.FrequencySlider.Value))
        Assert.Equal(44100, Attr()(0))
        Assert.InRange(Clock(), 0.8, 1.2)
        Mouse(W.FrequencySlider, "MouseMove", 0)
        ' The slider is moved to x 0 first, then the Default menu item must set it back to 0.
        Press(W.FrequencyDefaultItem)
        Assert.Equal(0, Player.OnUi(Function() W.FrequencySlider.Value))
        Dim visible = My.Settings.GP2SettingGeneralDisplayFrequencyBar
        Press(W.FrequencyShowItem)
        Assert.Equal(Not visible, My.Settings.GP2SettingGeneralDisplayFrequencyBar)
        Assert.Equal(Not visible, Player.OnUi(Function() W.FrequencySlider.Visible))
        ' Pressing the item a second time leaves the bar as it was before the test.
        Press(W.FrequencyShowItem)
    End Sub

    <Fact>
    Public Sub ReverseAndSpeakersRestartThePlayingFileWhereItWas()
        ' The speaker count is saved so it can be restored later. FindStringExact gives -1 for an
        ' unknown text, and Math.Max turns that into the first entry.
        Dim speakers = My.Settings.GP2SettingGeneralCustomNbSpeakers
        Started(10)
        Try
            Player.WaitFor(Function() Secs() > 1)
            Dim h = Chan(), at = Secs()
            Click(W.ReversePlayCheckBox)
            Player.WaitFor(Function() Chan() > h AndAlso Active() = 1)
            ' Reversing restarts the file on a new channel, within -0.5 s to +0.2 s of the old
            ' position.
            Assert.InRange(Secs(), at - 0.5, at + 0.2)
            at = Secs()
            Threading.Thread.Sleep(300)
            ' After 300 ms the position has dropped by 0.1 to 0.5 s, so playback runs backwards.
            Assert.InRange(Secs(), at - 0.5, at - 0.1)
            h = Chan()
            Player.OnUi(Sub() W.SpeakerCountBox.SelectedItem = "4")
            Assert.Equal("4", My.Settings.GP2SettingGeneralCustomNbSpeakers)
            Player.WaitFor(Function() Chan() > h AndAlso Active() = 1)
            Assert.True(Un4seen.Bass.Bass.BASS_ChannelGetInfo(Chan()).flags.HasFlag(Un4seen.Bass.BASSStream.BASS_SPEAKER_REAR))
            ' The speaker change restarts the file with rear speakers. The position stays above
            ' 0.1 s and not past the earlier reading, so reverse playback is kept.
            Assert.InRange(Secs(), 0.1, at)
        Finally
            Player.OnUi(Sub()
                            W.ReversePlayCheckBox.Checked = False
                            W.SpeakerCountBox.SelectedIndex = Math.Max(0, W.SpeakerCountBox.FindStringExact(speakers))
                        End Sub)
        End Try
    End Sub

    <Theory>
    <InlineData(True, "Correct")>
    <InlineData(False, "Delete")>
    <InlineData(False, "Lazy")>
    Public Sub AFileThatCannotPlayMarksItsRowAndTheErrorWindowActsOnIt(missing As Boolean, choice As String)
        Dim folder = Player.NewFolder()
        Dim bad = Path.Combine(folder, "bad.mp3"), good = Player.MakeWav(Path.Combine(folder, "good.wav"), 1)
        ' A missing file is never created, while an unreadable one holds only text.
        If Not missing Then File.WriteAllText(bad, "pas du son")
        Load(bad, good)
        Play(0)
        ' Earlier cases of this theory leave hidden error forms in OpenForms (OK only hides the
        ' form, as the last assertion shows), so only a visible one counts.
        Player.WaitFor(Function() Application.OpenForms.OfType(Of Dialogs.ErrorDetailsForm).Any(Function(f) f.Visible))
        Dim form = Player.OnUi(Function() Application.OpenForms.OfType(Of Dialogs.ErrorDetailsForm).First(Function(f) f.Visible))
        Dim c = My.Settings
        ' The row takes the first error colour for a missing file and the second for a corrupt
        ' one.
        Assert.Equal(If(missing, c.GP2SettingAppearancePlaylistColorItemError1, c.GP2SettingAppearancePlaylistColorItemError2), Player.OnUi(Function() W.PlaylistView.Items(0).ForeColor))
        Assert.Contains(If(missing, "introuvable", "corrompu"), Shown(form.DescriptionLabel))
        Assert.Equal(bad, Shown(form.PathTextBox))
        If choice = "Correct" Then Player.WithDialog(Sub() form.BrowseButton.PerformClick(), Player.ChooseFile(form.BrowseFileDialog, good))
        Player.OnUi(Sub()
                        ' The radio button is found by name, so each choice in InlineData must
                        ' match a control called choice & "RadioButton".
                        CType(form.Controls.Find(choice & "RadioButton", True)(0), RadioButton).Checked = True
                        form.OkButton.PerformClick()
                    End Sub)
        ' Correct puts the chosen file in place of the bad path, giving {good, good}. Delete drops
        ' the row, giving {good}. Lazy leaves the list unchanged.
        Assert.Equal(If(choice = "Correct", {good, good}, If(choice = "Delete", {good}, {bad, good})), Player.OnUi(Function() W.PlaylistView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()))
        Player.Kept()
        Assert.False(Player.OnUi(Function() form.Visible))
    End Sub

    <Fact>
    Public Sub ClickingTheTimeSwapsElapsedAndRemaining()
        Started(5)
        ' Waits until one of the two shows remaining time, marked by a leading "-", then notes
        ' which one it is.
        Player.WaitFor(Function() W.TimeDisplay.Text.StartsWith("-") Or W.TimeLabel.Text.StartsWith("-"))
        Dim swapped = Shown(W.TimeDisplay).StartsWith("-")
        For Each target As Control In New Control() {W.TimeDisplay, W.TimeLabel}
            swapped = Not swapped
            Click(target)
            ' After each click, on either control, the two must have traded places: exactly one of
            ' them starts with "-".
            Player.WaitFor(Function() W.TimeDisplay.Text.StartsWith("-") = swapped AndAlso W.TimeLabel.Text.StartsWith("-") <> swapped)
        Next
    End Sub

    <Fact>
    Public Sub TheChosenSoundfontIsKeptAndHandedToAMidiFile()
        Dim folder = Player.NewFolder()
        Dim font = Path.Combine(folder, "banque.sf2"), mid = Path.Combine(folder, "air.mid")
        File.WriteAllText(font, "sf2")
        File.WriteAllBytes(mid, New Byte() {77, 84, 104, 100, 0, 0, 0, 6, 0, 0, 0, 1, 0, 96, 77, 84, 114, 107, 0, 0, 0, 13, 0, 144, 60, 64, 131, 0, 128, 60, 64, 0, 255, 47, 0}) ' one note, 2 s
        Load(mid)
        Dim bank = My.Settings.GP2SettingGeneralDefaultSoundfontBank, dir = My.Settings.GP2SettingGeneralDefaultSoundfontDirectory
        Dim fonts = GetType(Un4seen.Bass.AddOn.Midi.BassMidi).GetField("Fonts", Hidden) ' the stand-in counts the fonts opened
        Try
            ' Choosing the font through SoundfontDialog must store its path in the setting.
            ' Finally restores the bank and folder settings.
            Player.WithDialog(Sub() W.SoundfontItem.PerformClick(), Player.ChooseFile(W.SoundfontDialog, font))
            Assert.Equal(font, My.Settings.GP2SettingGeneralDefaultSoundfontBank)
            Dim before = CInt(fonts.GetValue(Nothing))
            Play(0)
            Playing(0)
            ' Playing the MIDI file must open exactly one more font.
            Assert.Equal(before + 1, CInt(fonts.GetValue(Nothing)))
        Finally
            My.Settings.GP2SettingGeneralDefaultSoundfontBank = bank
            My.Settings.GP2SettingGeneralDefaultSoundfontDirectory = dir
        End Try
    End Sub

    ' Only .gp3/.gp4/.gp5 files are read as Guitar Pro files (each file here holds a GP5 header).
    <Theory>
    <InlineData("tab.gp5", True)>
    <InlineData("tab.gp", False)>
    <InlineData("tab", False)>
    Public Sub AGuitarProFileGivesItsRowTitleArtistAndAlbum(name As String, read As Boolean)
        Dim gp = Path.Combine(Player.NewFolder(), name)
        ' With ISO-8859-1, each character written is a single byte.
        Using f As New BinaryWriter(File.Create(gp), Text.Encoding.GetEncoding("iso-8859-1"))
            ' 24 is the length of the version string that follows, which is padded with NULs to 30
            ' characters.
            f.Write(CByte(24))
            f.Write("FICHIER GUITAR PRO v5.00".PadRight(30, ChrW(0)).ToCharArray())
            For Each s As String In {"Titre GP", "Sous-titre GP", "Artiste GP", "Album GP"}
                ' Each field is written as a 4-byte length plus one, a length byte, then the
                ' characters. "Titre GP" gives 9, then 8, then 8 bytes.
                f.Write(s.Length + 1) : f.Write(CByte(s.Length)) : f.Write(s.ToCharArray())
            Next
        End Using
        Load(gp)
        Dim row = Player.OnUi(Function() W.PlaylistView.Items(0).SubItems(1).Text)
        For Each tag As String In {"<TITLE>Titre GP", "<ARTIST>Artiste GP", "<ALBUM>Album GP"}
            Dim i = tag.IndexOf(">") + 1
            ' Splitting at ">" gives the marker, such as "<TITLE>", and the text, "Titre GP". The
            ' text must appear in the row exactly when the file was read and the display mask
            ' contains that marker.
            Assert.Equal(read AndAlso My.Settings.GP2SettingPlaylistDisplayMask.Contains(tag.Substring(0, i)), row.Contains(tag.Substring(i)))
        Next
    End Sub
End Class
