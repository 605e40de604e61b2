Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileCheckForm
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

    Friend WithEvents FileListGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FilterGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AllRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents IncompatibleRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NotFoundRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CheckedColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorDescriptionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FileListGrid = New System.Windows.Forms.DataGridView
        Me.CheckedColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ErrorDescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.FilterGroupBox = New System.Windows.Forms.GroupBox
        Me.AllRadioButton = New System.Windows.Forms.RadioButton
        Me.NotFoundRadioButton = New System.Windows.Forms.RadioButton
        Me.IncompatibleRadioButton = New System.Windows.Forms.RadioButton
        Me.NoneRadioButton = New System.Windows.Forms.RadioButton
        Me.SearchButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        CType(Me.FileListGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileListGrid
        '
        Me.FileListGrid.AllowUserToAddRows = False
        Me.FileListGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CheckedColumn, Me.NameColumn, Me.ErrorDescriptionColumn})
        Me.FileListGrid.Location = New System.Drawing.Point(12, 12)
        Me.FileListGrid.Name = "FileListGrid"
        Me.FileListGrid.RowHeadersVisible = False
        Me.FileListGrid.Size = New System.Drawing.Size(536, 230)
        Me.FileListGrid.TabIndex = 0
        '
        'CheckedColumn
        '
        Me.CheckedColumn.HeaderText = ""
        Me.CheckedColumn.Name = "CheckedColumn"
        Me.CheckedColumn.Width = 30
        '
        'NameColumn
        '
        Me.NameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameColumn.HeaderText = "Fichier"
        Me.NameColumn.Name = "NameColumn"
        Me.NameColumn.ReadOnly = True
        '
        'ErrorDescriptionColumn
        '
        Me.ErrorDescriptionColumn.HeaderText = "Erreur"
        Me.ErrorDescriptionColumn.Name = "ErrorDescriptionColumn"
        Me.ErrorDescriptionColumn.ReadOnly = True
        Me.ErrorDescriptionColumn.Width = 120
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(12, 250)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(536, 16)
        Me.ProgressBar.TabIndex = 1
        '
        'FilterGroupBox
        '
        Me.FilterGroupBox.Controls.Add(Me.AllRadioButton)
        Me.FilterGroupBox.Controls.Add(Me.NotFoundRadioButton)
        Me.FilterGroupBox.Controls.Add(Me.IncompatibleRadioButton)
        Me.FilterGroupBox.Controls.Add(Me.NoneRadioButton)
        Me.FilterGroupBox.Location = New System.Drawing.Point(12, 274)
        Me.FilterGroupBox.Name = "FilterGroupBox"
        Me.FilterGroupBox.Size = New System.Drawing.Size(340, 74)
        Me.FilterGroupBox.TabIndex = 2
        Me.FilterGroupBox.TabStop = False
        Me.FilterGroupBox.Text = "Afficher"
        '
        'AllRadioButton
        '
        Me.AllRadioButton.Checked = True
        Me.AllRadioButton.Location = New System.Drawing.Point(10, 18)
        Me.AllRadioButton.Name = "AllRadioButton"
        Me.AllRadioButton.Size = New System.Drawing.Size(150, 20)
        Me.AllRadioButton.TabIndex = 0
        Me.AllRadioButton.TabStop = True
        Me.AllRadioButton.Text = "Tous"
        '
        'NotFoundRadioButton
        '
        Me.NotFoundRadioButton.Location = New System.Drawing.Point(170, 18)
        Me.NotFoundRadioButton.Name = "NotFoundRadioButton"
        Me.NotFoundRadioButton.Size = New System.Drawing.Size(150, 20)
        Me.NotFoundRadioButton.TabIndex = 1
        Me.NotFoundRadioButton.Text = "Introuvables"
        '
        'IncompatibleRadioButton
        '
        Me.IncompatibleRadioButton.Location = New System.Drawing.Point(10, 44)
        Me.IncompatibleRadioButton.Name = "IncompatibleRadioButton"
        Me.IncompatibleRadioButton.Size = New System.Drawing.Size(150, 20)
        Me.IncompatibleRadioButton.TabIndex = 2
        Me.IncompatibleRadioButton.Text = "Incompatibles"
        '
        'NoneRadioButton
        '
        Me.NoneRadioButton.Location = New System.Drawing.Point(170, 44)
        Me.NoneRadioButton.Name = "NoneRadioButton"
        Me.NoneRadioButton.Size = New System.Drawing.Size(150, 20)
        Me.NoneRadioButton.TabIndex = 3
        Me.NoneRadioButton.Text = "Aucun"
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(458, 274)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(90, 23)
        Me.SearchButton.TabIndex = 3
        Me.SearchButton.Text = "Rechercher"
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(362, 325)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(90, 23)
        Me.DeleteButton.TabIndex = 4
        Me.DeleteButton.Text = "Supprimer"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(458, 325)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(90, 23)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = "Fermer"
        '
        'FileCheckForm
        '
        Me.ClientSize = New System.Drawing.Size(560, 360)
        Me.Controls.Add(Me.FileListGrid)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.FilterGroupBox)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FileCheckForm"
        Me.Text = "Rechercher les fichiers introuvables ou incompatibles"
        CType(Me.FileListGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
