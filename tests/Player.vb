' Test helper: runs the player as the start does (the default instance of Dialogs.MainWindow)
' on one window thread with its message loop, and lets the tests act on that thread.
Friend Module Player

    Private uiThread As Threading.Thread
    Private started As New Threading.ManualResetEvent(False)
    Private mainWindow As Dialogs.MainWindow

    Friend ReadOnly Property Window() As Dialogs.MainWindow
        Get
            If uiThread Is Nothing Then
                uiThread = New Threading.Thread(Sub()
                                                    mainWindow = Global.My.MyProject.Forms.MainWindow
                                                    started.Set()
                                                    Application.Run(mainWindow)
                                                End Sub)
                uiThread.SetApartmentState(Threading.ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
                started.WaitOne()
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
End Module
