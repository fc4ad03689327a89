' Stand-in for the Un4seen BASS audio library (its channels and playback clock), written for this project.
' No sound is output: the position of a playing channel follows a clock, brought up to date (under one lock)
' at every call.
Imports System
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Linq

Namespace Un4seen.Bass

Friend Class Chan
    Public Handle As Integer, Flags As BASSFlag, IsMixer As Boolean
    Public Src As AudioSource, Url As UrlReader, FileName As String
    Public Rate As Integer, Chans As Integer, Bps As Integer
    Public Pos As Double                          ' in frames
    Public State As BASSActive
    Public Mixer As Chan, MixPaused As Boolean, MixAutoFree As Boolean
    Public Vol As Single = 1, Sliding As Boolean, SlideStop As Boolean, SlideFrom As Single, SlideTo As Single
    Public SlideT0 As Double, SlideLen As Double, LastT As Double
    Public ReadOnly Effects As New List(Of KeyValuePair(Of Integer, Object))
    Public ReadOnly Syncs As New List(Of Tuple(Of Integer, SYNCPROC, IntPtr))
    Public Buf As Single() = {}

    Public ReadOnly Decode As Boolean, Block As Integer

    Public Sub New(rate As Integer, chans As Integer, flags As BASSFlag, Optional mixer As Boolean = False)
        Me.Rate = Math.Max(1, rate) : Me.Chans = Math.Max(1, chans) : Me.Flags = flags : IsMixer = mixer
        Bps = If((flags And BASSFlag.BASS_SAMPLE_FLOAT) <> 0, 4, 2) : Block = Me.Chans * Bps
        Decode = Not mixer AndAlso (flags And BASSFlag.BASS_STREAM_DECODE) <> 0
        State = If(Decode, BASSActive.BASS_ACTIVE_PLAYING, BASSActive.BASS_ACTIVE_STOPPED)
    End Sub

    ' Length in frames; -1 when the channel has no end (mixer, dummy, internet stream).
    Public ReadOnly Property Frames As Long
        Get
            Return If(Src Is Nothing, -1, Src.Frames)
        End Get
    End Property

    ' True while the clock moves this channel.
    Public ReadOnly Property Running As Boolean
        Get
            If State <> BASSActive.BASS_ACTIVE_PLAYING Then Return False
            If Mixer IsNot Nothing Then Return Not MixPaused AndAlso Mixer.State = BASSActive.BASS_ACTIVE_PLAYING
            Return Not Decode
        End Get
    End Property

    Public Function VolAt(t As Double) As Single
        If Not Sliding Then Return Vol
        Return CSng(SlideFrom + (SlideTo - SlideFrom) * If(SlideLen <= 0, 1, Math.Min(1, (t - SlideT0) / SlideLen)))
    End Function
End Class

