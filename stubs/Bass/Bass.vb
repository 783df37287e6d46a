' Stand-in for Un4seen.Bass, the .NET API of the BASS sound library, with only the members that
' DrumStik calls. Files are decoded for real to 16-bit PCM (WAV through NAudio.Core, Ogg Vorbis
' through NVorbis) and samples and channels keep their data and volume. The sound device is not
' rebuilt: BASS_Init starts a plain stand-in device, and BASS_ChannelPlay writes one line to
' standard output for each play instead of sounding.
Imports System.Globalization
Imports System.IO
Imports NAudio.Wave

Namespace Un4seen.Bass

    <Flags()>
    Public Enum BASSInit
        BASS_DEVICE_DEFAULT = 0
    End Enum

    <Flags()>
    Public Enum BASSFlag
        BASS_STREAM_DECODE = &H200000
    End Enum

    Public Enum BASSAttribute
        BASS_ATTRIB_VOL = 2
    End Enum

    Public Class BASS_CHANNELINFO
        Public freq As Integer
        Public chans As Integer
        Public flags As BASSFlag

        Public Overrides Function ToString() As String
            Return String.Format("{0} Hz, {1} channel(s), 16 bit, {2}", freq, chans, flags)
        End Function
    End Class

    Public NotInheritable Class Bass

        ' A decoding stream: 16-bit PCM data, its format and the read position.
        Private Class Sound
            Public Data As Byte()
            Public Freq As Integer
            Public Chans As Integer
            Public Flags As BASSFlag
            Public Position As Integer
        End Class

        Private Class Sample
            Inherits Sound
        End Class

        ' A channel plays a sample; Played runs from its last play.
        Private Class Channel
            Public Sample As Sample
            Public Volume As Single = 1
            Public Played As Stopwatch
        End Class

        Private Shared ReadOnly Registry As New Dictionary(Of Integer, Object)
        Private Shared LastHandle As Integer
        Private Shared Device As Stopwatch

        Private Sub New()
        End Sub

        Private Shared Function Add(item As Object) As Integer
            SyncLock Registry
                LastHandle += 1
                Registry(LastHandle) = item
                Return LastHandle
            End SyncLock
        End Function

        Private Shared Function Find(handle As Integer) As Object
            Dim item As Object = Nothing
            SyncLock Registry
                Registry.TryGetValue(handle, item)
            End SyncLock
            Return item
        End Function

        ' The data and format behind a stream, a sample or a channel.
        Private Shared Function SoundOf(handle As Integer) As Sound
            Dim item As Object = Find(handle)
            If TypeOf item Is Channel Then Return DirectCast(item, Channel).Sample
            Return TryCast(item, Sound)
        End Function

        Public Shared Function BASS_Init(device As Integer, freq As Integer, flags As BASSInit, win As IntPtr) As Boolean
            If Bass.Device IsNot Nothing Then Return False
            Bass.Device = Stopwatch.StartNew()
            Return True
        End Function

        Public Shared Function BASS_Free() As Boolean
            If Device Is Nothing Then Return False
            Device = Nothing
            SyncLock Registry
                Registry.Clear()
            End SyncLock
            Return True
        End Function

        ''' <summary>
        ''' This stub only clears each channel's play clock, so channel positions read 0 afterwards;
        ''' BASS stops the output device itself, and every channel on it with it.
        ''' </summary>
        Public Shared Function BASS_Stop() As Boolean
            SyncLock Registry
                For Each item As Object In Registry.Values
                    If TypeOf item Is Channel Then DirectCast(item, Channel).Played = Nothing
                Next
            End SyncLock
            Return Device IsNot Nothing
        End Function

        ''' <summary>
        ''' The offset and length arguments are ignored and the whole file is decoded up front,
        ''' always to 16-bit data; in BASS, offset and length choose the part of the file the stream
        ''' covers.
        ''' </summary>
        Public Shared Function BASS_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSFlag) As Integer
            Dim stream As New Sound With {.Flags = flags}
            Try
                Dim magic(3) As Byte
                Using input As FileStream = System.IO.File.OpenRead(file)
                    input.Read(magic, 0, 4)
                End Using
                Using pcm As New MemoryStream()
                    If System.Text.Encoding.ASCII.GetString(magic) = "OggS" Then
                        Using reader As New NVorbis.VorbisReader(file)
                            stream.Freq = reader.SampleRate
                            stream.Chans = reader.Channels
                            WritePcm16(pcm, Function(buffer) reader.ReadSamples(buffer, 0, buffer.Length))
                        End Using
                    Else
                        Using reader As New WaveFileReader(file)
                            stream.Freq = reader.WaveFormat.SampleRate
                            stream.Chans = reader.WaveFormat.Channels
                            Dim samples As ISampleProvider = reader.ToSampleProvider()
                            WritePcm16(pcm, Function(buffer) samples.Read(buffer, 0, buffer.Length))
                        End Using
                    End If
                    stream.Data = pcm.ToArray()
                End Using
            Catch ex As Exception
                Return 0
            End Try
            Return Add(stream)
        End Function

        ' Writes the float samples that read hands out as 16-bit little-endian PCM.
        Private Shared Sub WritePcm16(pcm As Stream, read As Func(Of Single(), Integer))
            Dim buffer(4095) As Single
            Dim count As Integer = read(buffer)
            Do While count > 0
                For i As Integer = 0 To count - 1
                    Dim value As Short = CShort(Math.Round(Math.Max(-1.0F, Math.Min(1.0F, buffer(i))) * 32767))
                    pcm.WriteByte(CByte(value And &HFF))
                    pcm.WriteByte(CByte((value >> 8) And &HFF))
                Next
                count = read(buffer)
            Loop
        End Sub

        Public Shared Function BASS_StreamFree(handle As Integer) As Boolean
            Dim stream As Sound = TryCast(Find(handle), Sound)
            If stream Is Nothing OrElse TypeOf stream Is Sample Then Return False
            SyncLock Registry
                Return Registry.Remove(handle)
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelSeconds2Bytes(handle As Integer, pos As Double) As Long
            Dim sound As Sound = SoundOf(handle)
            If sound Is Nothing Then Return -1
            Return CLng(Math.Floor(pos * sound.Freq)) * sound.Chans * 2
        End Function

        Public Shared Function BASS_ChannelBytes2Seconds(handle As Integer, pos As Long) As Double
            Dim sound As Sound = SoundOf(handle)
            If sound Is Nothing Then Return -1
            Return pos / (sound.Freq * sound.Chans * 2.0)
        End Function

        ' Hands out the decoded bytes from the stream's position and returns how many.
        Public Shared Function BASS_ChannelGetData(handle As Integer, buffer As Byte(), length As Integer) As Integer
            Dim stream As Sound = TryCast(Find(handle), Sound)
            If stream Is Nothing OrElse TypeOf stream Is Sample Then Return -1
            Dim count As Integer = Math.Min(Math.Min(length, buffer.Length), stream.Data.Length - stream.Position)
            Array.Copy(stream.Data, stream.Position, buffer, 0, count)
            stream.Position += count
            Return count
        End Function

        Public Shared Function BASS_ChannelGetInfo(handle As Integer, info As BASS_CHANNELINFO) As Boolean
            Dim sound As Sound = SoundOf(handle)
            If sound Is Nothing Then Return False
            info.freq = sound.Freq
            info.chans = sound.Chans
            info.flags = sound.Flags
            Return True
        End Function

        Public Shared Function BASS_ChannelGetLength(handle As Integer) As Long
            Dim sound As Sound = SoundOf(handle)
            If sound Is Nothing Then Return -1
            Return sound.Data.Length
        End Function

        ' A stream's read position; for a channel, the bytes played since its last play.
        Public Shared Function BASS_ChannelGetPosition(handle As Integer) As Long
            Dim channel As Channel = TryCast(Find(handle), Channel)
            If channel Is Nothing Then
                Dim stream As Sound = SoundOf(handle)
                If stream Is Nothing Then Return -1
                Return stream.Position
            End If
            Dim played As Stopwatch = channel.Played
            If played Is Nothing Then Return 0
            Return Math.Min(BASS_ChannelSeconds2Bytes(handle, played.Elapsed.TotalSeconds), channel.Sample.Data.Length)
        End Function

        Public Shared Function BASS_ChannelSetAttribute(handle As Integer, attrib As BASSAttribute, value As Single) As Boolean
            Dim channel As Channel = TryCast(Find(handle), Channel)
            If channel Is Nothing OrElse attrib <> BASSAttribute.BASS_ATTRIB_VOL Then Return False
            channel.Volume = value
            Return True
        End Function

        Public Shared Function BASS_ChannelPlay(handle As Integer, restart As Boolean) As Boolean
            Dim channel As Channel = TryCast(Find(handle), Channel)
            Dim device As Stopwatch = Bass.Device
            If channel Is Nothing OrElse device Is Nothing Then Return False
            If restart OrElse channel.Played Is Nothing Then channel.Played = Stopwatch.StartNew()
            Console.WriteLine(String.Format(CultureInfo.InvariantCulture, "{0:0.0} ms: channel {1}, {2} bytes, volume {3:0.00}",
                                            device.Elapsed.TotalMilliseconds, handle, channel.Sample.Data.Length, channel.Volume))
            Return True
        End Function

        Public Shared Function BASS_SampleCreate(length As Integer, freq As Integer, chans As Integer, max As Integer, flags As BASSFlag) As Integer
            If length <= 0 OrElse freq <= 0 OrElse chans <= 0 Then Return 0
            Return Add(New Sample With {.Data = New Byte(length - 1) {}, .Freq = freq, .Chans = chans, .Flags = flags})
        End Function

        Public Shared Function BASS_SampleSetData(handle As Integer, buffer As Byte()) As Boolean
            Dim sample As Sample = TryCast(Find(handle), Sample)
            If sample Is Nothing Then Return False
            Array.Copy(buffer, sample.Data, Math.Min(buffer.Length, sample.Data.Length))
            Return True
        End Function

        ''' <summary>
        ''' The onlynew argument is ignored, and every call adds a new channel with no cap from the
        ''' max given to BASS_SampleCreate; in BASS that max limits how many channels a sample can
        ''' have playing at once.
        ''' </summary>
        Public Shared Function BASS_SampleGetChannel(handle As Integer, onlynew As Boolean) As Integer
            Dim sample As Sample = TryCast(Find(handle), Sample)
            If sample Is Nothing Then Return 0
            Return Add(New Channel With {.Sample = sample})
        End Function

        ' Frees the sample and the channels playing it.
        Public Shared Function BASS_SampleFree(handle As Integer) As Boolean
            Dim sample As Sample = TryCast(Find(handle), Sample)
            If sample Is Nothing Then Return False
            SyncLock Registry
                For Each key As Integer In Registry.Keys.ToList()
                    Dim channel As Channel = TryCast(Registry(key), Channel)
                    If channel IsNot Nothing AndAlso channel.Sample Is sample Then Registry.Remove(key)
                Next
                Registry.Remove(handle)
            End SyncLock
            Return True
        End Function

    End Class

End Namespace
