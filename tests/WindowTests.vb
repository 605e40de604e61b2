' Input that no public call gives: a protected On… raiser, and a left-button drag (Control.MouseButtons
' reads the button state that Mono's X11 driver keeps).
Friend Module Gestures
    ''' <summary>
    ''' Together, these flags reach non-public instance members, such as the menu's popup field and
    ''' its Hide method used further down.
    ''' </summary>
    Friend Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' Presses at (5, 5), moves by dx and dy, and releases there. For example, Drag(c, 30, 20)
    ''' moves to (35, 25).
    ''' </summary>
    Friend Sub Drag(ByVal c As Control, ByVal dx As Integer, ByVal dy As Integer)
        ' Control.MouseButtons reads this static field of the X11 driver, so setting it stands in
        ' for a real button state.
        Dim state = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("MouseState", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' The left button is held during the down and move events, so a handler that checks
        ' Control.MouseButtons sees a drag in progress.
        state.SetValue(Nothing, MouseButtons.Left)
        Player.Raise(c, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Player.Raise(c, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5 + dx, 5 + dy, 0))
        ' The field is cleared before the up event, so code that runs on release sees no button
        ' held.
        state.SetValue(Nothing, MouseButtons.None)
        Player.Raise(c, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5 + dx, 5 + dy, 0))
    End Sub
End Module

