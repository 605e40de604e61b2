' Stand-in for the BASS engine's add-ons (tags, WMA, MPC, FX, MIDI, VST host): tags via TagLibSharp, MIDI length via NAudio.Midi.
Namespace Un4seen.Bass.AddOn.Tags
    Public NotInheritable Class BassTags
        Public Shared Function BASS_TAG_GetFromFile(handle As Integer, tags As TAG_INFO) As Boolean
            Dim file = Bass.FileOf(handle)
            If file Is Nothing OrElse tags Is Nothing Then Return False
            tags.filename = file
            Try
                Using f = TagLib.File.Create(file)
                    Dim t = f.Tag
                    tags.title = If(t.Title, "") : tags.artist = If(t.FirstPerformer, "") : tags.album = If(t.Album, "")
                    tags.comment = If(t.Comment, "") : tags.genre = If(t.FirstGenre, "")
                    tags.year = If(t.Year = 0, "", t.Year.ToString()) : tags.track = If(t.Track = 0, "", t.Track.ToString())
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function
    End Class
End Namespace

Namespace Un4seen.Bass.AddOn.Wma
    Public NotInheritable Class BassWma
        Public Shared Function BASS_WMA_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSStream) As Integer
            Return 0 ' no served WMA decoder
        End Function
    End Class
End Namespace

Namespace Un4seen.Bass.AddOn.Mpc
    Public NotInheritable Class BassMpc
        Public Shared Function BASS_MPC_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSStream) As Integer
            Return 0 ' no served Musepack decoder
        End Function
    End Class
End Namespace

Namespace Un4seen.Bass.AddOn.Fx
    Public NotInheritable Class BassFx
        Public Shared Function BASS_FX_ReverseCreate(channel As Integer, decBlock As Single, flags As BASSStream) As Integer
            ' decBlock is ignored here, where BASS_FX uses it as the length in seconds of each
            ' block it decodes backwards.
            Return Bass.Wrap(channel, flags, True)
        End Function

        Public Shared Function BASS_FX_TempoCreate(channel As Integer, flags As BASSStream) As Integer
            Return Bass.Wrap(channel, flags, False)
        End Function

        Public Shared Function BASS_FX_TempoSet(handle As Integer, tempo As Single, rate As Single, pitch As Single) As Boolean
            Return Bass.Use(handle, False, Function(c)
                                               c.Tempo = Math.Max(-95, Math.Min(5000, tempo)) : c.Pitch = pitch
                                               If rate > 0 Then c.Rate = CInt(rate)
                                               Return True
                                           End Function)
        End Function
    End Class
End Namespace

Namespace Un4seen.Bass.AddOn.Midi
    Public Structure BASS_MIDI_FONT
        Public font As Integer, preset As Integer, bank As Integer
    End Structure

    Public NotInheritable Class BassMidi
        Private Shared Fonts As Integer

        ' A silent channel as long as the MIDI file lasts.
        Public Shared Function BASS_MIDI_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSStream, freq As Integer) As Integer
            Try
                Dim m As New NAudio.Midi.MidiFile(file, False), tempos As New List(Of NAudio.Midi.MidiEvent), last As Long
                For Each tr In m.Events
                    For Each e In tr
                        last = Math.Max(last, e.AbsoluteTime)
                        If TypeOf e Is NAudio.Midi.TempoEvent Then tempos.Add(e)
                    Next
                Next
                tempos.Sort(Function(a, b) a.AbsoluteTime.CompareTo(b.AbsoluteTime))
                Dim secs As Double, t As Long, us As Double = 500000
                For Each e As NAudio.Midi.TempoEvent In tempos
                    secs += (e.AbsoluteTime - t) * us / 1000000.0 / m.DeltaTicksPerQuarterNote
                    t = e.AbsoluteTime : us = e.MicrosecondsPerQuarterNote
                Next
                secs += (last - t) * us / 1000000.0 / m.DeltaTicksPerQuarterNote
                Dim d As New Dec With {.Path = file, .Size = New IO.FileInfo(file).Length, .Freq = If(freq > 0, freq, 44100), .Chans = 2}
                d.N = CLng(secs * d.Freq)
                Return Bass.Add(New Chan With {.D = d, .Flags = flags})
            Catch
                Return 0
            End Try
        End Function

        Public Shared Function BASS_MIDI_FontInit(file As String, flags As Integer) As Integer
            If Not IO.File.Exists(file) Then Return 0
            ' The soundfont is never loaded and flags are ignored: a file that exists just gets
            ' the next number, where BASSMIDI opens the font.
            Return Threading.Interlocked.Increment(Fonts)
        End Function

        Public Shared Function BASS_MIDI_StreamSetFonts(handle As Integer, fonts As BASS_MIDI_FONT(), count As Integer) As Boolean
            ' Fonts and count are ignored and only the handle is checked, where BASSMIDI sets the
            ' fonts on the stream.
            Return Bass.FileOf(handle) IsNot Nothing
        End Function
    End Class
End Namespace

Namespace Un4seen.Bass.AddOn.Vst
    Public Class BASS_VST_INFO
        Public effectName As String
    End Class

    ' VST plug-ins are Windows DLLs: the host stand-in only records which plug-in is set on which channel.
    Public NotInheritable Class BassVst
        Private Shared ReadOnly Dsps As New Dictionary(Of Integer, KeyValuePair(Of Integer, String))
        Private Shared LastHandle As Integer

        Public Shared Function BASS_VST_ChannelSetDSP(channel As Integer, dllFile As String, flags As Integer, priority As Integer) As Integer
            ' Only the pair is recorded: the DLL is never loaded and flags and priority are
            ' ignored, where BASS_VST loads the plug-in onto the channel.
            If Bass.FileOf(channel) Is Nothing OrElse Not IO.File.Exists(dllFile) Then Return 0
            SyncLock Dsps
                LastHandle += 1
                Dsps(LastHandle) = New KeyValuePair(Of Integer, String)(channel, dllFile)
                Return LastHandle
            End SyncLock
        End Function

        Public Shared Function BASS_VST_ChannelRemoveDSP(channel As Integer, vstHandle As Integer) As Boolean
            SyncLock Dsps
                Return Dsps.ContainsKey(vstHandle) AndAlso Dsps(vstHandle).Key = channel AndAlso Dsps.Remove(vstHandle)
            End SyncLock
        End Function

        Public Shared Function BASS_VST_GetInfo(vstHandle As Integer, info As BASS_VST_INFO) As Boolean
            SyncLock Dsps
                If info Is Nothing OrElse Not Dsps.ContainsKey(vstHandle) Then Return False
                ' The name comes from the DLL's file name, where BASS_VST asks the plug-in for it.
                info.effectName = IO.Path.GetFileNameWithoutExtension(Dsps(vstHandle).Value)
                Return True
            End SyncLock
        End Function
    End Class
End Namespace
