Namespace Dialogs
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Boutons OK, annuler et appliquer "

    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button

#End Region

#Region " Treeview "

    Friend WithEvents OptionsTreeView As System.Windows.Forms.TreeView
    Friend WithEvents OptionsPropertyGrid As System.Windows.Forms.PropertyGrid

#End Region

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OptionsTreeView = New System.Windows.Forms.TreeView
        Me.OptionsPropertyGrid = New System.Windows.Forms.PropertyGrid
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'OptionsTreeView
        '
        Me.OptionsTreeView.HideSelection = False
        Me.OptionsTreeView.Location = New System.Drawing.Point(12, 12)
        Me.OptionsTreeView.Name = "OptionsTreeView"
        Me.OptionsTreeView.Size = New System.Drawing.Size(180, 360)
        Me.OptionsTreeView.TabIndex = 0
        '
        'OptionsPropertyGrid
        '
        Me.OptionsPropertyGrid.Location = New System.Drawing.Point(200, 12)
        Me.OptionsPropertyGrid.Name = "OptionsPropertyGrid"
        Me.OptionsPropertyGrid.Size = New System.Drawing.Size(388, 360)
        Me.OptionsPropertyGrid.TabIndex = 1
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(351, 385)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "OK"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(432, 385)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "Annuler"
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(513, 385)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyButton.TabIndex = 4
        Me.ApplyButton.Text = "Appliquer"
        '
        'OptionsForm
        '
        Me.ClientSize = New System.Drawing.Size(600, 420)
        Me.Controls.Add(Me.OptionsTreeView)
        Me.Controls.Add(Me.OptionsPropertyGrid)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "OptionsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