Friend Module Eng
    Friend ReadOnly Lk As New Object
    Private ReadOnly All As New Dictionary(Of Integer, Chan)
    Private ReadOnly Fx As New Dictionary(Of Integer, Tuple(Of Chan, Object))     ' fx handle -> channel, parameters
    Private ReadOnly Clock As Stopwatch = Stopwatch.StartNew()
    Private NextHandle As Integer = &H10000
    <ThreadStatic> Private LastError As BASSError

    Friend ReadOnly Property ErrorCode As BASSError
        Get
            Return LastError
        End Get
    End Property

    Friend Function Fail(e As BASSError) As Boolean
        LastError = e
        Return False
    End Function

    Friend Sub Ok()
        LastError = BASSError.BASS_OK
    End Sub

    Friend Function Now() As Double
        Return Clock.Elapsed.TotalSeconds
    End Function

    Friend Function NewHandle() As Integer
        SyncLock Lk
            NextHandle += 1
            Return NextHandle
        End SyncLock
    End Function

    Friend Function Add(c As Chan) As Integer
        SyncLock Lk
            Tick()
            c.Handle = NewHandle() : c.LastT = Now()
            All(c.Handle) = c
            Ok()
            Return c.Handle
        End SyncLock
    End Function

    ' Brings every channel up to the present, then finds one (Nothing, with a handle error, if invalid).
    ' The caller holds Lk.
    Friend Function [Get](h As Integer) As Chan
        Tick()
        Dim c As Chan = Nothing
        If All.TryGetValue(h, c) Then Ok() Else Fail(BASSError.BASS_ERROR_HANDLE)
        Return c
    End Function

    ' Runs f on the channel under the lock, the clock brought up to date; for an invalid handle: bad.
    Friend Function [On](Of T)(handle As Integer, bad As T, f As Func(Of Chan, T)) As T
        SyncLock Lk
            Dim c = [Get](handle)
            Return If(c Is Nothing, bad, f(c))
        End SyncLock
    End Function

    Friend Function Channels() As Chan()
        Return All.Values.ToArray()
    End Function

    Private Sub Tick()
        Dim t = Now()
        For Each c In All.Values.ToArray()
            Dim t0 = c.LastT, tEnd = t, ends = False
            c.LastT = t
            If c.Sliding AndAlso c.SlideT0 + c.SlideLen <= t Then
                c.Vol = c.SlideTo : c.Sliding = False
                If c.SlideStop Then ends = True : tEnd = Math.Max(t0, c.SlideT0 + c.SlideLen)
            End If
            If c.Running Then
                c.Pos += (tEnd - t0) * c.Rate
                If c.Frames >= 0 AndAlso c.Pos >= c.Frames Then c.Pos = c.Frames : ends = True
            End If
            If ends Then Halt(c)
        Next
    End Sub

    ' A channel that ends or is stopped: freed if it has AUTOFREE (its own or its mixer's), else held, stopped.
    Friend Function Halt(c As Chan) As Boolean
        c.Sliding = False
        If Not c.IsMixer AndAlso ((c.Flags And BASSFlag.BASS_STREAM_AUTOFREE) <> 0 OrElse (c.Mixer IsNot Nothing AndAlso c.MixAutoFree)) Then Return Free(c)
        c.State = BASSActive.BASS_ACTIVE_STOPPED
        Return True
    End Function

    Friend Function Free(c As Chan) As Boolean
        All.Remove(c.Handle)
        c.State = BASSActive.BASS_ACTIVE_STOPPED : c.Mixer = Nothing
        If c.Src IsNot Nothing Then c.Src.Dispose()
        If c.Url IsNot Nothing Then c.Url.Close()
        For Each h In Fx.Where(Function(p) p.Value.Item1 Is c).Select(Function(p) p.Key).ToArray()
            Fx.Remove(h)
        Next
        c.Effects.Clear()
        For Each s In All.Values.Where(Function(x) x.Mixer Is c)
            s.Mixer = Nothing
        Next
        Return True
    End Function

    Friend Sub FreeAll()
        SyncLock Lk
            For Each c In All.Values.ToArray()
                Free(c)
            Next
        End SyncLock
    End Sub

    ' Reads n frames at pos of a file stream into c.Buf; returns the frames read.
    Friend Function ReadFrames(c As Chan, pos As Long, n As Integer) As Integer
        If c.Src Is Nothing OrElse n <= 0 OrElse pos < 0 Then Return 0
        If c.Buf.Length < n * c.Chans Then c.Buf = New Single(n * c.Chans - 1) {}
        Try
            Return c.Src.Read(pos, c.Buf, n)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ' Peaks (0..1) of the first n frames in c.Buf; a mono channel gives the same on both sides.
    Friend Sub Peaks(c As Chan, n As Integer, ByRef l As Single, ByRef r As Single)
        l = 0 : r = 0
        For i = 0 To n - 1
            Dim o = i * c.Chans
            l = Math.Max(l, Math.Abs(c.Buf(o)))
            r = Math.Max(r, Math.Abs(c.Buf(If(c.Chans > 1, o + 1, o))))
        Next
    End Sub

    Friend Function LevelWord(l As Double, r As Double) As Integer
        Return (CInt(Math.Min(32768, Math.Round(r * 32768))) << 16) Or CInt(Math.Min(32768, Math.Round(l * 32768)))
    End Function

    ' Peaks of what a running channel plays now: the 20 ms before its position, times its volume and gains.
    Friend Sub PlayingPeaks(c As Chan, t As Double, ByRef l As Single, ByRef r As Single)
        If c.Url IsNot Nothing Then
            l = c.Url.PeakL : r = c.Url.PeakR
        Else
            Dim p = CLng(Math.Floor(c.Pos)), st = Math.Max(0, p - CLng(c.Rate * 0.02))
            Peaks(c, ReadFrames(c, st, CInt(p - st)), l, r)
        End If
        Dim g = c.VolAt(t) * GainOf(c)
        l *= g : r *= g
    End Sub

    ' ---- effects: FX parameter objects and DSP objects on a channel, highest priority first ----

    Friend Function AddEffect(h As Integer, o As Object, priority As Integer) As Boolean
        Return [On](h, False, Function(c)
            If c.Effects.Any(Function(p) p.Value Is o) Then Return True
            Dim i = c.Effects.FindIndex(Function(p) p.Key < priority)
            c.Effects.Insert(If(i < 0, c.Effects.Count, i), New KeyValuePair(Of Integer, Object)(priority, o))
            Return True
        End Function)
    End Function

    Friend Function RemoveEffect(h As Integer, o As Object) As Boolean
        Return [On](h, False, Function(c) c.Effects.RemoveAll(Function(p) p.Value Is o) > 0)
    End Function

    ' The product of the gains of the DSP_Gain objects on a channel (1 without any): they scale its samples.
    Friend Function GainOf(c As Chan) As Single
        Dim g = 1.0
        For Each d In c.Effects.Select(Function(p) p.Value).OfType(Of Misc.DSP_Gain)()
            g *= d.Gain
        Next
        Return CSng(g)
    End Function

    Friend Function SetFX(h As Integer, type As BASSFXType, priority As Integer) As Integer
        Dim par As Object
        Select Case type
            Case BASSFXType.BASS_FX_DX8_COMPRESSOR : par = New BASS_DX8_COMPRESSOR()
            Case BASSFXType.BASS_FX_DX8_PARAMEQ : par = New BASS_DX8_PARAMEQ()
            Case BASSFXType.BASS_FX_DX8_REVERB : par = New BASS_DX8_REVERB()
            Case Else : Fail(BASSError.BASS_ERROR_ILLTYPE) : Return 0
        End Select
        SyncLock Lk
            If Not AddEffect(h, par, priority) Then Return 0
            Dim fxh = NewHandle()
            Fx(fxh) = Tuple.Create([Get](h), par)
            Return fxh
        End SyncLock
    End Function

    Friend Function RemoveFX(h As Integer, fxh As Integer) As Boolean
        SyncLock Lk
            Dim c = [Get](h), e As Tuple(Of Chan, Object) = Nothing
            If c Is Nothing OrElse Not Fx.TryGetValue(fxh, e) OrElse e.Item1 IsNot c Then Return Fail(BASSError.BASS_ERROR_HANDLE)
            Fx.Remove(fxh)
            Return RemoveEffect(h, e.Item2)
        End SyncLock
    End Function

    ' Copies the public fields between an effect's stored parameters and par (same class).
    Friend Function CopyFX(fxh As Integer, par As Object, toStored As Boolean) As Boolean
        SyncLock Lk
            Dim e As Tuple(Of Chan, Object) = Nothing
            If Not Fx.TryGetValue(fxh, e) Then Return Fail(BASSError.BASS_ERROR_HANDLE)
            Dim stored = e.Item2
            If par Is Nothing OrElse par.GetType() IsNot stored.GetType() Then Return Fail(BASSError.BASS_ERROR_ILLPARAM)
            For Each f In stored.GetType().GetFields()
                If toStored Then f.SetValue(stored, f.GetValue(par)) Else f.SetValue(par, f.GetValue(stored))
            Next
            Ok()
            Return True
        End SyncLock
    End Function

    ' Calls the META syncs of a channel (outside the lock).
    Friend Sub FireMeta(c As Chan)
        Dim syncs As Tuple(Of Integer, SYNCPROC, IntPtr)()
        SyncLock Lk
            syncs = c.Syncs.ToArray()
        End SyncLock
        For Each s In syncs
            Try
                s.Item2.Invoke(s.Item1, c.Handle, 0, s.Item3)
            Catch ex As Exception
            End Try
        Next
    End Sub
End Module

End Namespace
