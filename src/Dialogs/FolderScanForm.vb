Imports System.Windows.Forms
Namespace Dialogs
Public Class FolderScanForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler BrowseButton.Click, AddressOf BrowseButton_Click
        ' These handlers are attached only after InitializeComponent has created the buttons,
        ' because AddHandler on a button that is still Nothing would throw.
        AddHandler OkButton.Click, AddressOf OkButton_Click
    End Sub

#Region "Dialogues temporaires jusqu'à une meilleure solution..."

    ' Utilisé dans des dialogues temporaires
    Friend _selectedPaths As New ArrayList
#End Region

#Region "Ajout mp3 / dossier dans la bibliothèque musicale"



    ''' <summary>
    ''' The CancelButton field shadows the form's own CancelButton property. This handler only
    ''' closes the dialog.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub PatternGroupBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatternGroupBox.Enter
    End Sub

    Private Sub FolderScanForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PatternComboBox.SelectedIndex = 0
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If FolderBrowser.ShowDialog() = DialogResult.OK Then SelectedDirTextBox.Text = FolderBrowser.SelectedPath
    End Sub

    ''' <summary>
    ''' Hands the folder's files that match the chosen pattern (";"-separated) to the main window's
    ''' worker, which adds them to the playlist.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not IO.Directory.Exists(SelectedDirTextBox.Text) Then
            MessageBox.Show("Le dossier est introuvable.")
            Return
        End If
        Dim pattern As String = If(CustomPatternRadio.Checked, CustomPatternTextBox.Text, PatternComboBox.Text)
        _selectedPaths.Clear()
        For Each p As String In pattern.Split(";"c)
            _selectedPaths.AddRange(IO.Directory.GetFiles(SelectedDirTextBox.Text, p.Trim, If(IncludeSubdirsCheckBox.Checked, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly)))
        Next
        Do While My.Forms.MainWindow.Worker.IsBusy ' files still being added (a previous OK): theirs first
            Application.DoEvents()
        Loop
        My.Forms.MainWindow.FilesToAdd = CType(_selectedPaths.ToArray(GetType(String)), String())
        My.Forms.MainWindow.WorkerTask = MainWindow.AddFilesCommand
        My.Forms.MainWindow.Worker.RunWorkerAsync()
        If Not KeepOpenCheckBox.Checked Then Me.Close()
    End Sub

#End Region


End Class
End Namespace
