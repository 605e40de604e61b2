Namespace My

    ' Start of the program (MyType WindowsForms): the player window is the main form, and the
    ' settings are saved when the application shuts down.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Dialogs.MainWindow
            ' The files given on the command line are added once the saved playlist is loaded.
            If Me.CommandLineArgs.Count > 0 Then
                Global.Dialogs.MainWindow.FilesToAdd = New List(Of String)(Me.CommandLineArgs).ToArray()
            End If
        End Sub
    End Class
End Namespace
