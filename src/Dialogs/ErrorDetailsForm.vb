Namespace Dialogs
Partial Public Class ErrorDetailsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' _ErrMessage holds the readable message returned by msgErrors, while
    ''' _ErrDescription keeps the raw code that message came from.
    ''' </summary>
    Dim _ErrMessage As String
    Dim _ErrDescription As String
    Dim _Correction As String
    Dim _ParentListviewItem As ListViewItem

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        MessageBox.Show("Des arguments obligatoires ont été omis. Fermeture du gestionnaire d'erreurs de lecture.")
        AddHandler Me.Load, Sub() MyBase.Close() ' closed once shown: closing before that would dispose it
        AddHandler Me.Load, AddressOf pg
    End Sub
    ''' <summary>
    ''' Without a list item, the correction defaults to "Aucun" and no parent item is kept.
    ''' </summary>
    Public Sub New(ByVal ErrDescr As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        _ErrDescription = ErrDescr
        _ErrMessage = msgErrors(ErrDescr)
        _Correction = "Aucun"
        _ParentListviewItem = Nothing
        AddHandler Me.Load, AddressOf pg
    End Sub
    Public Sub New(ByVal ErrDescr As String, ByRef Lvw As ListViewItem)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        _ErrDescription = ErrDescr
        _ErrMessage = msgErrors(ErrDescr)
        ' SubItems(0) is the list item's own text, which becomes the proposed correction. Lvw must
        ' not be Nothing here.
        _Correction = Lvw.SubItems(0).Text
        _ParentListviewItem = Lvw
        AddHandler Me.Load, AddressOf pg
    End Sub

    Private Sub pg(ByVal sender As Object, ByVal e As System.EventArgs)
        DescriptionLabel.Text = _ErrMessage
        ReasonLabel.Text = "Code d'erreur : " & _ErrDescription
        PathTextBox.Text = _Correction
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        If BrowseFileDialog.ShowDialog() = DialogResult.OK Then PathTextBox.Text = BrowseFileDialog.FileName
    End Sub

    ''' <summary>
    ''' Applies the chosen radio to the playlist row: Correct sets its path, Delete removes it, Lazy
    ''' leaves it.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If CorrectRadioButton.Checked Then
            _ParentListviewItem.SubItems(0).Text = PathTextBox.Text
        ElseIf DeleteRadioButton.Checked Then
            _ParentListviewItem.Remove()
        End If
        CType(Me.Owner, MainWindow).AutoSavePlaylist()
        CType(Me.Owner, MainWindow).UpdateVisiblePlaylist()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps an error code to a French message. Any code other than the two known ones gets the
    ''' generic default text.
    ''' </summary>
    Private Function msgErrors(ByVal code As String) As String
        Select Case code
            Case "FILENOTFOUND" : Return "Le fichier est introuvable ou son emplacement est actuellement indisponible."
            Case "FILENOTLOADED" : Return "Le format du fichier n'est pas reconnu ou le fichier est corrompu."
            Case Else : Return "Aucune description."
        End Select
    End Function
End Class
End Namespace
