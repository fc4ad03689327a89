' Stand-in for the Un4seen BASS audio library / Bass.Net wrapper (the Un4seen.Bass.Bass class), written
' for this project. Invalid handles give -1 / 0 / False / STOPPED and set the error code; nothing throws.
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions

Namespace Un4seen.Bass

    Public NotInheritable Class Bass
        Private Sub New()
        End Sub

        Private Shared initDevice As Integer = -1

        ' ---- devices and configuration ----

        Public Shared Function BASS_Init(device As Integer, freq As Integer, flags As BASSInit, win As IntPtr) As Boolean
            Dim count = BASS_GetDeviceInfos().Length
            If device < -1 OrElse device >= count Then Return Fail(BASSError.BASS_ERROR_DEVICE)
            initDevice = If(device = -1, Math.Min(1, count - 1), device)
            Ok()
            Return True
        End Function

        Public Shared Function BASS_RecordInit(device As Integer) As Boolean
            Dim count = BASS_RecordGetDeviceInfos().Length
            If device < -1 OrElse device >= count OrElse count = 0 Then Return Fail(BASSError.BASS_ERROR_DEVICE)
            Ok()
            Return True
        End Function

        Public Shared Function BASS_GetDevice() As Integer
            Ok()
            Return initDevice
        End Function

        Public Shared Function BASS_Free() As Boolean
            FreeAll()
            initDevice = -1
            Ok()
            Return True
        End Function

        Public Shared Function BASS_SetConfig([option] As BASSConfig, newvalue As Integer) As Boolean
            Ok()
            Return True
        End Function

        ''' <summary>Device 0 "No sound", then this machine's sound cards (/proc/asound/cards).</summary>
        Public Shared Function BASS_GetDeviceInfos() As BASS_DEVICEINFO()
            Dim l As New List(Of BASS_DEVICEINFO) From {New BASS_DEVICEINFO With {.name = "No sound"}}
            For Each line In ProcLines("/proc/asound/cards")
                Dim m = Regex.Match(line, "^\s*\d+\s+\[([^\]]*)\]:\s*(.*)$")
                If Not m.Success Then Continue For
                Dim s = m.Groups(2).Value, i = s.IndexOf(" - ")
                l.Add(New BASS_DEVICEINFO With {.name = If(i >= 0, s.Substring(i + 3), s).Trim(), .driver = m.Groups(1).Value.Trim()})
            Next
            Return l.ToArray()
        End Function

        ''' <summary>This machine's capture devices (/proc/asound/pcm entries that capture); may be empty.</summary>
        Public Shared Function BASS_RecordGetDeviceInfos() As BASS_DEVICEINFO()
            Return ProcLines("/proc/asound/pcm").Where(Function(l) l.Contains("capture")).
                Select(Function(l) New BASS_DEVICEINFO With {.name = l.Split(":"c)(2).Trim(), .driver = l.Split(":"c)(0).Trim()}).ToArray()
        End Function

        Private Shared Function ProcLines(path As String) As String()
            Try
                Return If(File.Exists(path), File.ReadAllLines(path), New String() {})
            Catch ex As Exception
                Return New String() {}
            End Try
        End Function

        ''' <summary>No plug-ins here: an empty dictionary.</summary>
        Public Shared Function BASS_PluginLoadDirectory(dir As String) As Dictionary(Of Integer, String)
            Ok()
            Return New Dictionary(Of Integer, String)
        End Function

        Public Shared Function BASS_ErrorGetCode() As BASSError
            Return ErrorCode
        End Function

        ' ---- streams ----

        ''' <summary>Opens and decodes a WAV or MP3 file (offset and length are not used: the whole file).</summary>
        Public Shared Function BASS_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSFlag) As Integer
            Dim err As BASSError
            Dim src = AudioSource.Open(file, err)
            If src Is Nothing Then Fail(err) : Return 0
            Return Add(New Chan(src.Rate, src.Chans, flags) With {.Src = src, .FileName = file})
        End Function

        Public Shared Function BASS_StreamCreateURL(url As String, offset As Integer, flags As BASSFlag, proc As DOWNLOADPROC, user As IntPtr) As Integer
            Dim r = If(url IsNot Nothing AndAlso url.StartsWith("http://", StringComparison.OrdinalIgnoreCase), UrlReader.Open(url), Nothing)
            If r Is Nothing Then Fail(BASSError.BASS_ERROR_FILEOPEN) : Return 0
            Dim c As New Chan(r.Rate, r.Chans, flags) With {.Url = r, .FileName = url}
            r.OnTitle = Sub() FireMeta(c)
            Return Add(c)
        End Function

        ''' <summary>A stream with no data (null proc = dummy stream): for byte/time conversions.</summary>
        Public Shared Function BASS_StreamCreate(freq As Integer, chans As Integer, flags As BASSFlag, proc As STREAMPROC, user As IntPtr) As Integer
            If freq <= 0 OrElse chans <= 0 Then Fail(BASSError.BASS_ERROR_ILLPARAM) : Return 0
            Return Add(New Chan(freq, chans, flags Or BASSFlag.BASS_STREAM_DECODE))
        End Function

        Public Shared Function BASS_StreamFree(handle As Integer) As Boolean
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return False
                Free(c)
                Return True
            End SyncLock
        End Function

        ' ---- playback ----

        Public Shared Function BASS_ChannelPlay(handle As Integer, restart As Boolean) As Boolean
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return False
                If c.Decode AndAlso c.Mixer Is Nothing Then Return Fail(BASSError.BASS_ERROR_DECODE)
                If restart OrElse (c.Frames >= 0 AndAlso c.Pos >= c.Frames) Then c.Pos = 0
                c.State = BASSActive.BASS_ACTIVE_PLAYING
                c.MixPaused = False
                Return True
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelStop(handle As Integer) As Boolean
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return False
                Halt(c)
                Return True
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelPause(handle As Integer) As Boolean
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return False
                If c.Mixer IsNot Nothing Then c.MixPaused = True : Return True
                If c.Decode Then Return Fail(BASSError.BASS_ERROR_DECODE)
                If c.State <> BASSActive.BASS_ACTIVE_PLAYING Then Return Fail(BASSError.BASS_ERROR_NOPLAY)
                c.State = BASSActive.BASS_ACTIVE_PAUSED
                Return True
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelIsActive(handle As Integer) As BASSActive
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return BASSActive.BASS_ACTIVE_STOPPED
                If c.State = BASSActive.BASS_ACTIVE_PLAYING AndAlso c.Mixer IsNot Nothing AndAlso c.MixPaused Then Return BASSActive.BASS_ACTIVE_PAUSED
                Return c.State
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelSetAttribute(handle As Integer, attrib As BASSAttribute, value As Single) As Boolean
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return False
                If attrib <> BASSAttribute.BASS_ATTRIB_VOL Then Return Fail(BASSError.BASS_ERROR_ILLTYPE)
                c.Sliding = False
                c.Vol = Math.Max(0, value)
                Return True
            End SyncLock
        End Function

        ''' <summary>Moves the volume linearly over time ms; a negative target fades to 0 and then stops the channel.</summary>
        Public Shared Function BASS_ChannelSlideAttribute(handle As Integer, attrib As BASSAttribute, value As Single, time As Integer) As Boolean
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return False
                If attrib <> BASSAttribute.BASS_ATTRIB_VOL Then Return Fail(BASSError.BASS_ERROR_ILLTYPE)
                Dim t = Now()
                c.SlideFrom = c.VolAt(t) : c.SlideTo = Math.Max(0, value) : c.SlideStop = value < 0
                c.SlideT0 = t : c.SlideLen = Math.Max(0, time) / 1000.0 : c.Sliding = True
                [Get](handle)   ' a zero-length slide takes effect at once
                Return True
            End SyncLock
        End Function

        ''' <summary>Only BASS_SYNC_META is known: proc is called when an internet stream's title changes.</summary>
        Public Shared Function BASS_ChannelSetSync(handle As Integer, type As BASSSync, param As Long, proc As SYNCPROC, user As IntPtr) As Integer
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return 0
                Dim h = NewHandle()
                If proc IsNot Nothing AndAlso type = BASSSync.BASS_SYNC_META Then c.Syncs.Add(Tuple.Create(h, proc, user))
                Return h
            End SyncLock
        End Function

        ' ---- positions (bytes in the stream's own decoded format) ----

        Public Shared Function BASS_ChannelGetLength(handle As Integer) As Long
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return -1
                If c.IsMixer Then Fail(BASSError.BASS_ERROR_NOTAVAIL) : Return -1
                Return Math.Max(0, c.Frames) * c.Block
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelGetPosition(handle As Integer) As Long
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return -1
                Return CLng(Math.Floor(c.Pos)) * c.Block
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelSetPosition(handle As Integer, pos As Long) As Boolean
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return False
                If c.Url IsNot Nothing OrElse c.IsMixer Then Return Fail(BASSError.BASS_ERROR_NOTAVAIL)
                Dim f = pos \ c.Block
                If f < 0 OrElse (c.Frames >= 0 AndAlso f > c.Frames) Then Return Fail(BASSError.BASS_ERROR_POSITION)
                c.Pos = f
                If c.Decode Then c.State = BASSActive.BASS_ACTIVE_PLAYING
                Return True
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelSetPosition(handle As Integer, seconds As Double) As Boolean
            Dim b = BASS_ChannelSeconds2Bytes(handle, seconds)
            Return b >= 0 AndAlso BASS_ChannelSetPosition(handle, b)
        End Function

        Public Shared Function BASS_ChannelSetPosition(handle As Integer, pos As Long, mode As BASSMode) As Boolean
            Return BASS_ChannelSetPosition(handle, pos)
        End Function

        Public Shared Function BASS_ChannelBytes2Seconds(handle As Integer, pos As Long) As Double
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return -1
                Return pos / (CDbl(c.Rate) * c.Block)
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelSeconds2Bytes(handle As Integer, pos As Double) As Long
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return -1
                Return CLng(Math.Floor(pos * c.Rate + 0.000001)) * c.Block
            End SyncLock
        End Function

        ' ---- data, levels, tags ----

        ''' <summary>On a decode channel: the next decoded bytes (advancing it). On a playing channel: the bytes at its position.</summary>
        Public Shared Function BASS_ChannelGetData(handle As Integer, buffer As Byte(), length As Integer) As Integer
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return -1
                If c.Src Is Nothing OrElse buffer Is Nothing Then Fail(BASSError.BASS_ERROR_NOTAVAIL) : Return -1
                Dim consume = c.Decode AndAlso c.Mixer Is Nothing
                Dim p = CLng(Math.Floor(c.Pos))
                Dim n = ReadFrames(c, p, Math.Min(length And &HFFFFFFF, buffer.Length) \ c.Block)
                If consume Then
                    c.Pos = p + n
                    If c.Pos >= c.Frames Then c.State = BASSActive.BASS_ACTIVE_STOPPED
                End If
                If n = 0 Then Fail(BASSError.BASS_ERROR_ENDED) : Return -1
                If c.Bps = 4 Then
                    System.Buffer.BlockCopy(c.Buf, 0, buffer, 0, n * c.Block)
                Else
                    For i = 0 To n * c.Chans - 1
                        Dim v = CInt(Math.Max(-32768, Math.Min(32767, Math.Round(c.Buf(i) * 32768))))
                        buffer(2 * i) = CByte(v And &HFF) : buffer(2 * i + 1) = CByte((v >> 8) And &HFF)
                    Next
                End If
                Return n * c.Block
            End SyncLock
        End Function

        ''' <summary>Peak level word (LOWORD left, HIWORD right, 0..32768). A decode channel is read 20 ms onward;
        ''' a mixer or playing channel is measured at its clock position, times volume; not playing gives 0.</summary>
        Public Shared Function BASS_ChannelGetLevel(handle As Integer) As Integer
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing Then Return -1
                Dim l As Single, r As Single, t = Now()
                If c.Decode AndAlso c.Mixer Is Nothing Then
                    If c.Src Is Nothing Then Return LevelWord(0, 0)
                    Dim p = CLng(Math.Floor(c.Pos))
                    Dim n = ReadFrames(c, p, CInt(c.Rate * 0.02))
                    c.Pos = p + n
                    If c.Pos >= c.Frames Then c.State = BASSActive.BASS_ACTIVE_STOPPED
                    If n = 0 Then Fail(BASSError.BASS_ERROR_ENDED) : Return -1
                    Peaks(c, n, l, r)
                ElseIf Not c.Running Then
                    Return 0
                ElseIf c.IsMixer Then
                    For Each s In Channels().Where(Function(x) x.Mixer Is c AndAlso x.Running)
                        Dim sl As Single, sr As Single
                        PlayingPeaks(s, t, sl, sr)
                        l += sl : r += sr
                    Next
                    Dim v = c.VolAt(t)
                    l *= v : r *= v
                Else
                    PlayingPeaks(c, t, l, r)
                End If
                Return LevelWord(l, r)
            End SyncLock
        End Function

        ''' <summary>The last ICY metadata block of an internet stream, e.g. {"StreamTitle='...';StreamUrl='...';"}; else empty.</summary>
        Public Shared Function BASS_ChannelGetTagsMETA(handle As Integer) As String()
            SyncLock Lk
                Dim c = [Get](handle)
                If c Is Nothing OrElse c.Url Is Nothing OrElse String.IsNullOrEmpty(c.Url.Meta) Then Return New String() {}
                Return New String() {c.Url.Meta}
            End SyncLock
        End Function

        ' ---- effects (kept on the channel; nothing is processed) ----

        Public Shared Function BASS_ChannelSetFX(handle As Integer, type As BASSFXType, priority As Integer) As Integer
            Return SetFX(handle, type, priority)
        End Function

        Public Shared Function BASS_ChannelRemoveFX(handle As Integer, fx As Integer) As Boolean
            Return RemoveFX(handle, fx)
        End Function

        Public Shared Function BASS_FXSetParameters(fx As Integer, par As Object) As Boolean
            Return CopyFX(fx, par, True)
        End Function

        Public Shared Function BASS_FXGetParameters(fx As Integer, par As Object) As Boolean
            Return CopyFX(fx, par, False)
        End Function
    End Class

    Public NotInheritable Class Utils
        Private Sub New()
        End Sub

        Public Shared Function LowWord32(dWord As Integer) As Integer
            Return dWord And &HFFFF
        End Function

        Public Shared Function HighWord32(dWord As Integer) As Integer
            Return (dWord >> 16) And &HFFFF
        End Function

        Public Shared Function LevelToDB(level As Integer, maxLevel As Integer) As Double
            Return 20 * Math.Log10(level / CDbl(maxLevel))
        End Function

        ''' <summary>Seconds as text: "MMSSF" -> mm:ss.f, "HHMMSS" -> HH:mm:ss, "HHMMSSFF" -> HH:mm:ss.ff (and alike).</summary>
        Public Shared Function FixTimespan(seconds As Double, format As String) As String
            Dim f = If(format, "MMSSF").ToUpperInvariant()
            Dim parts As New List(Of String)
            If f.Contains("HH") Then parts.Add("HH")
            If f.Contains("MM") Then parts.Add("mm")
            If f.Contains("SS") Then parts.Add("ss")
            Dim pattern = String.Join(":", parts)
            Dim digits = f.Count(Function(ch) ch = "F"c)
            If digits > 0 Then pattern &= "." & New String("f"c, Math.Min(7, digits))
            If Double.IsNaN(seconds) OrElse seconds < 0 OrElse seconds > 86400000 Then seconds = 0
            Return New DateTime(TimeSpan.FromSeconds(seconds).Ticks).ToString(pattern, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>What the stand-in decodes, for "bass.dll"; nothing for any other file.</summary>
        Public Shared Function BASSAddOnGetSupportedFileExtensions(file As String) As String
            Return If(file IsNot Nothing AndAlso IO.Path.GetFileName(file.Replace("\"c, "/"c)).ToLowerInvariant() = "bass.dll", "*.wav;*.mp3", "")
        End Function

        Public Shared Function BASSAddOnIsFileSupported(plugins As Dictionary(Of Integer, String), file As String) As Boolean
            If String.IsNullOrEmpty(file) Then Return False
            Dim ext = IO.Path.GetExtension(file).ToLowerInvariant()
            Return ext <> "" AndAlso BASSAddOnGetSupportedFileExtensions("bass.dll").Split(";"c).Contains("*" & ext)
        End Function
    End Class
End Namespace
