Namespace Dialogs

    ''' <summary>
    ''' Orders ListView items by the text of one subitem with String.Compare; mode only decides
    ''' which item goes first in the call.
    ''' </summary>
    Public Class ListViewItemSorter
        Implements IComparer
        ''' <summary>
        ''' Subitem index, left at 0 by the parameterless constructor; an index past an item's
        ''' subitems makes Compare throw.
        ''' </summary>
        Private col As Integer
        Private mode As String

        Public Sub New()
            Me.mode = "Desc"
        End Sub

        Public Sub New(ByVal column As Integer)
            col = column
            Me.mode = "Desc"
        End Sub

        Public Sub New(ByVal column As Integer, ByVal lemode As String)
            Me.mode = "Desc"
            col = column
            ' Any other string shows an error and asks the application to exit, but the
            ' constructor still returns with mode at "Desc".
            If lemode = "Desc" Or lemode = "Asc" Then
                Me.mode = lemode
            Else
                MsgBox("ListViewItemSorter : Erreur de constructeur (lemode)")
                Application.Exit()
            End If
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' With "Asc", "apple" sorts before "banana"; with "Desc" the arguments swap and
            ' "banana" comes first.
            If Me.mode = "Asc" Then
                Return String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
            Else
                Return String.Compare(CType(y, ListViewItem).SubItems(col).Text, CType(x, ListViewItem).SubItems(col).Text)
            End If
        End Function

    End Class

End Namespace
