Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlaylistSearchForm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResultsListView As System.Windows.Forms.ListView

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.ResultsListView = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.TabIndex = 0
        '
        'ResultsListView
        '
        Me.ResultsListView.Columns.Add("Titre", 250)
        Me.ResultsListView.Columns.Add("Fichier", 300)
        Me.ResultsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsListView.FullRowSelect = True
        Me.ResultsListView.Name = "ResultsListView"
        Me.ResultsListView.TabIndex = 1
        Me.ResultsListView.View = System.Windows.Forms.View.Details
        '
        'PlaylistSearchForm
        '
        Me.ClientSize = New System.Drawing.Size(560, 320)
        Me.Controls.Add(Me.ResultsListView)
        Me.Controls.Add(Me.SearchTextBox)
        Me.Name = "PlaylistSearchForm"
        Me.Text = "Rechercher dans la playlist"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
