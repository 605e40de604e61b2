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

End Class
End Namespace
