' Stand-in for the Un4seen BASS audio library / Bass.Net wrapper (the Un4seen.Bass.Bass and Utils classes),
' written for this project. Invalid handles give -1 / 0 / False / STOPPED and set the error code; nothing throws.
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions

Namespace Un4seen.Bass

Partial Public NotInheritable Class Bass
    Private Sub New()
    End Sub

    ' Whether the last BASS_RecordInit of this thread succeeded: BASS_RecordStart records from its device.
    <ThreadStatic> Private Shared recordInit As Boolean

    ' ---- devices, configuration, plug-ins (no initialisation is required before the other calls) ----

    Public Shared Function BASS_Init(device As Integer, freq As Integer, flags As BASSInit, win As IntPtr) As Boolean
        Dim count = BASS_GetDeviceInfos().Length
        If device < -1 OrElse device >= count Then Return Fail(BASSError.BASS_ERROR_DEVICE)
        Ok()
        Return True
    End Function

    Public Shared Function BASS_RecordInit(device As Integer) As Boolean
        recordInit = device >= -1 AndAlso device < BASS_RecordGetDeviceInfos().Length
        If Not recordInit Then Return Fail(BASSError.BASS_ERROR_DEVICE)
        Ok()
        Return True
    End Function

    Public Shared Function BASS_Free() As Boolean
        FreeAll()
        Ok()
        Return True
    End Function

    Public Shared Function BASS_SetConfig([option] As BASSConfig, newvalue As Integer) As Boolean
        Ok()
        Return True
    End Function

    ' Device 0 "No sound", then this machine's sound cards.
    Public Shared Function BASS_GetDeviceInfos() As BASS_DEVICEINFO()
        Dim l As New List(Of BASS_DEVICEINFO) From {New BASS_DEVICEINFO With {.name = "No sound"}}
        For Each line In ProcLines("/proc/asound/cards")
            Dim m = Regex.Match(line, "^\s*\d+\s+\[([^\]]*)\]:\s*(.*)$")
            If Not m.Success Then Continue For
            Dim s = m.Groups(2).Value, i = s.IndexOf(" - ")
            l.Add(New BASS_DEVICEINFO With {.name = If(i >= 0, s.Substring(i + 3), s).Trim()})
        Next
        Return l.ToArray()
    End Function

    ' This machine's capture devices; without any, a silent capture device of the stand-in's own.
    Public Shared Function BASS_RecordGetDeviceInfos() As BASS_DEVICEINFO()
        Dim l = ProcLines("/proc/asound/pcm").Where(Function(x) x.Contains("capture") AndAlso x.Split(":"c).Length > 2).
            Select(Function(x) New BASS_DEVICEINFO With {.name = x.Split(":"c)(2).Trim()}).ToArray()
        Return If(l.Length > 0, l, {New BASS_DEVICEINFO With {.name = "Silent capture"}})
    End Function

    Private Shared Function ProcLines(path As String) As String()
        Try
            Return File.ReadAllLines(path)
        Catch ex As Exception
            Return New String() {}
        End Try
    End Function

    Public Shared Function BASS_PluginLoadDirectory(dir As String) As Dictionary(Of Integer, String)
        Ok()
        Return New Dictionary(Of Integer, String)
    End Function

    Public Shared Function BASS_ErrorGetCode() As BASSError
        Return ErrorCode
    End Function

    ' ---- streams ----

    ' A WAV or MP3 file (offset and length are not used: the whole file is the stream).
    Public Shared Function BASS_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSFlag) As Integer
        Dim err As BASSError, src = AudioSource.Open(file, err)
        If src Is Nothing Then Fail(err) : Return 0
        Return Add(New Chan(src.Rate, src.Chans, flags) With {.Src = src, .FileName = file})
    End Function

    ' An http:// stream: its length is 0, it plays on the clock; its ICY metadata is kept.
    Public Shared Function BASS_StreamCreateURL(url As String, offset As Integer, flags As BASSFlag, proc As DOWNLOADPROC, user As IntPtr) As Integer
        Dim r = If(url IsNot Nothing AndAlso url.StartsWith("http://", StringComparison.OrdinalIgnoreCase), UrlReader.Open(url), Nothing)
        If r Is Nothing Then Fail(BASSError.BASS_ERROR_FILEOPEN) : Return 0
        Dim c As New Chan(r.Rate, r.Chans, flags) With {.Url = r, .FileName = url}
        r.OnTitle = Sub() FireMeta(c)
        Return Add(c)
    End Function

    ' A stream without data (null proc = dummy stream), for byte/time conversions.
    Public Shared Function BASS_StreamCreate(freq As Integer, chans As Integer, flags As BASSFlag, proc As STREAMPROC, user As IntPtr) As Integer
        If freq <= 0 OrElse chans <= 0 Then Fail(BASSError.BASS_ERROR_ILLPARAM) : Return 0
        Return Add(New Chan(freq, chans, flags Or BASSFlag.BASS_STREAM_DECODE))
    End Function

    Public Shared Function BASS_StreamFree(handle As Integer) As Boolean
        Return [On](handle, False, Function(c) Free(c))
    End Function

    ' ---- playback ----

    Public Shared Function BASS_ChannelPlay(handle As Integer, restart As Boolean) As Boolean
        Return [On](handle, False, Function(c)
            If c.Decode AndAlso c.Mixer Is Nothing Then Return Fail(BASSError.BASS_ERROR_DECODE)
            If restart OrElse (c.Frames >= 0 AndAlso c.Pos >= c.Frames) Then c.Pos = 0
            c.State = BASSActive.BASS_ACTIVE_PLAYING
            c.MixPaused = False
            Return True
        End Function)
    End Function

    ' Stops and holds the position (a stream with AUTOFREE is freed).
    Public Shared Function BASS_ChannelStop(handle As Integer) As Boolean
        Return [On](handle, False, Function(c) Halt(c))
    End Function

    ' A decode channel is PLAYING until its data is used up; a mixer source paused in its mixer is PAUSED.
    Public Shared Function BASS_ChannelIsActive(handle As Integer) As BASSActive
        Return [On](handle, BASSActive.BASS_ACTIVE_STOPPED,
                    Function(c) If(c.State = BASSActive.BASS_ACTIVE_PLAYING AndAlso c.Mixer IsNot Nothing AndAlso c.MixPaused, BASSActive.BASS_ACTIVE_PAUSED, c.State))
    End Function

    Public Shared Function BASS_ChannelSetAttribute(handle As Integer, attrib As BASSAttribute, value As Single) As Boolean
        Return BASS_ChannelSlideAttribute(handle, attrib, Math.Max(0, value), 0)
    End Function

    ' Moves the volume linearly over time ms; a negative target fades to 0, then stops the channel.
    Public Shared Function BASS_ChannelSlideAttribute(handle As Integer, attrib As BASSAttribute, value As Single, time As Integer) As Boolean
        Return [On](handle, False, Function(c)
            If attrib <> BASSAttribute.BASS_ATTRIB_VOL Then Return Fail(BASSError.BASS_ERROR_ILLTYPE)
            Dim t = Now()
            c.SlideFrom = c.VolAt(t) : c.SlideTo = Math.Max(0, value) : c.SlideStop = value < 0
            c.SlideT0 = t : c.SlideLen = Math.Max(0, time) / 1000.0 : c.Sliding = True
            [Get](handle)   ' a slide of 0 ms takes effect at once
            Return True
        End Function)
    End Function

    ' Only BASS_SYNC_META is known: proc (if any) is called when an internet stream's title changes.
    Public Shared Function BASS_ChannelSetSync(handle As Integer, type As BASSSync, param As Long, proc As SYNCPROC, user As IntPtr) As Integer
        Return [On](handle, 0, Function(c)
            Dim h = NewHandle()
            If proc IsNot Nothing AndAlso type = BASSSync.BASS_SYNC_META Then c.Syncs.Add(Tuple.Create(h, proc, user))
            Return h
        End Function)
    End Function

    ' ---- positions: bytes of the decoded format (rate x channels x 2 bytes, or 4 with BASS_SAMPLE_FLOAT) ----

    Public Shared Function BASS_ChannelGetLength(handle As Integer) As Long
        Return [On](handle, -1L, Function(c) If(c.IsMixer, -1L, Math.Max(0, c.Frames) * c.Block))
    End Function

    Public Shared Function BASS_ChannelGetPosition(handle As Integer) As Long
        Return [On](handle, -1L, Function(c) CLng(Math.Floor(c.Pos)) * c.Block)
    End Function

    Public Shared Function BASS_ChannelSetPosition(handle As Integer, pos As Long) As Boolean
        Return [On](handle, False, Function(c)
            If c.Url IsNot Nothing OrElse c.IsMixer Then Return Fail(BASSError.BASS_ERROR_NOTAVAIL)
            Dim f = pos \ c.Block
            If f < 0 OrElse (c.Frames >= 0 AndAlso f > c.Frames) Then Return Fail(BASSError.BASS_ERROR_POSITION)
            c.Pos = f
            If c.Decode Then c.State = BASSActive.BASS_ACTIVE_PLAYING
            Return True
        End Function)
    End Function

    Public Shared Function BASS_ChannelSetPosition(handle As Integer, seconds As Double) As Boolean
        Dim b = BASS_ChannelSeconds2Bytes(handle, seconds)
        Return b >= 0 AndAlso BASS_ChannelSetPosition(handle, b)
    End Function

    Public Shared Function BASS_ChannelSetPosition(handle As Integer, pos As Long, mode As BASSMode) As Boolean
        Return BASS_ChannelSetPosition(handle, pos)
    End Function

    Public Shared Function BASS_ChannelBytes2Seconds(handle As Integer, pos As Long) As Double
        Return [On](handle, -1.0, Function(c) pos / (CDbl(c.Rate) * c.Block))
    End Function

    Public Shared Function BASS_ChannelSeconds2Bytes(handle As Integer, pos As Double) As Long
        Return [On](handle, -1L, Function(c) CLng(Math.Floor(pos * c.Rate + 0.000001)) * c.Block)
    End Function

    ' ---- data, levels, metadata ----

    ' A decode channel gives its next decoded bytes (and moves on); another channel the bytes at its position.
    Public Shared Function BASS_ChannelGetData(handle As Integer, buffer As Byte(), length As Integer) As Integer
        Return [On](handle, -1, Function(c)
            If c.IsMixer AndAlso buffer IsNot Nothing Then Return MixerGetData(c, buffer, length)
            If c.Src Is Nothing OrElse buffer Is Nothing Then Fail(BASSError.BASS_ERROR_NOTAVAIL) : Return -1
            Dim n = Consume(c, Math.Min(length And &HFFFFFFF, buffer.Length) \ c.Block)
            If n = 0 Then Return -1
            If c.Bps = 4 Then
                System.Buffer.BlockCopy(c.Buf, 0, buffer, 0, n * c.Block)
            Else
                For i = 0 To n * c.Chans - 1
                    Dim v = CInt(Math.Max(-32768, Math.Min(32767, Math.Round(c.Buf(i) * 32768))))
                    buffer(2 * i) = CByte(v And &HFF) : buffer(2 * i + 1) = CByte((v >> 8) And &HFF)
                Next
            End If
            Return n * c.Block
        End Function)
    End Function

    ' Reads n frames at the position into c.Buf; a decode channel outside a mixer moves on (STOPPED at its end).
    Private Shared Function Consume(c As Chan, n As Integer) As Integer
        Dim p = CLng(Math.Floor(c.Pos))
        n = ReadFrames(c, p, n)
        If c.Decode AndAlso c.Mixer Is Nothing Then
            c.Pos = p + n
            If c.Pos >= c.Frames Then c.State = BASSActive.BASS_ACTIVE_STOPPED
        End If
        If n = 0 Then Fail(BASSError.BASS_ERROR_ENDED)
        Return n
    End Function

    ' Peak level: LOWORD left, HIWORD right, 0..32768. A decode channel is read 20 ms onward (-1 at its end);
    ' a mixer or playing channel is measured at its clock position, times its volume and gains; not playing gives 0.
    Public Shared Function BASS_ChannelGetLevel(handle As Integer) As Integer
        Return [On](handle, -1, Function(c)
            Dim l As Single, r As Single, t = Now()
            If c.Decode AndAlso c.Mixer Is Nothing Then
                If c.Src Is Nothing Then Return 0
                Dim n = Consume(c, CInt(c.Rate * 0.02))
                If n = 0 Then Return -1
                Peaks(c, n, l, r)
            ElseIf Not c.Running Then
                Return 0
            ElseIf c.IsMixer Then
                For Each s In Channels().Where(Function(x) x.Mixer Is c AndAlso x.Running)
                    Dim sl As Single, sr As Single
                    PlayingPeaks(s, t, sl, sr)
                    l += sl : r += sr
                Next
                Dim g = c.VolAt(t) * GainOf(c)
                l *= g : r *= g
            Else
                PlayingPeaks(c, t, l, r)
            End If
            Return LevelWord(l, r)
        End Function)
    End Function

    ' The last ICY metadata block of an internet stream, e.g. {"StreamTitle='...';StreamUrl='...';"}; else
    ' Nothing, as BASS gives no tags before a stream has sent a metadata block.
    Public Shared Function BASS_ChannelGetTagsMETA(handle As Integer) As String()
        Return [On](handle, Nothing,
                    Function(c) If(c.Url Is Nothing OrElse String.IsNullOrEmpty(c.Url.Meta), Nothing, New String() {c.Url.Meta}))
    End Function

    ' ---- effects: kept on the channel; nothing is processed ----

    Public Shared Function BASS_ChannelSetFX(handle As Integer, type As BASSFXType, priority As Integer) As Integer
        Return SetFX(handle, type, priority)
    End Function

    Public Shared Function BASS_ChannelRemoveFX(handle As Integer, fx As Integer) As Boolean
        Return RemoveFX(handle, fx)
    End Function

    Public Shared Function BASS_FXSetParameters(fx As Integer, par As Object) As Boolean
        Return CopyFX(fx, par, True)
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

    ' "MMSSF" -> mm:ss.f, "HHMMSS" -> HH:mm:ss, "HHMMSSFF" -> HH:mm:ss.ff (hours wrap at 24, minutes without HH at 60).
    Public Shared Function FixTimespan(seconds As Double, format As String) As String
        Dim f = If(format, "MMSSF").ToUpperInvariant(), parts As New List(Of String)
        If f.Contains("HH") Then parts.Add("HH")
        If f.Contains("MM") Then parts.Add("mm")
        If f.Contains("SS") Then parts.Add("ss")
        Dim pattern = String.Join(":", parts), digits = Math.Min(7, f.Count(Function(ch) ch = "F"c))
        If digits > 0 Then pattern &= "." & New String("f"c, digits)
        If Double.IsNaN(seconds) OrElse seconds < 0 OrElse seconds > 86400000 Then seconds = 0
        Return New DateTime(TimeSpan.FromSeconds(seconds).Ticks).ToString(pattern, Globalization.CultureInfo.InvariantCulture)
    End Function

    ' What the stand-in decodes, for "bass.dll"; nothing for any other file.
    Public Shared Function BASSAddOnGetSupportedFileExtensions(file As String) As String
        Return If(file IsNot Nothing AndAlso Path.GetFileName(file.Replace("\"c, "/"c)).ToLowerInvariant() = "bass.dll", "*.wav;*.mp3", "")
    End Function

    Public Shared Function BASSAddOnIsFileSupported(plugins As Dictionary(Of Integer, String), file As String) As Boolean
        Dim ext = If(String.IsNullOrEmpty(file), "", Path.GetExtension(file).ToLowerInvariant())
        Return ext <> "" AndAlso BASSAddOnGetSupportedFileExtensions("bass.dll").Split(";"c).Contains("*" & ext)
    End Function
End Class

End Namespace
