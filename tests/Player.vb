' Test helper: runs the player as the start does (the default instance of Dialogs.MainWindow)
' on one window thread with its message loop, lets the tests act on that thread, answers the
' modal dialogs that an action opens, and makes the media files the tests play.
Friend Module Player

    Private uiThread As Threading.Thread
    Private started As New Threading.ManualResetEvent(False)
    Private mainWindow As Dialogs.MainWindow

    Friend ReadOnly Property Window() As Dialogs.MainWindow
        Get
            If uiThread Is Nothing Then
                Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(Data, "..", "..", "stubs", "desktop")) & ":" & Environment.GetEnvironmentVariable("PATH"))
                Dim failure As Exception = Nothing
                uiThread = New Threading.Thread(Sub()
                                                    Try
                                                        mainWindow = Global.My.MyProject.Forms.MainWindow
                                                    Catch ex As Exception
                                                        failure = ex
                                                    End Try
                                                    started.Set()
                                                    If failure Is Nothing Then Application.Run(mainWindow)
                                                End Sub)
                uiThread.SetApartmentState(Threading.ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
                started.WaitOne()
                If failure IsNot Nothing Then Throw New InvalidOperationException("the window did not open", failure)
                WaitFor(Function() Not mainWindow.Worker.IsBusy AndAlso Not mainWindow.LoadLabel.Visible)
            End If
            Return mainWindow
        End Get
    End Property

    ''' <summary>Runs the action on the window's thread and waits for it.</summary>
    Friend Sub OnUi(ByVal action As Action)
        Window.Invoke(action)
    End Sub

    Friend Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Window.Invoke(f), T)
    End Function

    ''' <summary>Waits until the condition, checked on the window's thread, holds (fails after the timeout).</summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until CBool(mainWindow.Invoke(condition))
            If Date.Now > limit Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Runs the action on the window's thread while another thread waits for the modal dialog
    ''' that it opens and answers it.
    ''' </summary>
    Friend Sub WithDialog(ByVal action As Action, ByVal answer As Action(Of Form))
        Dim helper As New Threading.Thread(Sub()
                                               Dim dialog As Form = Nothing
                                               WaitFor(Function()
                                                           dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                                           Return dialog IsNot Nothing
                                                       End Function)
                                               mainWindow.BeginInvoke(Sub() answer(dialog))
                                           End Sub)
        helper.Start()
        OnUi(action)
        helper.Join()
    End Sub

    ''' <summary>Answers a file dialog with the given file name(s), as typed in its name box.</summary>
    Friend Function ChooseFile(ByVal dialog As FileDialog, ByVal names As String) As Action(Of Form)
        Return Sub(form)
                   Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = names
                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Closes a message box, keeping its text in the given list.</summary>
    Friend Function ReadMessage(ByVal texts As List(Of String)) As Action(Of Form)
        Return Sub(form)
                   texts.Add(CStr(form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)))
                   form.Close()
               End Sub
    End Function

    ''' <summary>The rows of the playlist saved for the next start.</summary>
    Friend Function Saved() As String()
        Return File.ReadAllLines(Path.Combine(Application.StartupPath, "saved_playlists", "load.m3u")).Skip(1).ToArray()
    End Function

    ''' <summary>Checks that the count above the playlist and the saved playlist both follow its rows.</summary>
    Friend Sub Kept()
        Dim rows As String() = OnUi(Function() Window.PlaylistView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal(rows.Length & " fichier(s)", OnUi(Function() Window.FilesCountLabel.Text))
        Assert.Equal(rows, Saved())
    End Sub

    ''' <summary>The tests' data folder (tests/data), and a fresh working folder.</summary>
    Friend ReadOnly Property Data() As String
        Get
            Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "data"))
        End Get
    End Property

    Friend Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "player-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Writes a 16-bit stereo PCM WAV file: a sine tone of the given length.</summary>
    Friend Function MakeWav(ByVal file As String, ByVal seconds As Double) As String
        Dim frames As Integer = CInt(44100 * seconds)
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + frames * 4) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(2)) : w.Write(44100) : w.Write(44100 * 4) : w.Write(CShort(4)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(frames * 4)
            For i As Integer = 0 To frames - 1
                Dim v As Short = CShort(12000 * Math.Sin(2 * Math.PI * 440 * i / 44100))
                w.Write(v) : w.Write(v)
            Next
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Raises an event of a control or component as Windows Forms does (its protected On… method),
    ''' on the control's thread.
    ''' </summary>
    Friend Sub Raise(ByVal target As Object, ByVal name As String, ByVal e As EventArgs)
        Dim raiser As Action = Sub() target.GetType().GetMethod("On" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
        If TypeOf target Is Control AndAlso CType(target, Control).InvokeRequired Then CType(target, Control).Invoke(raiser) Else raiser()
    End Sub

    ''' <summary>Clicks a control as the user does.</summary>
    Friend Sub Click(ByVal target As Control)
        Raise(target, "Click", EventArgs.Empty)
    End Sub

    ''' <summary>Empties the playlist, stops what plays and waits for the playing thread to end.</summary>
    Friend Sub Reset()
        Dim w As Dialogs.MainWindow = Window
        OnUi(Sub()
                 w.PlayerState = Dialogs.MainWindow.PlayerState2.StopRequested
                 w.PlaylistView.Items.Clear()
             End Sub)
        Dim playing = CType(GetType(Dialogs.MainWindow).GetField("playingThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w), Threading.Thread)
        Assert.True(playing Is Nothing OrElse playing.Join(10000), "the playing thread did not stop")
        OnUi(Sub()
             End Sub) ' what that thread left for the window is done first
    End Sub
End Module
