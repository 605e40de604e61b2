Namespace Dialogs
Partial Public Class PlaylistSearchForm
    Dim _start As Integer
    Dim _end As Integer
    Dim ListViewFichier As SydeVex.WinControls.DragDropListView
    Friend _searchThread As Threading.Thread
    Dim _text As String

    Public Sub New()
        InitializeComponent()
        ListViewFichier = My.Forms.MainWindow.PlaylistView
        AddHandler Me.FormClosing, AddressOf PlaylistSearchForm_FormClosing
    End Sub

    ''' <summary>
    ''' Each keystroke stops the running search and starts a new one on the typed text.
    ''' </summary>
    Private Sub SearchTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchTextBox.TextChanged
        If _searchThread IsNot Nothing Then _searchThread.Abort()
        _text = SearchTextBox.Text.ToLower
        _searchThread = New Threading.Thread(AddressOf LaunchListViewAfterSearch)
        _searchThread.IsBackground = True
        _searchThread.Start()
    End Sub

    ''' <summary>
    ''' Runs on the search thread: collects the playlist rows whose text or path holds the searched
    ''' text, then fills ResultsListView on the UI thread.
    ''' </summary>
    Private Sub __n6b86b273ff34fce19d6b804e(ByVal lv As ListView)
        Dim found As New List(Of ListViewItem)
        For Each it As ListViewItem In lv.Items
            If (it.SubItems(1).Text & "|" & it.SubItems(0).Text).ToLower.Contains(_text) Then
                found.Add(New ListViewItem(New String() {it.SubItems(1).Text, it.SubItems(0).Text}))
            End If
        Next
        Me.Invoke(New MethodInvoker(Sub()
                                        ResultsListView.Items.Clear()
                                        ResultsListView.Items.AddRange(found.ToArray())
                                    End Sub))
    End Sub

    ''' <summary>
    ''' Any exception raised while refreshing the list after the search is swallowed, so nothing
    ''' reaches the caller.
    ''' </summary>
    Private Sub LaunchListViewAfterSearch()
        Try
            __n6b86b273ff34fce19d6b804e(Me.ListViewFichier)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stops the background search when the window closes. The empty Catch also absorbs the error
    ''' raised when no thread was ever assigned.
    ''' </summary>
    Private Sub PlaylistSearchForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Try
            _searchThread.Abort()
        Catch ex As Exception
        Finally

        End Try

    End Sub
End Class
End Namespace
