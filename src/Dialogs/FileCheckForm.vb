Namespace Dialogs
Partial Public Class FileCheckForm
    Inherits System.Windows.Forms.Form


    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub

    ''' <summary>
    ''' The button only ends the dialog through the form's normal close path, with no data kept.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()

    End Sub

End Class
End Namespace
