Namespace Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VstPluginListForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents PluginListBox As System.Windows.Forms.ListBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.HintLabel = New System.Windows.Forms.Label
        Me.PluginListBox = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'HintLabel
        '
        Me.HintLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(260, 20)
        Me.HintLabel.Text = "Double-cliquez sur un effet pour l'appliquer :"
        '
        'PluginListBox
        '
        Me.PluginListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PluginListBox.Name = "PluginListBox"
        Me.PluginListBox.TabIndex = 0
        '
        'VstPluginListForm
        '
        Me.ClientSize = New System.Drawing.Size(260, 240)
        Me.Controls.Add(Me.PluginListBox)
        Me.Controls.Add(Me.HintLabel)
        Me.Name = "VstPluginListForm"
        Me.ShowInTaskbar = False
        Me.Text = "Effets VST"
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
