' Stand-in for the BASS audio engine (Un4seen.Bass): decodes WAV/MP3, plays on a simulated device clock; no sound output.
Namespace Un4seen.Bass
    <Flags> Public Enum BASSStream As Integer
        BASS_DEFAULT = 0
        BASS_SAMPLE_MONO = 2
        BASS_SAMPLE_FLOAT = 256
        BASS_FX_FREESOURCE = &H10000
        BASS_STREAM_AUTOFREE = &H40000
        BASS_UNICODE = &H80000000
        BASS_STREAM_DECODE = &H200000
        BASS_SPEAKER_FRONT = &H1000000
        BASS_SPEAKER_REAR = &H2000000
        BASS_SPEAKER_CENLFE = &H3000000
        BASS_SPEAKER_REAR2 = &H4000000
    End Enum

    Public Enum BASSStreamFilePosition
        BASS_FILEPOS_CURRENT = 0
        BASS_FILEPOS_DOWNLOAD = 1
        BASS_FILEPOS_END = 2
        BASS_FILEPOS_START = 3
    End Enum

    Public Enum BASSActive
        BASS_ACTIVE_STOPPED = 0
        BASS_ACTIVE_PLAYING = 1
        BASS_ACTIVE_STALLED = 2
        BASS_ACTIVE_PAUSED = 3
    End Enum

    <Flags> Public Enum BASSInit
        BASS_DEVICE_DEFAULT = 0
        BASS_DEVICE_SPEAKERS = &H800
    End Enum

    Public Class TAG_INFO
        Public title As String = "", artist As String = "", album As String = "", year As String = "", comment As String = "", genre As String = "", track As String = "", filename As String
    End Class

    Public Class BASS_CHANNELINFO
        Public freq As Integer, chans As Integer, flags As BASSStream
    End Class

    ' An open file: its format and the decoder that reads blocks of it (shared by the channels made over it).
    Friend Class Dec
        Public Path As String, Size As Long, Freq As Integer, Chans As Integer, N As Long = -1
        Public Mp3 As NLayer.MpegFile, Wav As IO.FileStream, Off As Long, Bits As Integer, Flt As Boolean

        Public Function Frames() As Long
            If N < 0 Then N = Math.Max(0L, Mp3.Length \ (4 * Chans))
            Return N
        End Function

        ' Peaks (0..1) of channels 0 and 1 over n frames from frame f.
        Public Function Peak(f As Long, n As Integer) As Single()
            Dim p(1) As Single, v(-1) As Single, i0 As Long
            n = CInt(Math.Max(0, Math.Min(n, Frames() - f)))
            If Wav IsNot Nothing Then
                Dim w As Integer = Bits \ 8, b(n * Chans * w - 1) As Byte
                Wav.Position = Off + f * Chans * w
                n = Wav.Read(b, 0, b.Length) \ (Chans * w)
                ReDim v(n * Chans - 1)
                For i = 0 To v.Length - 1
                    Dim o = i * w, x As Integer = 0
                    If Flt Then
                        v(i) = BitConverter.ToSingle(b, o)
                    ElseIf w = 1 Then
                        v(i) = (b(o) - 128) / 128.0F
                    Else
                        For k = 0 To w - 1
                            x = x Or (CInt(b(o + k)) << (32 - 8 * w + 8 * k))
                        Next
                        v(i) = CSng(x / 2147483648.0)
                    End If
                Next
            ElseIf Mp3 IsNot Nothing AndAlso n > 0 Then
                i0 = Math.Min(f, 2304) * Chans ' decode two frames ahead first: a seek loses the bit reservoir
                ReDim v(CInt(i0 + n * Chans - 1))
                Mp3.Position = (f * Chans - i0) * 4
                ReDim Preserve v(Mp3.ReadSamples(v, 0, v.Length) - 1)
            End If
            For i = CInt(i0) To v.Length - 1
                Dim c = Math.Min(i Mod Chans, 1)
                p(c) = Math.Max(p(c), Math.Abs(v(i)))
                If Chans = 1 Then p(1) = p(0)
            Next
            Return p
        End Function

        Public Sub Close()
            If Mp3 IsNot Nothing Then Mp3.Dispose()
            If Wav IsNot Nothing Then Wav.Dispose()
        End Sub
    End Class

    ' A channel: a position on the stood-in device clock over a Dec.
    Friend Class Chan
        Public D As Dec, Flags As BASSStream, State As BASSActive, Pos As Double, Mark As Long, Rev As Boolean, FreeSrc As Integer
        Public Rate As Integer, Vol As Integer = 100, Pan As Integer, Tempo As Single, Pitch As Single

        Public Function Len() As Long
            Return D.Frames() * D.Chans * 2
        End Function

        Public Function Copy() As Chan
            Return DirectCast(MemberwiseClone(), Chan)
        End Function
    End Class

    Public NotInheritable Class Bass
        Private Shared ReadOnly L As New Object, Chans As New Dictionary(Of Integer, Chan)
        Private Shared LastHandle As Integer

        ' The channel of handle h brought up to the clock (Nothing for a bad handle); call under L.
        Private Shared Function Ch(h As Integer) As Chan
            Dim c As Chan = Nothing
            If Not Chans.TryGetValue(h, c) OrElse c.State <> BASSActive.BASS_ACTIVE_PLAYING Then Return c
            Dim t = Diagnostics.Stopwatch.GetTimestamp()
            c.Pos += (t - c.Mark) / Diagnostics.Stopwatch.Frequency * c.Rate * c.D.Chans * 2 * (1 + c.Tempo / 100) * If(c.Rev, -1, 1)
            c.Mark = t
            If If(c.Rev, c.Pos <= 0, c.Pos >= c.Len()) Then
                c.Pos = Math.Max(0, Math.Min(c.Pos, c.Len()))
                c.State = BASSActive.BASS_ACTIVE_STOPPED
            End If
            Return c
        End Function

        Friend Shared Function Use(Of T)(h As Integer, bad As T, f As Func(Of Chan, T)) As T
            SyncLock L
                Dim c = Ch(h)
                Return If(c Is Nothing, bad, f(c))
            End SyncLock
        End Function

        Friend Shared Function Add(c As Chan) As Integer
            SyncLock L
                If c.Rate = 0 Then c.Rate = c.D.Freq
                LastHandle += 1
                Chans(LastHandle) = c
                Return LastHandle
            End SyncLock
        End Function

        Friend Shared Function Wrap(h As Integer, flags As BASSStream, reverse As Boolean) As Integer
            Return Use(h, 0, Function(s)
                                 Dim c = s.Copy()
                                 c.Flags = flags : c.State = BASSActive.BASS_ACTIVE_STOPPED : c.Tempo = 0
                                 c.FreeSrc = If(flags.HasFlag(BASSStream.BASS_FX_FREESOURCE), h, 0)
                                 If reverse Then c.Rev = True : c.Pos = c.Len()
                                 Return Add(c)
                             End Function)
        End Function

        Private Shared Function Ids() As List(Of Integer)
            SyncLock L
                Return New List(Of Integer)(Chans.Keys)
            End SyncLock
        End Function

        Friend Shared Function FileOf(h As Integer) As String
            Return Use(h, CStr(Nothing), Function(c) c.D.Path)
        End Function

        Public Shared Function BASS_Init(device As Integer, freq As Integer, flags As BASSInit, win As IntPtr) As Boolean
            ' Always True and no device is opened, where BASS_Init fails, for example, when the
            ' device is already initialized.
            Return True
        End Function

        Public Shared Function BASS_Free() As Boolean
            For Each h In Ids()
                BASS_StreamFree(h)
            Next
            Return True
        End Function

        Public Shared Function BASS_Stop() As Boolean
            For Each h In Ids()
                BASS_ChannelPause(h)
            Next
            Return True
        End Function

        ''' <summary>
        ''' Only RIFF WAVE files (integer PCM in whole bytes up to 32 bits, or 32-bit float) and MP3
        ''' files open here, and offset and length are ignored, where BASS also opens OGG and AIFF
        ''' files and honors both arguments.
        ''' </summary>
        Public Shared Function BASS_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSStream) As Integer
            Dim d As New Dec With {.Path = file}
            Try
                d.Size = New IO.FileInfo(file).Length
                d.Wav = New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Dim r As New IO.BinaryReader(d.Wav), hd = r.ReadBytes(12), id = Text.Encoding.ASCII.GetString(hd)
                If id.StartsWith("RIFF") AndAlso id.EndsWith("WAVE") Then
                    Dim ok = False
                    Do
                        Dim ck = Text.Encoding.ASCII.GetString(r.ReadBytes(4)), n As Long = r.ReadUInt32(), nx = d.Wav.Position + n + (n And 1)
                        If ck = "fmt " Then
                            Dim tag As Integer = r.ReadUInt16()
                            d.Chans = r.ReadUInt16() : d.Freq = r.ReadInt32() : r.ReadBytes(6) : d.Bits = r.ReadUInt16()
                            If tag = &HFFFE AndAlso n >= 26 Then r.ReadBytes(8) : tag = r.ReadUInt16()
                            d.Flt = tag = 3
                            ok = (tag = 1 AndAlso d.Bits Mod 8 = 0 AndAlso d.Bits <= 32 OrElse d.Flt AndAlso d.Bits = 32) AndAlso d.Chans > 0 AndAlso d.Freq > 0
                        ElseIf ck = "data" Then
                            If Not ok Then Exit Do
                            d.Off = d.Wav.Position
                            d.N = Math.Min(n, d.Size - d.Off) \ (d.Chans * d.Bits \ 8)
                            Return Add(New Chan With {.D = d, .Flags = flags})
                        End If
                        d.Wav.Position = nx
                    Loop
                    d.Close()
                    Return 0
                End If
                d.Wav.Dispose() : d.Wav = Nothing
                If Not id.StartsWith("ID3") AndAlso Not (hd(0) = &HFF AndAlso hd(1) >= &HE0) Then Return 0 ' MP3: an ID3v2 tag or a frame sync first
                d.Mp3 = New NLayer.MpegFile(file)
                d.Freq = d.Mp3.SampleRate : d.Chans = d.Mp3.Channels
                If d.Freq > 0 AndAlso d.Chans > 0 Then Return Add(New Chan With {.D = d, .Flags = flags})
            Catch
            End Try
            d.Close()
            Return 0
        End Function

        Public Shared Function BASS_StreamFree(handle As Integer) As Boolean
            Dim c As Chan = Nothing, used As Boolean
            SyncLock L
                If Not Chans.TryGetValue(handle, c) Then Return False
                Chans.Remove(handle)
                For Each o In Chans.Values
                    used = used OrElse o.D Is c.D
                Next
                If Not used Then c.D.Close()
            End SyncLock
            If c.FreeSrc <> 0 Then BASS_StreamFree(c.FreeSrc)
            Return True
        End Function

        Public Shared Function BASS_StreamGetFilePosition(handle As Integer, mode As BASSStreamFilePosition) As Long
            Return Use(handle, -1L, Function(c)
                                        ' The current file position is a linear estimate from the
                                        ' playback position, where BASS reports where its decoder
                                        ' is in the file.
                                        If mode = BASSStreamFilePosition.BASS_FILEPOS_CURRENT Then Return CLng(c.D.Size * c.Pos / Math.Max(1, c.Len()))
                                        Return If(mode = BASSStreamFilePosition.BASS_FILEPOS_START, 0, c.D.Size)
                                    End Function)
        End Function

        Public Shared Function BASS_ChannelGetLength(handle As Integer) As Long
            Return Use(handle, -1L, Function(c) c.Len())
        End Function

        Public Shared Function BASS_ChannelBytes2Seconds(handle As Integer, pos As Long) As Double
            Return Use(handle, -1.0, Function(c) pos / (c.D.Freq * c.D.Chans * 2.0))
        End Function

        Public Shared Function BASS_ChannelSeconds2Bytes(handle As Integer, secs As Double) As Long
            Return Use(handle, -1L, Function(c) CLng(secs * c.D.Freq) * c.D.Chans * 2)
        End Function

        Public Shared Function BASS_ChannelGetAttributes(handle As Integer, ByRef freq As Integer, ByRef volume As Integer, ByRef pan As Integer) As Boolean
            Dim c As Chan
            SyncLock L
                c = Ch(handle)
                If c Is Nothing Then Return False
                freq = c.Rate : volume = c.Vol : pan = c.Pan
            End SyncLock
            Return True
        End Function

        Public Shared Function BASS_ChannelSetAttributes(handle As Integer, freq As Integer, volume As Integer, pan As Integer) As Boolean
            Return Use(handle, False, Function(c)
                                          If freq >= 0 Then c.Rate = If(freq = 0, c.D.Freq, freq)
                                          If volume <> -1 Then c.Vol = Math.Max(0, Math.Min(100, volume))
                                          If pan <> -101 Then c.Pan = Math.Max(-100, Math.Min(100, pan))
                                          Return True
                                      End Function)
        End Function

        Public Shared Function BASS_ChannelGetInfo(handle As Integer) As BASS_CHANNELINFO
            Return Use(handle, Nothing, Function(c) New BASS_CHANNELINFO With {.freq = c.D.Freq, .chans = c.D.Chans, .flags = c.Flags})
        End Function

        Public Shared Function BASS_ChannelPlay(handle As Integer, restart As Boolean) As Boolean
            ' The BASS_STREAM_DECODE flag is not checked, so a decoding channel starts its clock
            ' here, where BASS refuses to play a decoding channel.
            Return Use(handle, False, Function(c)
                                          If restart Then c.Pos = If(c.Rev, c.Len(), 0)
                                          c.State = BASSActive.BASS_ACTIVE_PLAYING : c.Mark = Diagnostics.Stopwatch.GetTimestamp()
                                          Return True
                                      End Function)
        End Function

        Public Shared Function BASS_ChannelPause(handle As Integer) As Boolean
            Return Use(handle, False, Function(c)
                                          If c.State <> BASSActive.BASS_ACTIVE_PLAYING Then Return False
                                          c.State = BASSActive.BASS_ACTIVE_PAUSED
                                          Return True
                                      End Function)
        End Function

        Public Shared Function BASS_ChannelStop(handle As Integer) As Boolean
            Return Use(handle, False, Function(c)
                                          c.State = BASSActive.BASS_ACTIVE_STOPPED
                                          Return True
                                      End Function)
        End Function

        Public Shared Function BASS_ChannelIsActive(handle As Integer) As BASSActive
            Return Use(handle, BASSActive.BASS_ACTIVE_STOPPED, Function(c) c.State)
        End Function

        Public Shared Function BASS_ChannelGetPosition(handle As Integer) As Long
            Return Use(handle, -1L, Function(c) CLng(Math.Floor(c.Pos / (c.D.Chans * 2))) * c.D.Chans * 2)
        End Function

        Public Shared Function BASS_ChannelSetPosition(handle As Integer, pos As Long) As Boolean
            Return Use(handle, False, Function(c)
                                          If pos < 0 OrElse pos > c.Len() Then Return False
                                          c.Pos = pos : c.Mark = Diagnostics.Stopwatch.GetTimestamp()
                                          Return True
                                      End Function)
        End Function

        Public Shared Function BASS_ChannelGetLevel(handle As Integer) As Integer
            Return Use(handle, -1, Function(c)
                                       ' A channel that is not playing gives 0 here, where BASS
                                       ' returns -1 with a not-playing error.
                                       If c.State <> BASSActive.BASS_ACTIVE_PLAYING Then Return 0
                                       Dim p = c.D.Peak(CLng(c.Pos) \ (c.D.Chans * 2), c.D.Freq \ 50)
                                       Return CInt(Math.Min(1, p(0)) * 32768) Or CInt(Math.Min(1, p(1)) * 32768) << 16
                                   End Function)
        End Function
    End Class
End Namespace
