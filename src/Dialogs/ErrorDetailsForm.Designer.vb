Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorDetailsForm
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

    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ReasonLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LazyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CorrectRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DeleteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents BrowseFileDialog As System.Windows.Forms.OpenFileDialog

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.ReasonLabel = New System.Windows.Forms.Label
        Me.GroupBox = New System.Windows.Forms.GroupBox
        Me.CorrectRadioButton = New System.Windows.Forms.RadioButton
        Me.PathTextBox = New System.Windows.Forms.TextBox
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.DeleteRadioButton = New System.Windows.Forms.RadioButton
        Me.LazyRadioButton = New System.Windows.Forms.RadioButton
        Me.OkButton = New System.Windows.Forms.Button
        Me.BrowseFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 9)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(376, 32)
        Me.DescriptionLabel.TabIndex = 0
        '
        'ReasonLabel
        '
        Me.ReasonLabel.Location = New System.Drawing.Point(12, 45)
        Me.ReasonLabel.Name = "ReasonLabel"
        Me.ReasonLabel.Size = New System.Drawing.Size(376, 20)
        Me.ReasonLabel.TabIndex = 1
        '
        'GroupBox
        '
        Me.GroupBox.Controls.Add(Me.CorrectRadioButton)
        Me.GroupBox.Controls.Add(Me.PathTextBox)
        Me.GroupBox.Controls.Add(Me.BrowseButton)
        Me.GroupBox.Controls.Add(Me.DeleteRadioButton)
        Me.GroupBox.Controls.Add(Me.LazyRadioButton)
        Me.GroupBox.Location = New System.Drawing.Point(12, 70)
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.Size = New System.Drawing.Size(376, 118)
        Me.GroupBox.TabIndex = 2
        Me.GroupBox.TabStop = False
        Me.GroupBox.Text = "Que faire ?"
        '
        'CorrectRadioButton
        '
        Me.CorrectRadioButton.Location = New System.Drawing.Point(10, 18)
        Me.CorrectRadioButton.Name = "CorrectRadioButton"
        Me.CorrectRadioButton.Size = New System.Drawing.Size(300, 20)
        Me.CorrectRadioButton.TabIndex = 0
        Me.CorrectRadioButton.Text = "Corriger le chemin du fichier :"
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(28, 40)
        Me.PathTextBox.Name = "PathTextBox"
        Me.PathTextBox.Size = New System.Drawing.Size(258, 20)
        Me.PathTextBox.TabIndex = 1
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(292, 38)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseButton.TabIndex = 2
        Me.BrowseButton.Text = "Parcourir..."
        '
        'DeleteRadioButton
        '
        Me.DeleteRadioButton.Location = New System.Drawing.Point(10, 66)
        Me.DeleteRadioButton.Name = "DeleteRadioButton"
        Me.DeleteRadioButton.Size = New System.Drawing.Size(300, 20)
        Me.DeleteRadioButton.TabIndex = 3
        Me.DeleteRadioButton.Text = "Supprimer le fichier de la playlist"
        '
        'LazyRadioButton
        '
        Me.LazyRadioButton.Checked = True
        Me.LazyRadioButton.Location = New System.Drawing.Point(10, 90)
        Me.LazyRadioButton.Name = "LazyRadioButton"
        Me.LazyRadioButton.Size = New System.Drawing.Size(300, 20)
        Me.LazyRadioButton.TabIndex = 4
        Me.LazyRadioButton.TabStop = True
        Me.LazyRadioButton.Text = "Ne rien faire"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(313, 196)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 3
        Me.OkButton.Text = "OK"
        '
        'BrowseFileDialog
        '
        Me.BrowseFileDialog.Filter = "Tous les fichiers (*.*)|*.*"
        '
        'ErrorDetailsForm
        '
        Me.AcceptButton = Me.OkButton
        Me.ClientSize = New System.Drawing.Size(400, 230)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.ReasonLabel)
        Me.Controls.Add(Me.GroupBox)
        Me.Controls.Add(Me.OkButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErrorDetailsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Erreur de lecture"
        Me.GroupBox.ResumeLayout(False)
        Me.GroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
