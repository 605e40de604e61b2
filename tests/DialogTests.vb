''' <summary>
''' Drives the main window's secondary dialogs (the folder scan, the file check, the options pages,
''' the about box, the effects list and the track window) through their own buttons and fields, as a
''' user would. Every read or change of a control goes through Player.OnUi. Results that arrive
''' later, such as rows added by w.Worker or a file written after a link click, are awaited with
''' Player.WaitFor. Add resets the shared player and puts rows straight into the playlist view, Rows
''' reads their first column back, and Opened finds the dialog a click has just shown. Modal message
''' boxes and file or folder pickers are answered inside Player.WithDialog by a handler passed with
''' the click that shows them.
''' </summary>
Public Class DialogTests

    Private Shared Function Rows() As String()
        ' Each row's Text is its first column, which Add fills with the full path, so this returns
        ' the paths in view order.
        Return Player.OnUi(Function() Player.Window.PlaylistView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
    End Function

    ''' <summary>The playlist made of these rows, the first selected.</summary>
    Friend Shared Function Add(ByVal ParamArray files() As String) As Dialogs.MainWindow
        ' The reset comes first so the rows added here are the whole playlist. The items go
        ' straight into the view, without the add worker that PlaybackTests.Load runs.
        Player.Reset()
        Dim w = Player.Window
        ' Each file gives one row: the full path, then its bare name as the second column. For
        ' example, dir\bon.wav becomes {"dir\bon.wav", "bon.wav"}.
        Player.OnUi(Sub() w.PlaylistView.Items.AddRange(files.Select(Function(f) New ListViewItem({f, Path.GetFileName(f)})).ToArray()))
        ' Commands that act on the selection, such as InfosDetailsItem in the track window test,
        ' need a selected row. files must hold at least one path, or Items(0) throws.
        Player.OnUi(Sub() w.PlaylistView.Items(0).Selected = True)
        Return w
    End Function

    Private Shared Function Opened(Of T As Form)() As T
        ' Last throws when no form of type T is open, so callers click the command that shows the
        ' dialog first.
        Return Player.OnUi(Function() Application.OpenForms.OfType(Of T).Last())
    End Function

    <Fact>
    Public Sub FolderScanAddsTheMatchingFilesKeptOpenOrClosing()
        ' The assertion at the end compares the whole playlist with expected, so the test has to
        ' start from an empty one.
        Player.Reset()
        ' The sous subfolder lets the two runs differ: c.wav inside it is found by the *.wav scan
        ' with subfolders, while d.mp3 inside it is missed by the *.mp3 scan of this folder only.
        Dim w = Player.Window, folder = Player.NewFolder(), inner = Path.Combine(folder, "sous")
        Directory.CreateDirectory(inner)
        For Each f In {Path.Combine(folder, "b.mp3"), Path.Combine(inner, "d.mp3")}
            File.Copy(Path.Combine(Player.Data, "song.mp3"), f)
        Next
        File.WriteAllText(Path.Combine(folder, "e.txt"), "")
        ' Expected rows, written in the sorted order the assertion compares against: a.wav and
        ' sous\c.wav from the *.wav run and b.mp3 from the *.mp3 run. e.txt matches neither
        ' pattern, so it never appears.
        Dim expected = {Player.MakeWav(Path.Combine(folder, "a.wav"), 1), Path.Combine(folder, "b.mp3"), Player.MakeWav(Path.Combine(inner, "c.wav"), 1)}
        Player.OnUi(Sub() w.AddDirectoryItem.PerformClick())
        Dim scan = Opened(Of Dialogs.FolderScanForm)()
        Dim texts As New List(Of String)
        Player.WithDialog(Sub() scan.OkButton.PerformClick(), Player.ReadMessage(texts)) ' no folder chosen yet
        Assert.Equal({"Le dossier est introuvable."}, texts)
        ' A refused OK must leave the dialog showing and add nothing.
        Assert.True(Player.OnUi(Function() scan.Visible AndAlso w.PlaylistView.Items.Count = 0))
        scan.FolderBrowser.SelectedPath = folder
        ' SelectedPath is set before Browse, and the picker is accepted unchanged, so the scan
        ' works on the new folder.
        Player.WithDialog(Sub() scan.BrowseButton.PerformClick(), Sub(d) d.AcceptButton.PerformClick())
        ' Predefined "*.wav" with subfolders, kept open; at once custom "*.mp3", this folder only, closing.
        Dim keptOpen = Player.OnUi(Function()
            With scan
                .PatternComboBox.SelectedItem = "*.wav"
                .KeepOpenCheckBox.Checked = True
                .OkButton.PerformClick()
                ' Visible is read between the two OK clicks: with KeepOpen checked, the first run
                ' must leave the dialog up.
                Dim open = .Visible
                .CustomPatternRadio.Checked = True
                .CustomPatternTextBox.Text = "*.mp3"
                .IncludeSubdirsCheckBox.Checked = False
                ' With KeepOpen cleared, this OK closes and disposes the form, which the last
                ' assertion checks through IsDisposed.
                .KeepOpenCheckBox.Checked = False
                .OkButton.PerformClick()
                Return open
            End With
        End Function)
        ' Adding runs on w.Worker, so rows are compared only once it is idle.
        Player.WaitFor(Function() Not w.Worker.IsBusy)
        ' The rows are sorted first because the order in which the scans append files is not part
        ' of what is checked.
        Assert.Equal(expected, Rows().OrderBy(Function(r) r))
        Assert.True(keptOpen AndAlso scan.IsDisposed)
    End Sub

    <Fact>
    Public Sub FileCheckListsMissingAndUnreadableFiltersAndDeletesTheChecked()
        Dim folder = Player.NewFolder()
        ' There are three cases: a valid wav, a file whose text content cannot be decoded, and a
        ' path that is never created.
        Dim good = Player.MakeWav(Path.Combine(folder, "bon.wav"), 1), bad = Path.Combine(folder, "illisible.mp3")
        File.WriteAllText(bad, "pas du son")
        Dim w = Add(good, bad, Path.Combine(folder, "absent.wav"))
        Player.OnUi(Sub() w.SearchOptionsItem.PerformClick())
        Dim check = Opened(Of Dialogs.FileCheckForm)()
        Player.OnUi(Sub() check.SearchButton.PerformClick())
        ' Joins the code in cell 2 of each visible grid row, in grid order. The readable wav gives
        ' no visible row, so at most two codes appear.
        Dim shown = Function() Player.OnUi(Function() String.Join(",", check.FileListGrid.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) r.Cells(2).Value)))
        Assert.Equal("FILENOTLOADED,FILENOTFOUND", shown())
        ' Each filter is paired with what it must leave visible: NotFound only the missing file,
        ' Incompatible only the unreadable one, None nothing (an empty join), All both. The loop
        ' ends on All so the delete below sees both rows.
        For Each k In {Tuple.Create(check.NotFoundRadioButton, "FILENOTFOUND"), Tuple.Create(check.IncompatibleRadioButton, "FILENOTLOADED"),
                Tuple.Create(check.NoneRadioButton, ""), Tuple.Create(check.AllRadioButton, "FILENOTLOADED,FILENOTFOUND")}
            Player.OnUi(Sub() k.Item1.PerformClick())
            Assert.Equal(k.Item2, shown())
        Next
        Player.OnUi(Sub()
            ' Unchecking row 0, the unreadable file, in cell 0 leaves only the missing file
            ' checked. Delete therefore removes just that path from the playlist.
            check.FileListGrid.Rows(0).Cells(0).Value = False
            check.DeleteButton.PerformClick()
        End Sub)
        Assert.Equal({good, bad}, Rows())
        Player.Kept()
        ' After the delete the grid keeps only the row that was unchecked.
        Assert.Equal("FILENOTLOADED", shown())
        Player.OnUi(Sub() check.CloseButton.PerformClick())
    End Sub

    <Fact>
    Public Sub OptionsPagesShowTheSettingsApplySavesCancelLeavesOkSavesAndCloses()
        ' before holds the opacity setting so the last step can write it back through OK.
        Dim w = Player.Window, before = My.Settings.GP2SettingGeneralOpacity
        Dim open = Function()
            Player.OnUi(Sub() w.OptionsMenuItem.PerformClick())
            Dim o = Opened(Of Dialogs.OptionsForm)()
            ' Nodes(0).Nodes(1) is the second page under the root, "Général" in the list asserted
            ' below, where Opacity is shown.
            Player.OnUi(Sub() o.OptionsTreeView.SelectedNode = o.OptionsTreeView.Nodes(0).Nodes(1))
            Return o
        End Function
        ' A row of the page's property grid edited as the grid does, then a button.
        Dim edit = Sub(o As Dialogs.OptionsForm, value As Double, b As Button)
            ' The value goes through TypeDescriptor, the route a PropertyGrid row uses. The
            ' assertion that follows shows the setting changes at once, before any button is
            ' pressed.
            Player.OnUi(Sub() ComponentModel.TypeDescriptor.GetProperties(o.OptionsPropertyGrid.SelectedObject)("Opacity").SetValue(o.OptionsPropertyGrid.SelectedObject, value))
            Assert.Equal(value, My.Settings.GP2SettingGeneralOpacity)
            Player.OnUi(Sub() b.PerformClick())
        End Sub
        Dim options = open()
        ' Five pages sit under the root, and the first of them has seven sub-pages.
        Assert.Equal({"Apparence", "Général", "Playlist", "Lecture", "Types de fichiers"}, Player.OnUi(Function() options.OptionsTreeView.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
        Assert.Equal(7, Player.OnUi(Function() options.OptionsTreeView.Nodes(0).Nodes(0).Nodes.Count))
        ' The grid's object is a PropertyContainer.PropertyTable, indexed by property name, and it
        ' starts on the stored value.
        Assert.Equal(before, Player.OnUi(Function() CType(options.OptionsPropertyGrid.SelectedObject, PropertyContainer.PropertyTable)("Opacity")))
        edit(options, 0.5, options.ApplyButton)
        ' 0.7 is already live in the setting when Cancel is clicked. The next assertion shows
        ' Cancel falls back to 0.5, the last value Apply saved.
        edit(options, 0.7, options.CancelButton)
        Assert.Equal(0.5, My.Settings.GP2SettingGeneralOpacity) ' reloaded as Apply saved it
        options = open()
        edit(options, before, options.OkButton)
        ' Reload rereads the stored settings, so the assertion proves OK saved the value rather
        ' than only setting it in memory.
        My.Settings.Reload()
        Assert.Equal(before, My.Settings.GP2SettingGeneralOpacity)
        Assert.True(options.IsDisposed)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionHandsItsLinkToTheDesktopMovesAndCloses()
        ' The link's effect is observed through the file named by DESKTOP_LOG: the test waits for
        ' that file to appear with the link's target.
        Dim w = Player.Window, log = Path.Combine(Player.NewFolder(), "desktop.log")
        Environment.SetEnvironmentVariable("DESKTOP_LOG", log)
        ' LinkClicked is raised with the label's first link instead of a real mouse click.
        Player.OnUi(Sub() Player.Raise(w.AboutLink, "LinkClicked", New LinkLabelLinkClickedEventArgs(w.AboutLink.Links(0))))
        Dim about = Opened(Of Dialogs.AboutForm)()
        ' The version label must be "Version : " followed only by digits and dots.
        Assert.Matches("^Version : [0-9.]+$", Player.OnUi(Function() about.VersionLabel.Text))
        ' Single also checks that the panel holds exactly one LinkLabel.
        Dim link = about.AboutPanel.Controls.OfType(Of LinkLabel).Single()
        Player.OnUi(Sub() Player.Raise(link, "LinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0))))
        Player.WaitFor(Function() File.Exists(log) AndAlso File.ReadAllText(log).StartsWith("http://www."))
        Dim at = Player.OnUi(Function() about.Location)
        Player.OnUi(Sub() Gestures.Drag(about.AboutTitleLabel, 15, 10))
        ' Dragging the title label by (15, 10) must move the whole form by that same offset.
        Assert.Equal(at + New Size(15, 10), Player.OnUi(Function() about.Location))
        Player.OnUi(Sub() about.QuitButton.PerformClick())
        Assert.True(about.IsDisposed)
    End Sub

    <Fact>
    Public Sub FxOpensThePluginListOnThePlayingChannelAndBringsItBack()
        ' A 30-second file keeps playback going while the list is opened, closed and opened again.
        Dim w = Add(Player.MakeWav(Path.Combine(Player.NewFolder(), "fx.wav"), 30))
        Player.OnUi(Sub() Player.Click(w.PlayButton))
        Player.WaitFor(Function() w.TitleTimer.Enabled)
        Player.OnUi(Sub() w.FxButton.PerformClick())
        Dim list = w.EqualizerForm
        Assert.True(Player.OnUi(Function() list.Visible))
        ' The list's Channel must be a channel that is playing at this moment.
        Assert.Equal(Un4seen.Bass.BASSActive.BASS_ACTIVE_PLAYING, Un4seen.Bass.Bass.BASS_ChannelIsActive(list.Channel))
        Player.OnUi(Sub() list.Close())
        Assert.False(Player.OnUi(Function() list.Visible))
        Player.OnUi(Sub() w.FxButton.PerformClick())
        ' Close only hides the list: the second Fx click shows the very same instance again.
        Assert.True(Player.OnUi(Function() list.Visible AndAlso w.EqualizerForm Is list))
        Player.OnUi(Sub() list.Close())
        ' Reset runs at the end because the 30-second file is still playing at this point.
        Player.Reset()
    End Sub

    <Fact>
    Public Sub TrackWindowPlaysTheFileAndItsMenusAnswer()
        Dim file = Player.MakeWav(Path.Combine(Player.NewFolder(), "piste.wav"), 1)
        Dim w = Add(file)
        Player.OnUi(Sub() w.InfosDetailsItem.PerformClick())
        Dim track = Opened(Of Dialogs.MainForm)()
        ' The window title is "Lecteur - " plus the path, the video player's URL is that path, and
        ' the playback menu reads "&Lecture : en cours".
        Assert.Equal({"Lecteur - " & file, file, "&Lecture : en cours"}, Player.OnUi(Function() {track.Text, track.VideoPlayer.URL, track.PlaybackMenuItem.Text}))
        Dim texts As New List(Of String)
        ' Help and About each show a message box. ReadMessage appends their texts in click order,
        ' so texts(0) comes from Help and texts(1) from About.
        Player.WithDialog(Sub() track.HelpMenuItem.PerformClick(), Player.ReadMessage(texts))
        Player.WithDialog(Sub() track.AboutMenuItem.PerformClick(), Player.ReadMessage(texts))
        Assert.Contains("titre", texts(0))
        Assert.Contains("v1.0.1", texts(1))
        Player.OnUi(Sub() track.ExitMenuItem.PerformClick())
        Assert.True(track.IsDisposed AndAlso track.VideoPlayer.playState = 1)
    End Sub
End Class
