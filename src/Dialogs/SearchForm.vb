Namespace Dialogs
Partial Public Class SearchForm
    Dim _start As Integer
    Dim _end As Integer
    Dim ListViewFichier As SydeVex.WinControls.DragDropListView
    Friend _searchThread As Threading.Thread

    ''' <summary>
    ''' Any exception raised while refreshing the list after the search is swallowed, so nothing
    ''' reaches the caller.
    ''' </summary>
    Private Sub LauncListViewAfterSearch()
        Try
            __n6b86b273ff34fce19d6b804e(Me.ListViewFichier)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stops the background search when the window closes. The empty Catch also absorbs the error
    ''' raised when no thread was ever assigned.
    ''' </summary>
    Private Sub SearchForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Try
            _searchThread.Abort()
        Catch ex As Exception
        Finally

        End Try

    End Sub
End Class
End Namespace
