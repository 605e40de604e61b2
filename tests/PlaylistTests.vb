''' <summary>
''' Tests the main window's playlist through the Player helper, on one window shared by every test.
''' Most tests call Player.Reset first so rows left by earlier tests do not leak in. They then add
''' files by a drop or through the answered file dialog, and act through clicks or raised events on
''' the window thread. Finally they check the rows, the saved load.m3u or the settings. Tests that
''' change My.Settings put the old values back in a Finally block, so later tests still see the
''' original mask and separator.
''' </summary>
Public Class PlaylistTests
    ''' <summary>
    ''' Reading Player.Window opens the window on first use and waits until its loading ends; each
    ''' test instance gets that same window.
    ''' </summary>
    Private ReadOnly w As Dialogs.MainWindow = Player.Window

    ''' <summary>
    ''' Column 0 holds the file path, which the tests compare with paths; column 1 holds the text
    ''' built from the display mask.
    ''' </summary>
    Private Function Rows(Optional ByVal column As Integer = 0) As String()
        Return Player.OnUi(Function() w.PlaylistView.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(column).Text).ToArray())
    End Function

    ''' <summary>
    ''' Only the drop handler runs, with no DragEnter before it; Raise moves the call to the window
    ''' thread when the target needs it.
    ''' </summary>
    Private Sub Drop(ByVal target As Control, ByVal ParamArray paths As String())
        Player.Raise(target, "DragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
    End Sub

    ''' <summary>A fresh folder with WAV files of the given names; their paths.</summary>
    Private Function Wavs(ByVal ParamArray names As String()) As String()
        ' A new folder on each call keeps the same names used by different tests from colliding;
        ' each file is 0.2 s long.
        Dim folder As String = Player.NewFolder()
        Return names.Select(Function(n) Player.MakeWav(Path.Combine(folder, n), 0.2)).ToArray()
    End Function

    ''' <summary>
    ''' Clearing first leaves only the given rows selected; indexes follow the current row order.
    ''' </summary>
    Private Sub SelectRows(ByVal ParamArray indexes As Integer())
        Player.OnUi(Sub()
                        w.PlaylistView.SelectedItems.Clear()
                        For Each i As Integer In indexes : w.PlaylistView.Items(i).Selected = True : Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub BrowseAddsTheChosenFilesAsRowsAndSavesThePlaylist()
        Player.Reset()
        Dim folder As String = Player.NewFolder()
        Dim wav As String = Player.MakeWav(Path.Combine(folder, "un.wav"), 1)
        File.Copy(Path.Combine(Player.Data, "song.mp3"), Path.Combine(folder, "deux.mp3"))
        ' Each path is put in double quotes and separated by a space, as typed when choosing
        ' several files in the name box.
        Player.WithDialog(Sub() Player.Click(w.BrowseButton), Player.ChooseFile(w.FileDialog, """" & Path.Combine(folder, "un.wav") & """ """ & Path.Combine(folder, "deux.mp3") & """"))
        Dim rows As String() = Player.OnUi(Function() w.PlaylistView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
        Assert.Equal(2, rows.Length)
        Assert.Contains(rows, Function(r) r.EndsWith("un.wav"))
        ' The mp3 copied from the data folder carries tags that end up in the display column.
        Assert.Contains(rows, Function(r) r.Contains("Artiste test") AndAlso r.Contains("Chanson test"))
        Assert.Contains(wav, Saved())
    End Sub

    <Fact>
    Public Sub DroppedFoldersAreSearchedWithTheirSubfolders()
        Dim folder As String = Player.NewFolder()
        Dim files As String() = {Player.MakeWav(Path.Combine(folder, "a.wav"), 0.2), Player.MakeWav(Path.Combine(Directory.CreateDirectory(Path.Combine(folder, "sub")).FullName, "b.wav"), 0.2)}
        File.WriteAllText(Path.Combine(folder, "c.txt"), "")
        ' The same drop is checked on the list and on the window itself, with a Reset before each
        ' run.
        For Each target As Control In New Control() {w.PlaylistView, w}
            Player.Reset()
            Drop(target, folder)
            ' Sorting makes the check about which files were found, not their order; files is
            ' already sorted because "a.wav" sorts before "sub". c.txt must not appear.
            Assert.Equal(files, Rows().OrderBy(Function(r) r))
            Player.Kept()
        Next
    End Sub

    <Fact>
    Public Sub SaveWritesTheRowsPathsThatBrowseLoadsBack()
        Player.Reset()
        Dim files As String() = Wavs("a.wav", "b.wav")
        Drop(w.PlaylistView, files)
        Dim m3u As String = Path.Combine(Path.GetDirectoryName(files(0)), "liste.m3u")
        Player.WithDialog(Sub() w.PlaylistSaveButton.PerformClick(), Player.ChooseFile(w.SavePlaylistDialog, m3u))
        ' The first line is skipped as the header, so the rest must be the row paths in order.
        Assert.Equal(files, File.ReadAllLines(m3u).Skip(1))
        Player.Reset()
        ' After the Reset, loading the saved m3u back must give the same rows.
        Player.WithDialog(Sub() Player.Click(w.BrowseButton), Player.ChooseFile(w.FileDialog, m3u))
        Assert.Equal(files, Rows())
    End Sub

    <Theory>
    <InlineData("us-ascii")>
    <InlineData("utf-16")>
    <InlineData("utf-16BE")>
    <InlineData("utf-32")>
    Public Sub M3uSkipsCommentsAndBlankLinesAndResolvesRelativeEntries(ByVal encoding As String)
        Player.Reset()
        Dim files As String() = Wavs("a.wav", "b.wav")
        Dim m3u As String = Path.Combine(Path.GetDirectoryName(files(0)), "liste.m3u")
        ' Lines: header, empty, a comment with a leading space, relative "a.wav", spaces only,
        ' then an absolute path. Only two rows should come out, with "a.wav" taken from the m3u's
        ' own folder.
        File.WriteAllText(m3u, "#EXTM3U" & vbCrLf & vbCrLf & " # commentaire" & vbCrLf & "a.wav" & vbCrLf & "  " & vbCrLf & files(1) & vbCrLf, Text.Encoding.GetEncoding(encoding))
        Drop(w.PlaylistView, m3u)
        Assert.Equal(files, Rows())
    End Sub

    <Fact>
    Public Sub DeleteKeyButtonAndMenusRemoveRowsAndTheSavedPlaylistFollows()
        Player.Reset()
        Dim files As String() = Wavs("a.wav", "b.wav", "c.wav", "d.wav", "e.wav")
        Drop(w.PlaylistView, files)
        SelectRows(0, 1)
        ' a,b,c,d,e with rows 0 and 1 selected: Delete leaves c,d,e.
        Player.Raise(w.PlaylistView, "KeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Equal(files.Skip(2), Rows())
        Assert.DoesNotContain(files(1), Saved())
        SelectRows(0)
        Player.OnUi(Sub() w.PlaylistDeleteButton.PerformClick())
        SelectRows(1)
        Player.OnUi(Sub() w.DeleteItem.PerformClick())
        ' Then the button removes c (row 0), leaving d,e, and the menu removes e (row 1), leaving
        ' only d.
        Assert.Equal({files(3)}, Rows())
        Assert.DoesNotContain(files(4), Saved())
        Player.OnUi(Sub() w.ClearItem.PerformClick())
        Assert.Empty(Rows())
        ' After each removal, load.m3u must no longer list what was removed.
        Assert.DoesNotContain(files(3), Saved())
    End Sub

    <Fact>
    Public Sub SearchSelectsTheFirstThenTheNextMatchAndTheSearchWindowListsThem()
        Player.Reset()
        Drop(w.PlaylistView, Wavs("rock1.wav", "pop.wav", "rock2.wav"))
        ' The two checks: rock1 (row 0) selected and rock2 (row 2) selected; pop never matches.
        Dim selected As Func(Of Boolean)() = {Function() w.PlaylistView.SelectedIndices.Contains(0), Function() w.PlaylistView.SelectedIndices.Contains(2)}
        ' Upper case text must still match, so the search ignores case.
        Player.OnUi(Sub() w.SearchBox.Text = "ROCK")
        Player.WaitFor(selected(0))
        Player.Raise(w.SearchBox, "KeyDown", New KeyEventArgs(Keys.F3))
        Player.WaitFor(selected(1))
        Player.OnUi(Sub() w.SearchNextButton.PerformClick())
        ' From row 2, the next match wraps round to row 0.
        Player.WaitFor(selected(0))
        ' Enter, given as character 13, also moves to the next match.
        Player.Raise(w.SearchBox, "KeyPress", New KeyPressEventArgs(ChrW(13)))
        Player.WaitFor(selected(1))
        Player.OnUi(Sub() w.PlaylistSearchButton.PerformClick())
        ' Single fails if no search window or more than one is open.
        Dim form As Dialogs.PlaylistSearchForm = Player.OnUi(Function() Application.OpenForms.OfType(Of Dialogs.PlaylistSearchForm).Single())
        Player.OnUi(Sub() form.SearchTextBox.Text = "rock")
        Player.WaitFor(Function() form.ResultsListView.Items.Count = 2)
        Player.OnUi(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub OptionsValidateRebuildsTheRowsAndKeepsMaskAndSeparator()
        Player.Reset()
        Dim song As String = Path.Combine(Player.NewFolder(), "s.mp3")
        File.Copy(Path.Combine(Player.Data, "song.mp3"), song)
        Drop(w.PlaylistView, song)
        ' The old mask and separator are kept so that Finally can restore them through the same
        ' Validate path.
        Dim kept As String() = {My.Settings.GP2SettingPlaylistDisplayMask, My.Settings.GP2SettingPlaylistDisplayMaskSep}
        Dim texts As New List(Of String)
        Try
            Player.OnUi(Sub()
                            w.MaskValueBox.Text = "<ARTIST> <SEP> <TITLE>"
                            w.SeparatorValueBox.Text = "~"
                            w.ValidateItem.PerformClick()
                        End Sub)
            Assert.Equal({"Artiste test ~ Chanson test"}, Rows(1))
            Assert.Equal({"<ARTIST> <SEP> <TITLE>", "~"}, {My.Settings.GP2SettingPlaylistDisplayMask, My.Settings.GP2SettingPlaylistDisplayMaskSep})
            ' The help item opens a message box; its text is read and the box closed.
            Player.WithDialog(Sub() w.MaskHelpItem.PerformClick(), Player.ReadMessage(texts))
            Assert.Contains("<TITLE>", texts(0))
        Finally
            Player.OnUi(Sub()
                            w.MaskValueBox.Text = kept(0)
                            w.SeparatorValueBox.Text = kept(1)
                            w.ValidateItem.PerformClick()
                        End Sub)
        End Try
    End Sub

    ''' <summary>refreshplaylist's rules: tokens, spaces and repeated separators collapsed, the file name without tags, track padding.</summary>
    <Theory>
    <InlineData("<NUM>. <TRACK> <SEP> <ARTIST> <SEP> <ALBUM> <SEP> <TITLE>", "-", "s.mp3", "1. 03 - Artiste test - Album test - Chanson test")>
    <InlineData("<TITLE>    <SEP><SEP>  <SEP> <ARTIST>", "/", "s.mp3", "Chanson test / Artiste test")>
    <InlineData("<TRACK> <SEP> <ARTIST> <SEP> <TITLE>", "|", "a.wav", "00 | a.wav")>
    Public Sub MaskCollapsesSpacesAndSeparatorsFallsBackToTheFileNameAndPadsTheTrack(ByVal mask As String, ByVal separator As String, ByVal name As String, ByVal expected As String)
        ' The WAV gives a fresh folder and the name; for an mp3 name, the tagged data file
        ' overwrites it.
        Dim file As String = Wavs(name)(0)
        If name.EndsWith("mp3") Then IO.File.Copy(Path.Combine(Player.Data, "song.mp3"), file, True)
        Dim kept As String() = {My.Settings.GP2SettingPlaylistDisplayMask, My.Settings.GP2SettingPlaylistDisplayMaskSep}
        ' A free standing ListView with one row, path and empty display text; refreshplaylist runs
        ' on the test thread because this list belongs to no window.
        Dim list As New ListView
        list.Items.Add(New ListViewItem(New String() {file, ""}))
        Try
            My.Settings.GP2SettingPlaylistDisplayMask = mask
            My.Settings.GP2SettingPlaylistDisplayMaskSep = separator
            w.refreshplaylist(list, 0, 0)
        Finally
            My.Settings.GP2SettingPlaylistDisplayMask = kept(0)
            My.Settings.GP2SettingPlaylistDisplayMaskSep = kept(1)
        End Try
        ' The assert runs after Finally, since the list already holds the text built with the
        ' test's mask. In the cases above, track 3 shows as "03", and a run of separators and
        ' spaces shrinks to one separator. An untagged WAV shows track "00" and its file name in
        ' place of the tags.
        Assert.Equal(expected, list.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsTheRowsAndTogglesTheOrder()
        Player.Reset()
        Dim files As String() = Wavs("b.wav", "c.wav", "a.wav")
        Drop(w.PlaylistView, files)
        Try
            ' From rows b,c,a, the first click sorts ascending: a,b,c.
            Player.Raise(w.PlaylistView, "ColumnClick", New ColumnClickEventArgs(0))
            Assert.Equal({files(2), files(0), files(1)}, Rows())
            ' The second click on the same column reverses: c,b,a.
            Player.Raise(w.PlaylistView, "ColumnClick", New ColumnClickEventArgs(0))
            Assert.Equal({files(1), files(0), files(2)}, Rows())
        Finally
            ' Removing the sorter keeps rows added by later tests in drop order.
            Player.OnUi(Sub() w.PlaylistView.ListViewItemSorter = Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub RowTooltipsShowAsChosenAndTheChoicesAreKept()
        Player.Reset()
        Dim song As String = Path.Combine(Player.NewFolder(), "s.mp3")
        File.Copy(Path.Combine(Player.Data, "song.mp3"), song)
        Drop(w.PlaylistView, song)
        Dim shown As New List(Of String)
        ' The handler collects the text of each tooltip drawn, so the test can tell that one
        ' appeared.
        Dim record As DrawToolTipEventHandler = Sub(sender, e) shown.Add(e.ToolTipText)
        AddHandler w.PlaylistTooltip.Draw, record
        Dim item As ListViewItem = Player.OnUi(Function() w.PlaylistView.Items(0))
        ' A point 5 pixels inside the row's corner, so the middle click lands on the row.
        Dim at As Point = Player.OnUi(Function() item.Bounds.Location + New Size(5, 5))
        Dim choices As ToolStripMenuItem() = {w.ShowTooltipOnHoverItem, w.ShowTooltipOnMiddleClickItem}
        Dim settings As Func(Of Boolean)() = {Function() My.Settings.GP2SettingPlaylistDisplayPlaylistItemTooltipHover, Function() My.Settings.GP2SettingPlaylistDisplayPlaylistItemTooltipMiddleClick}
        Dim shows As EventArgs() = {New ListViewItemMouseHoverEventArgs(item), New MouseEventArgs(MouseButtons.Middle, 1, at.X, at.Y, 0)}
        Try
            For c As Integer = 0 To 1
                Dim before As Boolean = settings(c)()
                For Each click As Integer In {1, 2}
                    Dim choice As ToolStripMenuItem = choices(c)
                    Player.OnUi(Sub() choice.PerformClick())
                    ' Each click flips the setting: after the first it is the opposite of before,
                    ' and after the second it is before again. So each choice ends as it started.
                    Assert.Equal(before Xor click = 1, settings(c)())
                    If settings(c)() Then
                        shown.Clear()
                        Player.Raise(w.PlaylistView, If(c = 0, "ItemMouseHover", "MouseDown"), shows(c))
                        ' A shown tooltip must hold both the path and the tag text.
                        Player.WaitFor(Function() shown.Any(Function(t) t.Contains(song) AndAlso t.Contains("Artiste test")))
                    End If
                Next
            Next
        Finally
            RemoveHandler w.PlaylistTooltip.Draw, record
        End Try
    End Sub

    <Fact>
    Public Sub InfosOpenTheTrackWindowHandTheFolderToTheDesktopAndShowTheDebugBox()
        Player.Reset()
        Dim file As String = Player.MakeWav(Path.Combine(Player.NewFolder(), "a.wav"), 2)
        Drop(w.PlaylistView, file)
        SelectRows(0)
        Player.OnUi(Sub() w.InfosDetailsItem.PerformClick())
        ' The details item opens a track window whose title ends with " - " and the path.
        Dim track As Dialogs.MainForm = Player.OnUi(Function() Application.OpenForms.OfType(Of Dialogs.MainForm).Single())
        Assert.EndsWith(" - " & file, Player.OnUi(Function() track.Text))
        Player.OnUi(Sub() track.Close())
        Dim log As String = Path.Combine(Player.NewFolder(), "desktop.log")
        ' Opening the folder runs the desktop command from the stubs folder that Player.Window
        ' puts first on PATH. The test expects the folder and a line feed in the file named by
        ' DESKTOP_LOG, then clears that variable.
        Environment.SetEnvironmentVariable("DESKTOP_LOG", log)
        Try
            Player.OnUi(Sub() w.ExplorerItem.PerformClick())
            Player.WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log) = Path.GetDirectoryName(file) & vbLf)
        Finally
            Environment.SetEnvironmentVariable("DESKTOP_LOG", Nothing)
        End Try
        Dim texts As New List(Of String)
        Player.WithDialog(Sub() w.DebugInfoItem.PerformClick(), Player.ReadMessage(texts))
        ' For the 2 s file at 44100 Hz, 16 bit and stereo, 44100 × 16 × 2 = 1,411,200 bit/s, shown
        ' as 1411 kbps, and the length is 00:00:02.
        Assert.Matches("44100 Hz[\s\S]*1411 kbps[\s\S]*00:00:02", texts(0))
    End Sub

    <Fact>
    Public Sub RowsScrolledIntoViewWithTheScrollBarFollowTheMask()
        Player.Reset()
        Dim kept As String = My.Settings.GP2SettingPlaylistDisplayMask
        Try
            ' The mask is set in My.Settings directly, without Validate, so it takes effect only
            ' where rows get rebuilt.
            My.Settings.GP2SettingPlaylistDisplayMask = "<NUM>"
            Drop(w.PlaylistView, Wavs(Enumerable.Range(1, 60).Select(Function(i) i & ".wav").ToArray()))
            ' Right after the drop, the last of 60 rows still shows its file name and not the
            ' "<NUM>" text.
            Assert.Equal("60.wav", Rows(1).Last())
            ' Mono's ListView scrolls with a scroll bar control of its own.
            Dim bar As ScrollBar = GetType(ListView).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Select(Function(f) f.GetValue(w.PlaylistView)).OfType(Of VScrollBar).Single()
            ' Maximum − LargeChange + 1 is the largest value scrolling can reach, which brings the
            ' last page into view.
            Player.OnUi(Sub() bar.Value = bar.Maximum - bar.LargeChange + 1)
            ' Once scrolled into view, row 60 must be rebuilt with the mask, so it shows "60".
            Player.WaitFor(Function() w.PlaylistView.Items(59).SubItems(1).Text = "60")
        Finally
            My.Settings.GP2SettingPlaylistDisplayMask = kept
        End Try
    End Sub
End Class
