Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderScanForm
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur Windows Form "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PatternComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IncludeSubdirsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PatternGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CustomPatternRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinedPatternRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CustomPatternTextBox As System.Windows.Forms.TextBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents DirectoryLabel As System.Windows.Forms.Label
    Friend WithEvents SelectedDirTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeepOpenCheckBox As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DirectoryLabel = New System.Windows.Forms.Label
        Me.SelectedDirTextBox = New System.Windows.Forms.TextBox
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.PatternGroupBox = New System.Windows.Forms.GroupBox
        Me.PredefinedPatternRadio = New System.Windows.Forms.RadioButton
        Me.PatternComboBox = New System.Windows.Forms.ComboBox
        Me.CustomPatternRadio = New System.Windows.Forms.RadioButton
        Me.CustomPatternTextBox = New System.Windows.Forms.TextBox
        Me.IncludeSubdirsCheckBox = New System.Windows.Forms.CheckBox
        Me.KeepOpenCheckBox = New System.Windows.Forms.CheckBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.PatternGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DirectoryLabel
        '
        Me.DirectoryLabel.Location = New System.Drawing.Point(12, 15)
        Me.DirectoryLabel.Name = "DirectoryLabel"
        Me.DirectoryLabel.Size = New System.Drawing.Size(70, 20)
        Me.DirectoryLabel.TabIndex = 0
        Me.DirectoryLabel.Text = "Dossier :"
        '
        'SelectedDirTextBox
        '
        Me.SelectedDirTextBox.Location = New System.Drawing.Point(85, 12)
        Me.SelectedDirTextBox.Name = "SelectedDirTextBox"
        Me.SelectedDirTextBox.Size = New System.Drawing.Size(230, 20)
        Me.SelectedDirTextBox.TabIndex = 1
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(321, 10)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseButton.TabIndex = 2
        Me.BrowseButton.Text = "Parcourir..."
        '
        'PatternGroupBox
        '
        Me.PatternGroupBox.Controls.Add(Me.PredefinedPatternRadio)
        Me.PatternGroupBox.Controls.Add(Me.PatternComboBox)
        Me.PatternGroupBox.Controls.Add(Me.CustomPatternRadio)
        Me.PatternGroupBox.Controls.Add(Me.CustomPatternTextBox)
        Me.PatternGroupBox.Location = New System.Drawing.Point(12, 42)
        Me.PatternGroupBox.Name = "PatternGroupBox"
        Me.PatternGroupBox.Size = New System.Drawing.Size(384, 80)
        Me.PatternGroupBox.TabIndex = 3
        Me.PatternGroupBox.TabStop = False
        Me.PatternGroupBox.Text = "Fichiers à ajouter"
        '
        'PredefinedPatternRadio
        '
        Me.PredefinedPatternRadio.Checked = True
        Me.PredefinedPatternRadio.Location = New System.Drawing.Point(10, 20)
        Me.PredefinedPatternRadio.Name = "PredefinedPatternRadio"
        Me.PredefinedPatternRadio.Size = New System.Drawing.Size(110, 20)
        Me.PredefinedPatternRadio.TabIndex = 0
        Me.PredefinedPatternRadio.TabStop = True
        Me.PredefinedPatternRadio.Text = "Prédéfini :"
        '
        'PatternComboBox
        '
        Me.PatternComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PatternComboBox.Items.AddRange(New Object() {"*.mp3;*.wav;*.ogg;*.wma;*.flac;*.aac;*.m4a;*.mpc;*.ape;*.mid", "*.mp3", "*.wav", "*.ogg", "*.wma", "*.mid", "*.gp3;*.gp4;*.gp5", "*.*"})
        Me.PatternComboBox.Location = New System.Drawing.Point(125, 19)
        Me.PatternComboBox.Name = "PatternComboBox"
        Me.PatternComboBox.Size = New System.Drawing.Size(250, 21)
        Me.PatternComboBox.TabIndex = 1
        '
        'CustomPatternRadio
        '
        Me.CustomPatternRadio.Location = New System.Drawing.Point(10, 48)
        Me.CustomPatternRadio.Name = "CustomPatternRadio"
        Me.CustomPatternRadio.Size = New System.Drawing.Size(110, 20)
        Me.CustomPatternRadio.TabIndex = 2
        Me.CustomPatternRadio.Text = "Personnalisé :"
        '
        'CustomPatternTextBox
        '
        Me.CustomPatternTextBox.Location = New System.Drawing.Point(125, 47)
        Me.CustomPatternTextBox.Name = "CustomPatternTextBox"
        Me.CustomPatternTextBox.Size = New System.Drawing.Size(250, 20)
        Me.CustomPatternTextBox.TabIndex = 3
        Me.CustomPatternTextBox.Text = "*.mp3;*.ogg"
        '
        'IncludeSubdirsCheckBox
        '
        Me.IncludeSubdirsCheckBox.Checked = True
        Me.IncludeSubdirsCheckBox.Location = New System.Drawing.Point(12, 130)
        Me.IncludeSubdirsCheckBox.Name = "IncludeSubdirsCheckBox"
        Me.IncludeSubdirsCheckBox.Size = New System.Drawing.Size(200, 20)
        Me.IncludeSubdirsCheckBox.TabIndex = 4
        Me.IncludeSubdirsCheckBox.Text = "Inclure les sous-dossiers"
        '
        'KeepOpenCheckBox
        '
        Me.KeepOpenCheckBox.Location = New System.Drawing.Point(12, 154)
        Me.KeepOpenCheckBox.Name = "KeepOpenCheckBox"
        Me.KeepOpenCheckBox.Size = New System.Drawing.Size(200, 20)
        Me.KeepOpenCheckBox.TabIndex = 5
        Me.KeepOpenCheckBox.Text = "Garder cette fenêtre ouverte"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(240, 152)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 6
        Me.OkButton.Text = "OK"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(321, 152)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 7
        Me.CancelButton.Text = "Annuler"
        '
        'FolderBrowser
        '
        Me.FolderBrowser.Description = "Choisissez le dossier à ajouter à la playlist"
        '
        'FolderScanForm
        '
        Me.ClientSize = New System.Drawing.Size(408, 186)
        Me.Controls.Add(Me.DirectoryLabel)
        Me.Controls.Add(Me.SelectedDirTextBox)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.PatternGroupBox)
        Me.Controls.Add(Me.IncludeSubdirsCheckBox)
        Me.Controls.Add(Me.KeepOpenCheckBox)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FolderScanForm"
        Me.Text = "Ajouter un dossier"
        Me.PatternGroupBox.ResumeLayout(False)
        Me.PatternGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
