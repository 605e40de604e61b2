' The program started the README way, App.exe's entry point (My.MyApplication) with arguments, in an
' application domain of its own (forms, engine, settings), so that quitting it leaves the shared
' window. Code run in that domain is Shared and trades values as domain data.
Friend Module Started
    Friend Domain As AppDomain, Main As Threading.Thread

    ''' <summary>Starts it on the saved playlist given (load.m3u beside the test host, as beside App.exe).</summary>
    Friend Sub Start(ByVal saved As String, ByVal ParamArray args() As String)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "saved_playlists"))
        File.WriteAllText(Path.Combine(Application.StartupPath, "saved_playlists", "load.m3u"), saved)
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        Domain = AppDomain.CreateDomain("started", Nothing, New AppDomainSetup With {.ApplicationBase = bin})
        Main = New Threading.Thread(Sub() Domain.ExecuteAssembly(Path.Combine(bin, "App.exe"), args))
        Main.Start()
    End Sub

    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(15)
        Do Until condition()
            If Date.Now > limit Then Throw New TimeoutException()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>In the program's domain: its window, once the saved playlist and the arguments are in.</summary>
    Friend Function Window() As Dialogs.MainWindow
        Dim w As Dialogs.MainWindow = Nothing
        WaitFor(Function()
            w = Application.OpenForms.OfType(Of Dialogs.MainWindow).FirstOrDefault()
            Return w IsNot Nothing AndAlso w.LoadPlaylistPath IsNot Nothing AndAlso Not CBool(w.Invoke(Function() w.Worker.IsBusy OrElse w.LoadLabel.Visible))
        End Function)
        Return w
    End Function
End Module

Public Class StartTests

    <Fact>
    Public Sub StartAppliesTheSettingsAndAddsTheArgumentsAfterTheSavedPlaylist()
        Dim folder = Player.NewFolder()
        Dim saved = Player.MakeWav(Path.Combine(folder, "saved.wav"), 1), arg = Player.MakeWav(Path.Combine(folder, "arg.wav"), 1)
        Started.Start(saved, arg)
        Started.Domain.DoCallBack(AddressOf ReadAndQuit)
        Assert.Equal(saved & "|" & arg & "|True", Started.Domain.GetData("start"))
    End Sub

    Private Shared Sub ReadAndQuit()
        Dim w = Started.Window()
        With My.Settings
            AppDomain.CurrentDomain.SetData("start", w.Invoke(Function() String.Join("|", w.PlaylistView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)) & "|" & _
                (w.Visible AndAlso w.Opacity = .GP2SettingGeneralOpacity AndAlso w.TopMost = .GP2SettingGeneralAlwaysOnTop AndAlso _
                 w.FrontPanel.BackColor = .GP2SettingAppearanceGeneralColorBack1)))
        End With
        w.Invoke(Sub() w.QuitButton.PerformClick())
    End Sub
End Class
