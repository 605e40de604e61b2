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
    End Sub

#End Region


End Class
End Namespace
