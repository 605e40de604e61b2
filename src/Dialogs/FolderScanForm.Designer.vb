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

#End Region

End Class
End Namespace