Public Class WindowTests

    <Fact>
    Public Sub TransparencyItemsSetTheOpacityAndKeepIt()
        Dim w = Player.Window, before = My.Settings.GP2SettingGeneralOpacity
        For Each item As MenuItem In w.TransparencyItem.MenuItems
            Player.OnUi(Sub() item.PerformClick())
            ' The first word of the item text is read as a percent, so a text that starts with 80
            ' gives 0.8.
            Dim percent = CInt(item.Text.Split(" "c)(0)) / 100
            Assert.Equal({percent, percent}, {Player.OnUi(Function() w.Opacity), My.Settings.GP2SettingGeneralOpacity})
        Next
        ' The window and the setting are restored to their earlier value because later tests use
        ' the same window.
        Player.OnUi(Sub() w.Opacity = before)
        My.Settings.GP2SettingGeneralOpacity = before
    End Sub

    <Fact>
    Public Sub AlwaysOnTopIsKeptTopEdgeAndCentringOnTheOtherScreen()
        Dim w = Player.Window, onTop = Player.OnUi(Function() w.TopMost)
        ' Clicking twice, first to the opposite state and then back, leaves the window as it
        ' started.
        For Each expected As Boolean In {Not onTop, onTop}
            Player.OnUi(Sub() w.AlwaysOnTopItem.PerformClick())
            Assert.Equal({expected, expected, expected}, Player.OnUi(Function() {w.TopMost, w.AlwaysOnTopItem.Checked, My.Settings.GP2SettingGeneralAlwaysOnTop}))
        Next
        Player.OnUi(Sub() w.MiniToUpItem.PerformClick())
        Assert.Equal(0, Player.OnUi(Function() w.Top))
        ' Centred on the other screen (on the only one under xvfb-run), then back by a double-click on the title.
        Dim before = Player.OnUi(Function() Screen.FromControl(w).Bounds)
        ' The second action must bring the window back onto a screen different from the one the
        ' first action chose.
        For Each act As Action In {Sub() w.ChangeScreenItem.PerformClick(), Sub() Player.Raise(w.TitleLabel, "DoubleClick", EventArgs.Empty)}
            Player.OnUi(act)
            Dim b = Player.OnUi(Function() w.Bounds), s = Player.OnUi(Function() Screen.FromControl(w))
            ' The window should be centred in the working area. For example, a 1024 by 768 area at
            ' the origin with a 300 by 200 window gives (362, 284).
            Assert.Equal(New Point(s.WorkingArea.Left + CInt((s.WorkingArea.Width - b.Width) / 2), s.WorkingArea.Top + CInt((s.WorkingArea.Height - b.Height) / 2)), b.Location)
            ' With a single screen, the screen stays the same. With several screens, each action
            ' must change it.
            Assert.Equal(Screen.AllScreens.Length = 1, s.Bounds = before)
            before = s.Bounds
        Next
    End Sub

    <Fact>
    Public Sub MinimizeHidesToTheTrayAndQuitStopsFreesTheEngineAndSaves()
        Dim w = Player.Window
        Player.OnUi(Sub() Player.Click(w.MinimizeButton))
        Assert.Equal({False, True}, Player.OnUi(Function() {w.Visible, w.TrayIcon.Visible}))
        Player.OnUi(Sub() Player.Raise(w.TrayIcon, "DoubleClick", EventArgs.Empty))
        Assert.Equal({True, False}, Player.OnUi(Function() {w.Visible, w.TrayIcon.Visible}))
        ' Quitting ends a program: one started apart, playing, its settings (under the domain's name) at their defaults.
        Dim configs = Function() Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories).Where(Function(f) f.Contains("started_")).ToArray()
        ' Old config files of started domains are deleted first, so that Single finds only the one
        ' this run writes.
        Array.ForEach(configs(), AddressOf File.Delete)
        ' The playlist starts empty, and a 30-second file is passed as the argument, so it is
        ' still playing when the program quits.
        Started.Start("", Player.MakeWav(Path.Combine(Player.NewFolder(), "q.wav"), 30))
        Started.Domain.DoCallBack(AddressOf PlayAndQuit)
        ' The program thread must end within 10 seconds of the quit, otherwise Join returns False.
        Assert.True(Started.Main.Join(10000))
        Started.Domain.DoCallBack(AddressOf CountChannels)
        Assert.Equal(0, Started.Domain.GetData("channels"))
        Dim config = File.ReadAllText(configs().Single())
        ' The config saved on quit must hold the 0.9 opacity chosen just before quitting, and a
        ' colour value.
        Assert.Matches("GeneralOpacity"".*\s*<value>0.9<", config)
        Assert.Matches("GeneralColorBack1"".*\s*<value>\w", config)
    End Sub

    Private Shared Sub PlayAndQuit()
        Dim w = Started.Window()
        w.Invoke(Sub() Player.Click(w.PlayButton))
        ' An enabled title timer is taken as the sign that playback has begun.
        Started.WaitFor(Function() CBool(w.Invoke(Function() w.TitleTimer.Enabled)))
        ' The file path is kept as domain data so that CountChannels, run later in the same
        ' domain, can open the same file again.
        AppDomain.CurrentDomain.SetData("file", w.CurrentFilePath)
        w.Invoke(Sub() w.Transparency90Item.PerformClick())
        w.Invoke(Sub() w.QuitButton.PerformClick())
    End Sub

    ''' <summary>After the quit: how many of the channels opened until then the engine holds.</summary>
    Private Shared Sub CountChannels()
        ' A fresh stream is opened, and its handle serves as an upper bound.
        Dim last = Un4seen.Bass.Bass.BASS_StreamCreateFile(CStr(AppDomain.CurrentDomain.GetData("file")), 0, 0, 0)
        ' Each handle from 1 up to the one before the fresh stream is counted if the engine still
        ' reports a length for it. A negative length means the handle is no longer held.
        AppDomain.CurrentDomain.SetData("channels", Enumerable.Range(1, last - 1).Count(Function(h) Un4seen.Bass.Bass.BASS_ChannelGetLength(h) >= 0))
    End Sub

    <Fact>
    Public Sub DragMovesResizeCornerResizesPlaylistButtonShowsAndHides()
        Dim w = Player.Window
        ' A known starting point makes the expected result exact: 200 + 30 and 200 + 20.
        Player.OnUi(Sub() w.Location = New Point(200, 200))
        Player.OnUi(Sub() Gestures.Drag(w.TitleLabel, 30, 20))
        Assert.Equal(New Point(230, 220), Player.OnUi(Function() w.Location))
        Dim size = Player.OnUi(Function() w.Size)
        Player.OnUi(Sub() Gestures.Drag(w.ResizeLabel, 30, 20))
        Assert.Equal(size + New Size(30, 20), Player.OnUi(Function() w.Size))
        ' The size is restored so the playlist heights below are measured from it.
        Player.OnUi(Sub() w.Size = size)
        Dim panel = Player.OnUi(Function() w.PlaylistBackPanel.Height)
        For Each shown As Boolean In {False, True}
            Player.OnUi(Sub() Player.Click(w.PlaylistButton))
            ' The first click hides the panel and the window loses its height. For example, 500
            ' minus 300 gives 200. The second click shows the panel and the height returns to 500.
            Assert.Equal(Tuple.Create(shown, size.Height - If(shown, 0, panel)), Player.OnUi(Function() Tuple.Create(w.PlaylistBackPanel.Visible, w.Height)))
        Next
    End Sub

    ' Released by a handle within 35 px of an edge (top, bottom, left, right; its right edge left of the
    ' screen; its left edge a screen's width left), the window snaps to that edge.
    <Theory>
    <InlineData("TitleBand", 0, 20, 1)>
    <InlineData("AppTitleLabel", 0, 35, 35)>
    <InlineData("TimeLabel", 1, 20, 0)>
    <InlineData("TitleLabel", 2, 34, 1)>
    <InlineData("TitleBand", 3, 20, 0)>
    <InlineData("AppTitleLabel", 4, -10, 0)>
    <InlineData("TimeLabel", 5, 20, 0)>
    Public Sub ReleasingSnapsTheWindowToTheScreenEdges(ByVal handle As String, ByVal edge As Integer, ByVal distance As Integer, ByVal snapped As Integer)
        Dim w = Player.Window
        Dim s = Screen.PrimaryScreen.Bounds, b = Player.OnUi(Function() w.Bounds)
        ' These are the centre coordinates on the primary screen, used for the axis that the edge
        ' under test does not involve.
        Dim x = (s.Width - b.Width) \ 2, y = (s.Height - b.Height) \ 2
        ' The edge index selects the start point. For example, edge 4 at -10 puts the window's
        ' right edge at -10, and edge 5 puts its left edge at the distance minus the screen width.
        Dim at = {New Point(x, distance), New Point(x, s.Height - b.Height - distance), New Point(distance, y), New Point(s.Width - b.Width - distance, y), New Point(distance - b.Width, y), New Point(distance - s.Width, y)}
        Player.OnUi(Sub() w.Location = at(edge))
        ' A drag of zero only presses and releases, so any movement comes from the snap on
        ' release. Find searches nested controls by name.
        Player.OnUi(Sub() Gestures.Drag(w.Controls.Find(handle, True)(0), 0, 0))
        b = Player.OnUi(Function() w.Bounds)
        ' The measurement for the same index is the distance left to that edge. For example, edge
        ' 1 measures the screen height minus the window bottom.
        Assert.Equal(snapped, {b.Top, s.Height - b.Bottom, b.Left, s.Width - b.Right, b.Right, b.Left + s.Width}(edge))
        Player.OnUi(Sub() w.Location = New Point(x, y))
    End Sub

    <Fact>
    Public Sub KeysThroughTheHookPlayPauseSkipStopAndSetTheVolume()
        Dim folder = Player.NewFolder()
        Dim a = Player.MakeWav(Path.Combine(folder, "a.wav"), 30), b = Player.MakeWav(Path.Combine(folder, "b.wav"), 30)
        Dim w = DialogTests.Add(a, b)
        ' A key the application receives passes its message filters, the hook among them.
        Dim press = Sub(key As Keys) Player.OnUi(Sub() Application.FilterMessage(Message.Create(w.Handle, &H100, New IntPtr(CInt(key)), IntPtr.Zero)))
        ' Each entry gives a key, the file expected to be current afterwards, and whether the
        ' title timer should be running.
        For Each k In {Tuple.Create(Keys.Play, a, True), Tuple.Create(Keys.Pause, a, False), Tuple.Create(Keys.Play, a, True),
                Tuple.Create(Keys.MediaNextTrack, b, True), Tuple.Create(Keys.MediaPreviousTrack, a, True), Tuple.Create(Keys.MediaStop, a, False)}
            press(k.Item1)
            Player.WaitFor(Function() w.CurrentFilePath = k.Item2 AndAlso w.TitleTimer.Enabled = k.Item3)
        Next
        Dim volume = Player.OnUi(Function() w.VolumeKnob.Value)
        Player.OnUi(Sub() w.Focus())
        ' Subtract should lower the knob by 5, and VolumeUp should raise it back.
        press(Keys.Subtract)
        Assert.Equal(volume - 5, Player.OnUi(Function() w.VolumeKnob.Value))
        press(Keys.VolumeUp)
        Assert.Equal(volume, Player.OnUi(Function() w.VolumeKnob.Value))
    End Sub

    <Fact>
    Public Sub MenuButtonOpensTheMainMenuAtTheButton()
        Dim w = Player.Window
        ' Mono keeps a shown context menu in a loop of its own until it is hidden.
        w.BeginInvoke(New Action(Sub() Player.Click(w.MenuButton)))
        ' While a menu is shown, this non-public field holds its popup control.
        Dim popup = GetType(Menu).GetField("Wnd", Gestures.Hidden)
        Player.WaitFor(Function() popup.GetValue(w.MainMenu) IsNot Nothing)
        ' The popup should open at the bottom-left corner of the button, in screen coordinates.
        Assert.Equal(Player.OnUi(Function() w.MenuButton.PointToScreen(New Point(0, w.MenuButton.Height))), Player.OnUi(Function() CType(popup.GetValue(w.MainMenu), Control).Location))
        ' Hiding the menu ends its loop, so the UI thread is free for later tests.
        Player.OnUi(Sub() GetType(ContextMenu).GetMethod("Hide", Gestures.Hidden).Invoke(w.MainMenu, Nothing))
    End Sub

    <Fact>
    Public Sub InvokeChangeMainScreenShowsTheTextOnThePlayersScreen()
        Dim w = Player.Window
        ' The text is sent through the shared method on the class from the test thread, not on the
        ' UI thread, and the wait checks that it reaches the open window.
        Dialogs.MainWindow.InvokeChangeMainScreen("Message de test")
        Player.WaitFor(Function() w.TagDisplay.Text = "Message de test")
    End Sub
End Class
