' Stand-in for the Un4seen BASS audio library (its channels and playback clock), written for this project.
' No sound is output: a playing channel's position follows a clock, computed lazily under one lock.
Imports System
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Linq

Namespace Un4seen.Bass

    Friend Class Chan
        Public Handle As Integer
        Public Flags As BASSFlag
        Public IsMixer As Boolean
        Public Src As AudioSource
        Public Url As UrlReader
        Public FileName As String
        Public Rate As Integer, Chans As Integer, Bps As Integer
        Public Pos As Double                  ' in frames
        Public State As BASSActive
        Public Mixer As Chan, MixPaused As Boolean, MixAutoFree As Boolean
        Public Vol As Single = 1
        Public Sliding As Boolean, SlideStop As Boolean, SlideFrom As Single, SlideTo As Single, SlideT0 As Double, SlideLen As Double
        Public LastT As Double
        Public ReadOnly Effects As New List(Of KeyValuePair(Of Integer, Object))
        Public ReadOnly Syncs As New List(Of Tuple(Of Integer, SYNCPROC, IntPtr))
        Public Buf As Single() = {}

        Public Sub New(rate As Integer, chans As Integer, flags As BASSFlag)
            Me.Rate = Math.Max(1, rate) : Me.Chans = Math.Max(1, chans) : Me.Flags = flags
            Bps = If((flags And BASSFlag.BASS_SAMPLE_FLOAT) <> 0, 4, 2)
            State = If(Decode, BASSActive.BASS_ACTIVE_PLAYING, BASSActive.BASS_ACTIVE_STOPPED)
        End Sub

        Public ReadOnly Property Decode As Boolean
            Get
                Return Not IsMixer AndAlso (Flags And BASSFlag.BASS_STREAM_DECODE) <> 0
            End Get
        End Property

        Public ReadOnly Property Block As Integer
            Get
                Return Chans * Bps
            End Get
        End Property

        ''' <summary>Length in frames; -1 when the channel has no end (mixer, dummy, internet stream).</summary>
        Public ReadOnly Property Frames As Long
            Get
                Return If(Src Is Nothing, -1, Src.Frames)
            End Get
        End Property

        ''' <summary>True while the clock moves this channel's position.</summary>
        Public ReadOnly Property Running As Boolean
            Get
                If State <> BASSActive.BASS_ACTIVE_PLAYING Then Return False
                If Mixer IsNot Nothing Then Return Not MixPaused AndAlso Mixer.State = BASSActive.BASS_ACTIVE_PLAYING
                Return Not Decode
            End Get
        End Property

        Public Function VolAt(t As Double) As Single
            If Not Sliding Then Return Vol
            Dim f = If(SlideLen <= 0, 1, Math.Min(1, (t - SlideT0) / SlideLen))
            Return CSng(SlideFrom + (SlideTo - SlideFrom) * f)
        End Function
    End Class

    Friend Module Eng
        Friend ReadOnly Lk As New Object
        Private ReadOnly All As New Dictionary(Of Integer, Chan)
        Private ReadOnly FxOwner As New Dictionary(Of Integer, Chan)
        Private ReadOnly FxParam As New Dictionary(Of Integer, Object)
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
                c.Handle = NewHandle()
                c.LastT = Now()
                All(c.Handle) = c
                Ok()
                Return c.Handle
            End SyncLock
        End Function

        ''' <summary>Brings all channels to the present, then finds one (Nothing and a handle error if invalid).
        ''' The caller holds Lk.</summary>
        Friend Function [Get](h As Integer) As Chan
            Tick()
            Dim c As Chan = Nothing
            If All.TryGetValue(h, c) Then Ok() Else Fail(BASSError.BASS_ERROR_HANDLE)
            Return c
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

        ''' <summary>A channel that ends or is stopped: freed if it has AUTOFREE, otherwise kept, stopped.</summary>
        Friend Sub Halt(c As Chan)
            c.Sliding = False
            If Not c.IsMixer AndAlso ((c.Flags And BASSFlag.BASS_STREAM_AUTOFREE) <> 0 OrElse (c.Mixer IsNot Nothing AndAlso c.MixAutoFree)) Then
                Free(c)
            Else
                c.State = BASSActive.BASS_ACTIVE_STOPPED
            End If
        End Sub

        Friend Sub Free(c As Chan)
            All.Remove(c.Handle)
            c.State = BASSActive.BASS_ACTIVE_STOPPED
            c.Mixer = Nothing
            If c.Src IsNot Nothing Then c.Src.Dispose()
            If c.Url IsNot Nothing Then c.Url.Close()
            For Each fx In FxOwner.Where(Function(p) p.Value Is c).Select(Function(p) p.Key).ToArray()
                FxOwner.Remove(fx) : FxParam.Remove(fx)
            Next
            c.Effects.Clear()
            If c.IsMixer Then
                For Each s In All.Values
                    If s.Mixer Is c Then s.Mixer = Nothing
                Next
            End If
        End Sub

        Friend Sub FreeAll()
            SyncLock Lk
                For Each c In All.Values.ToArray()
                    Free(c)
                Next
            End SyncLock
        End Sub

        ''' <summary>Reads n frames at pos of a file stream into c.Buf; returns the frames read.</summary>
        Friend Function ReadFrames(c As Chan, pos As Long, n As Integer) As Integer
            If c.Src Is Nothing OrElse n <= 0 OrElse pos < 0 Then Return 0
            If c.Buf.Length < n * c.Chans Then c.Buf = New Single(n * c.Chans - 1) {}
            Try
                Return c.Src.Read(pos, c.Buf, n)
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>Peaks (0..1) of the first n frames in c.Buf; a mono channel gives the same on both sides.</summary>
        Friend Sub Peaks(c As Chan, n As Integer, ByRef l As Single, ByRef r As Single)
            l = 0 : r = 0
            For i = 0 To n - 1
                Dim o = i * c.Chans
                l = Math.Max(l, Math.Abs(c.Buf(o)))
                r = Math.Max(r, Math.Abs(c.Buf(If(c.Chans > 1, o + 1, o))))
            Next
        End Sub

        ''' <summary>BASS level word: right peak in the high word, left in the low word, each 0..32768.</summary>
        Friend Function LevelWord(l As Double, r As Double) As Integer
            Dim lw = CInt(Math.Min(32768, Math.Round(l * 32768))), rw = CInt(Math.Min(32768, Math.Round(r * 32768)))
            Return (rw << 16) Or lw
        End Function

        ''' <summary>Peaks of what a running channel plays now: the 20 ms before its position, times its volume.</summary>
        Friend Sub PlayingPeaks(c As Chan, t As Double, ByRef l As Single, ByRef r As Single)
            If c.Url IsNot Nothing Then
                l = c.Url.PeakL : r = c.Url.PeakR
            Else
                Dim p = CLng(Math.Floor(c.Pos)), st = Math.Max(0, p - CLng(c.Rate * 0.02))
                Peaks(c, ReadFrames(c, st, CInt(p - st)), l, r)
            End If
            Dim v = c.VolAt(t)
            l *= v : r *= v
        End Sub

        ' ---- effects (FX parameter objects and DSP objects kept on a channel; nothing is processed) ----

        Friend Function AddEffect(h As Integer, o As Object, priority As Integer) As Boolean
            SyncLock Lk
                Dim c = [Get](h)
                If c Is Nothing Then Return False
                If c.Effects.Any(Function(p) p.Value Is o) Then Return True
                Dim i = c.Effects.FindIndex(Function(p) p.Key < priority)
                c.Effects.Insert(If(i < 0, c.Effects.Count, i), New KeyValuePair(Of Integer, Object)(priority, o))
                Return True
            End SyncLock
        End Function

        Friend Function RemoveEffect(h As Integer, o As Object) As Boolean
            SyncLock Lk
                Dim c = [Get](h)
                Return c IsNot Nothing AndAlso c.Effects.RemoveAll(Function(p) p.Value Is o) > 0
            End SyncLock
        End Function

        Friend Function EffectsOf(h As Integer) As IList(Of Object)
            SyncLock Lk
                Dim c = [Get](h)
                Return If(c Is Nothing, New List(Of Object), c.Effects.Select(Function(p) p.Value).ToList())
            End SyncLock
        End Function

        Friend Function SetFX(h As Integer, type As BASSFXType, priority As Integer) As Integer
            Dim par As Object
            Select Case type
                Case BASSFXType.BASS_FX_DX8_COMPRESSOR : par = New BASS_DX8_COMPRESSOR()
                Case BASSFXType.BASS_FX_DX8_ECHO : par = New BASS_DX8_ECHO()
                Case BASSFXType.BASS_FX_DX8_PARAMEQ : par = New BASS_DX8_PARAMEQ()
                Case BASSFXType.BASS_FX_DX8_REVERB : par = New BASS_DX8_REVERB()
                Case Else : Fail(BASSError.BASS_ERROR_ILLTYPE) : Return 0
            End Select
            SyncLock Lk
                If Not AddEffect(h, par, priority) Then Return 0
                Dim fx = NewHandle()
                FxOwner(fx) = [Get](h) : FxParam(fx) = par
                Return fx
            End SyncLock
        End Function

        Friend Function RemoveFX(h As Integer, fx As Integer) As Boolean
            SyncLock Lk
                Dim c = [Get](h), owner As Chan = Nothing
                If c Is Nothing OrElse Not FxOwner.TryGetValue(fx, owner) OrElse owner IsNot c Then Return Fail(BASSError.BASS_ERROR_HANDLE)
                RemoveEffect(h, FxParam(fx))
                FxOwner.Remove(fx) : FxParam.Remove(fx)
                Return True
            End SyncLock
        End Function

        ''' <summary>Copies the public fields of one parameter object into another of the same type.</summary>
        Friend Function CopyFX(fx As Integer, par As Object, toStored As Boolean) As Boolean
            SyncLock Lk
                Dim stored As Object = Nothing
                If Not FxParam.TryGetValue(fx, stored) Then Return Fail(BASSError.BASS_ERROR_HANDLE)
                If par Is Nothing OrElse par.GetType() IsNot stored.GetType() Then Return Fail(BASSError.BASS_ERROR_ILLPARAM)
                For Each f In stored.GetType().GetFields()
                    If toStored Then f.SetValue(stored, f.GetValue(par)) Else f.SetValue(par, f.GetValue(stored))
                Next
                Ok()
                Return True
            End SyncLock
        End Function

        ''' <summary>Calls the META syncs of a channel (outside the lock).</summary>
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
