' Stand-in for the Guitar Pro reader (GPMiDWrapper): reads a Guitar Pro 3/4/5 file's header for its title, artist and album.
Namespace GPMiDWrapper
    Public Class GPMiDWrapper
        Public Shared Property IsLoaded As Boolean
        Private Info(3) As String ' title, subtitle, artist, album

        Public Sub New(file As String)
            IsLoaded = False
            Try
                Using r As New IO.BinaryReader(IO.File.OpenRead(file), Text.Encoding.GetEncoding("iso-8859-1"))
                    Dim n As Integer = r.ReadByte(), v = New String(r.ReadChars(30))
                    If Not v.Substring(0, Math.Min(n, 30)).StartsWith("FICHIER GUITAR PRO v") Then Return
                    For i = 0 To 3
                        r.ReadInt32()
                        Info(i) = New String(r.ReadChars(r.ReadByte()))
                    Next
                End Using
                IsLoaded = True
            Catch
            End Try
        End Sub

        Public Function GetTitle() As String
            Return If(Info(0), "")
        End Function

        Public Function GetAuthor() As String
            Return If(Info(2), "")
        End Function

        Public Function GetAlbum() As String
            Return If(Info(3), "")
        End Function

        Public Shared Sub Unload()
            IsLoaded = False
        End Sub
    End Class
End Namespace
