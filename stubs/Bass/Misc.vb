' Stand-in for the Bass.Net wrapper's Un4seen.Bass.Misc helpers (WaveForm, DSP_Gain, DSP_Delay), written
' for this project. WaveForm really decodes the file; the DSPs only sit on the channel (nothing is processed).
Imports System
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Drawing
Imports System.Threading
Imports System.Windows.Forms
Imports Un4seen.Bass

Namespace Un4seen.Bass.Misc

    Public Delegate Sub WAVEFORMPROC(framesDone As Integer, framesTotal As Integer, elapsedTime As TimeSpan, finished As Boolean)

    ''' <summary>Peak envelope of an audio file, drawn as a bitmap with named markers.</summary>
    Public Class WaveForm
        Public Enum WAVEFORMDRAWTYPE
            Stereo = 0
            Mono = 1
            HalfMono = 2
            HalfMonoFlipped = 3
        End Enum

        <Flags> Public Enum MARKERDRAWTYPE
            None = 0
            Line = 1
            Name = 2
            NamePositionAlternate = 4
        End Enum

        Public Property FrameResolution As Double = 0.02
        Public Property ColorBackground As Color = Color.Black
        Public Property ColorLeft As Color = Color.Green
        Public Property ColorLeftEnvelope As Color = Color.Gray
        Public Property ColorRight As Color = Color.Green
        Public Property ColorRightEnvelope As Color = Color.Gray
        Public Property ColorMarker As Color = Color.Yellow
        Public Property DrawWaveForm As WAVEFORMDRAWTYPE = WAVEFORMDRAWTYPE.Stereo
        Public Property DrawMarker As MARKERDRAWTYPE = MARKERDRAWTYPE.Line Or MARKERDRAWTYPE.Name
        Public Property MarkerLength As Single = 1

        Private ReadOnly file As String, proc As WAVEFORMPROC, win As Control
        Private ReadOnly markers As New Dictionary(Of String, Long)
        Private ReadOnly lk As New Object
        Private src As AudioSource, blockBytes As Integer, frameSamples As Integer
        Private peakL As Single() = {}, peakR As Single() = {}, done As Integer
        Private job As Object

        Public Sub New(fileName As String, proc As WAVEFORMPROC, win As Control)
            file = fileName : Me.proc = proc : Me.win = win
        End Sub

        ''' <summary>Accepted (the waveform does not follow a playing channel here).</summary>
        Public Function SyncPlayback(channel As Integer) As Boolean
            Return Bass.BASS_ChannelBytes2Seconds(channel, 0) >= 0
        End Function

        ''' <summary>Opens the file now (positions use its format: 16-bit, or 32-bit with BASS_SAMPLE_FLOAT) and
        ''' computes the peaks, in a background thread when asked; proc gets progress and finally finished=True.</summary>
        Public Function RenderStart(background As Boolean, flags As BASSFlag) As Boolean
            RenderStop()
            Dim err As BASSError, s = AudioSource.Open(file, err)
            If s Is Nothing Then Return False
            Dim myJob As New Object
            SyncLock lk
                src = s : job = myJob
                blockBytes = s.Chans * If((flags And BASSFlag.BASS_SAMPLE_FLOAT) <> 0, 4, 2)
                frameSamples = CInt(Math.Max(1, Math.Round(s.Rate * If(FrameResolution > 0, FrameResolution, 0.02))))
                Dim total = CInt(Math.Ceiling(s.Frames / frameSamples))
                peakL = New Single(total - 1) {} : peakR = New Single(total - 1) {} : done = 0
            End SyncLock
            If background Then
                Dim t As New Thread(Sub() Render(s, myJob)) With {.IsBackground = True}
                t.Start()
            Else
                Render(s, myJob)
            End If
            Return True
        End Function

        Private Sub Render(s As AudioSource, myJob As Object)
            Dim sw = Stopwatch.StartNew(), pl = peakL, pr = peakR, total = pl.Length, n = 0
            Dim buf(frameSamples * s.Chans - 1) As Single, stepFrames = Math.Max(1, total \ 20), last = 0
            Try
                For i = 0 To total - 1
                    If job IsNot myJob Then Exit For
                    Dim got = s.Read(CLng(i) * frameSamples, buf, frameSamples), l = 0.0F, r = 0.0F
                    For k = 0 To got - 1
                        l = Math.Max(l, Math.Abs(buf(k * s.Chans)))
                        r = Math.Max(r, Math.Abs(buf(k * s.Chans + If(s.Chans > 1, 1, 0))))
                    Next
                    pl(i) = l : pr(i) = r : n = i + 1
                    SyncLock lk
                        If job Is myJob Then done = n
                    End SyncLock
                    If n - last >= stepFrames AndAlso n < total Then last = n : Report(n, total, sw.Elapsed, False)
                Next
            Catch ex As Exception
            Finally
                s.Dispose()
            End Try
            Report(n, total, sw.Elapsed, True)
        End Sub

        Private Sub Report(framesDone As Integer, framesTotal As Integer, elapsed As TimeSpan, finished As Boolean)
            If proc Is Nothing Then Return
            Try
                If win IsNot Nothing AndAlso win.IsHandleCreated AndAlso Not win.IsDisposed Then
                    win.BeginInvoke(proc, framesDone, framesTotal, elapsed, finished)
                Else
                    proc(framesDone, framesTotal, elapsed, finished)
                End If
            Catch ex As Exception
            End Try
        End Sub

        Public Sub RenderStop()
            job = Nothing
        End Sub

        ''' <summary>Stops rendering and forgets the peaks and markers.</summary>
        Public Sub Reset()
            RenderStop()
            SyncLock lk
                peakL = New Single() {} : peakR = New Single() {} : done = 0 : src = Nothing
                markers.Clear()
            End SyncLock
        End Sub

        ''' <summary>A marker at a byte position of the file (decode format).</summary>
        Public Function AddMarker(name As String, position As Long) As Boolean
            If name Is Nothing Then Return False
            SyncLock lk
                markers(name) = position
            End SyncLock
            Return True
        End Function

        ''' <summary>A marker at a time in seconds.</summary>
        Public Function AddMarker(name As String, position As Double) As Boolean
            If src Is Nothing Then Return False
            Return AddMarker(name, CLng(Math.Floor(position * src.Rate)) * blockBytes)
        End Function

        Public Function RemoveMarker(name As String) As Boolean
            SyncLock lk
                Return name IsNot Nothing AndAlso markers.Remove(name)
            End SyncLock
        End Function

        ''' <summary>Byte range (of the file) shown between frameStart and frameEnd (-1 = first / last).</summary>
        Private Sub Range(frameStart As Integer, frameEnd As Integer, ByRef first As Long, ByRef last As Long)
            Dim frameBytes = CLng(frameSamples) * blockBytes, length = src.Frames * blockBytes
            first = If(frameStart < 0, 0, Math.Min(length, frameStart * frameBytes))
            last = If(frameEnd < 0, length, Math.Min(length, (frameEnd + 1L) * frameBytes))
        End Sub

        Public Function GetBytePositionFromX(x As Integer, graphicsWidth As Integer, frameStart As Integer, frameEnd As Integer) As Long
            SyncLock lk
                If src Is Nothing OrElse graphicsWidth <= 0 Then Return -1
                Dim first As Long, last As Long
                Range(frameStart, frameEnd, first, last)
                Dim p = first + CLng(Math.Floor((last - first) * Math.Max(0, Math.Min(1, x / CDbl(graphicsWidth)))))
                Return p - p Mod blockBytes
            End SyncLock
        End Function

        ''' <summary>The envelope (peaks rendered so far) and the markers, width x height.</summary>
        Public Function CreateBitmap(width As Integer, height As Integer, frameStart As Integer, frameEnd As Integer, highQuality As Boolean) As Bitmap
            If width <= 0 OrElse height <= 0 Then Return Nothing
            Dim bmp As New Bitmap(width, height)
            SyncLock lk
                Using g = Graphics.FromImage(bmp)
                    g.Clear(ColorBackground)
                    If src Is Nothing Then Return bmp
                    Dim first As Long, last As Long, frameBytes = CLng(frameSamples) * blockBytes
                    Range(frameStart, frameEnd, first, last)
                    Dim span = Math.Max(1, last - first)
                    Using penL As New Pen(ColorLeft), penR As New Pen(ColorRight), envL As New Pen(ColorLeftEnvelope), envR As New Pen(ColorRightEnvelope)
                        Dim prevL = -1, prevR = -1
                        For x = 0 To width - 1
                            Dim a = CInt((first + span * x \ width) \ frameBytes), b = CInt((first + span * (x + 1) \ width) \ frameBytes)
                            Dim l = 0.0F, r = 0.0F
                            For i = a To Math.Min(Math.Max(a, b - 1), done - 1)
                                l = Math.Max(l, peakL(i)) : r = Math.Max(r, peakR(i))
                            Next
                            Dim half = height \ 2, m = Math.Max(l, r)
                            Select Case DrawWaveForm
                                Case WAVEFORMDRAWTYPE.Stereo
                                    Column(g, penL, envL, x, half, half - CInt(l * half), prevL)
                                    Column(g, penR, envR, x, half, half + CInt(r * half), prevR)
                                Case WAVEFORMDRAWTYPE.Mono
                                    Column(g, penL, envL, x, half, half - CInt(m * half), prevL)
                                    Column(g, penR, envR, x, half, half + CInt(m * half), prevR)
                                Case WAVEFORMDRAWTYPE.HalfMono
                                    Column(g, penL, envL, x, height - 1, height - 1 - CInt(m * (height - 1)), prevL)
                                Case Else
                                    Column(g, penL, envL, x, 0, CInt(m * (height - 1)), prevL)
                            End Select
                        Next
                    End Using
                    If DrawMarker <> MARKERDRAWTYPE.None Then DrawMarkers(g, width, height, first, span)
                End Using
            End SyncLock
            Return bmp
        End Function

        Private Shared Sub Column(g As Graphics, fill As Pen, env As Pen, x As Integer, y0 As Integer, y1 As Integer, ByRef prev As Integer)
            If y1 <> y0 Then g.DrawLine(fill, x, y0, x, y1)
            If prev >= 0 Then g.DrawLine(env, x - 1, prev, x, y1) Else g.DrawLine(env, x, y1, x, y1)
            prev = y1
        End Sub

        Private Sub DrawMarkers(g As Graphics, width As Integer, height As Integer, first As Long, span As Long)
            Dim k = 0, lineEnd = CInt(height * Math.Max(0, Math.Min(1, MarkerLength)))
            Using pen As New Pen(ColorMarker), brush As New SolidBrush(ColorMarker)
                For Each m In markers
                    Dim x = CInt((m.Value - first) * width \ span)
                    If x < 0 OrElse x > width Then Continue For
                    Dim bottom = (DrawMarker And MARKERDRAWTYPE.NamePositionAlternate) <> 0 AndAlso k Mod 2 = 1
                    If (DrawMarker And MARKERDRAWTYPE.Line) <> 0 Then g.DrawLine(pen, x, If(bottom, height - lineEnd, 0), x, If(bottom, height - 1, lineEnd))
                    If (DrawMarker And MARKERDRAWTYPE.Name) <> 0 Then
                        Try
                            Dim sz = g.MeasureString(m.Key, Control.DefaultFont)
                            g.DrawString(m.Key, Control.DefaultFont, brush, Math.Min(x + 1, width - sz.Width), If(bottom, height - sz.Height, 0))
                        Catch ex As Exception
                        End Try
                    End If
                    k += 1
                Next
            End Using
        End Sub
    End Class

    ''' <summary>A DSP on a channel. The constructor assigns it (like Start); Stop takes it off.</summary>
    Public MustInherit Class BaseDSP
        Private ReadOnly channel As Integer, priority As Integer

        Protected Sub New(channel As Integer, priority As Integer)
            Me.channel = channel : Me.priority = priority
            If channel <> 0 Then Start()
        End Sub

        Public ReadOnly Property ChannelHandle As Integer
            Get
                Return channel
            End Get
        End Property

        Public ReadOnly Property IsAssigned As Boolean
            Get
                Return Eng.EffectsOf(channel).Contains(Me)
            End Get
        End Property

        Public Function Start() As Boolean
            Return AddEffect(channel, Me, priority)
        End Function

        Public Function [Stop]() As Boolean
            Return RemoveEffect(channel, Me)
        End Function
    End Class

    Public Class DSP_Gain
        Inherits BaseDSP
        Public Property Gain As Double = 1

        Public Sub New(channel As Integer, priority As Integer)
            MyBase.New(channel, priority)
        End Sub
    End Class

    Public Class DSP_Delay
        Inherits BaseDSP
        Public Property DelaySeconds As Double = 0.5
        Public Property Feedback As Double = 0.5
        Public Property WetDry As Double = 0.5

        Public Sub New(channel As Integer, priority As Integer)
            MyBase.New(channel, priority)
        End Sub
    End Class
End Namespace
