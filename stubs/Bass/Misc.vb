' Stand-in for the Bass.Net wrapper's Un4seen.Bass.Misc helpers (WaveForm, DSP_Gain, DSP_Delay), written for
' this project. WaveForm really decodes the file; a DSP_Gain scales its channel's samples (levels and mixed data),
' a DSP_Delay only sits on its channel (nothing is processed).
Imports System
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Drawing
Imports System.Threading
Imports System.Windows.Forms
Imports Un4seen.Bass

Namespace Un4seen.Bass.Misc

Public Delegate Sub WAVEFORMPROC(framesDone As Integer, framesTotal As Integer, elapsedTime As TimeSpan, finished As Boolean)

' The peak envelope of an audio file, drawn with named markers. Positions are bytes of the file's decode format.
Public Class WaveForm
    Public Enum WAVEFORMDRAWTYPE
        Stereo
        Mono
        HalfMono
        HalfMonoFlipped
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

    Private ReadOnly file As String, proc As WAVEFORMPROC, win As Control, lk As New Object
    Private ReadOnly markers As New Dictionary(Of String, Long)
    Private rate As Integer, length As Long, blockBytes As Integer, frameBytes As Long, job As Object
    Private peakL As Single() = {}, peakR As Single() = {}, done As Integer

    Public Sub New(fileName As String, proc As WAVEFORMPROC, win As Control)
        file = fileName : Me.proc = proc : Me.win = win
    End Sub

    ' Accepted: the waveform does not follow a playing channel here.
    Public Function SyncPlayback(channel As Integer) As Boolean
        Return Bass.BASS_ChannelBytes2Seconds(channel, 0) >= 0
    End Function

    ' Opens the file (16-bit positions, or 32-bit with BASS_SAMPLE_FLOAT) and computes the peaks, in a
    ' background thread if asked; proc gets progress (on win's thread when it has a handle), then finished=True.
    Public Function RenderStart(background As Boolean, flags As BASSFlag) As Boolean
        Dim err As BASSError, s = AudioSource.Open(file, err), myJob As New Object
        If s Is Nothing Then Return False
        Dim samples = CInt(Math.Max(1, Math.Round(s.Rate * If(FrameResolution > 0, FrameResolution, 0.02))))
        Dim total = CInt(Math.Ceiling(s.Frames / samples)), pl(total - 1) As Single, pr(total - 1) As Single
        SyncLock lk
            job = myJob : rate = s.Rate : peakL = pl : peakR = pr : done = 0
            blockBytes = s.Chans * If((flags And BASSFlag.BASS_SAMPLE_FLOAT) <> 0, 4, 2)
            length = s.Frames * blockBytes : frameBytes = CLng(samples) * blockBytes
        End SyncLock
        Dim work = Sub() Render(s, myJob, samples, pl, pr)
        If background Then
            Dim t As New Thread(work) With {.IsBackground = True}
            t.Start()
        Else
            work()
        End If
        Return True
    End Function

    Private Sub Render(s As AudioSource, myJob As Object, samples As Integer, pl As Single(), pr As Single())
        Dim sw = Stopwatch.StartNew(), total = pl.Length, n = 0, last = 0, buf(samples * s.Chans - 1) As Single
        Try
            For i = 0 To total - 1
                If job IsNot myJob Then Exit For
                Dim got = s.Read(CLng(i) * samples, buf, samples)
                For k = 0 To got - 1
                    pl(i) = Math.Max(pl(i), Math.Abs(buf(k * s.Chans)))
                    pr(i) = Math.Max(pr(i), Math.Abs(buf(k * s.Chans + If(s.Chans > 1, 1, 0))))
                Next
                n = i + 1
                SyncLock lk
                    If job Is myJob Then done = n
                End SyncLock
                If n - last >= Math.Max(1, total \ 20) AndAlso n < total Then last = n : Report(n, total, sw.Elapsed, False)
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

    ' Stops rendering and forgets the peaks and markers.
    Public Sub Reset()
        SyncLock lk
            job = Nothing : length = 0 : done = 0
            peakL = New Single() {} : peakR = New Single() {}
            markers.Clear()
        End SyncLock
    End Sub

    Public Function AddMarker(name As String, position As Long) As Boolean
        If name Is Nothing Then Return False
        SyncLock lk
            markers(name) = position
        End SyncLock
        Return True
    End Function

    ' A marker at a time in seconds (known once RenderStart has opened the file).
    Public Function AddMarker(name As String, position As Double) As Boolean
        Return blockBytes > 0 AndAlso AddMarker(name, CLng(Math.Floor(position * rate)) * blockBytes)
    End Function

    Public Function RemoveMarker(name As String) As Boolean
        SyncLock lk
            Return name IsNot Nothing AndAlso markers.Remove(name)
        End SyncLock
    End Function

    ' The byte range shown for frameStart..frameEnd (-1: first / last frame).
    Private Sub Range(frameStart As Integer, frameEnd As Integer, ByRef first As Long, ByRef span As Long)
        first = If(frameStart < 0, 0, Math.Min(length, frameStart * frameBytes))
        span = Math.Max(1, If(frameEnd < 0, length, Math.Min(length, (frameEnd + 1L) * frameBytes)) - first)
    End Sub

    Public Function GetBytePositionFromX(x As Integer, graphicsWidth As Integer, frameStart As Integer, frameEnd As Integer) As Long
        SyncLock lk
            If length = 0 OrElse graphicsWidth <= 0 Then Return -1
            Dim first As Long, span As Long
            Range(frameStart, frameEnd, first, span)
            Dim p = first + CLng(Math.Floor(span * Math.Max(0, Math.Min(1, x / CDbl(graphicsWidth)))))
            Return p - p Mod blockBytes
        End SyncLock
    End Function

    ' The envelope rendered so far and the markers. Stereo: left up, right down from the middle; Mono: both
    ' ways from the middle; HalfMono: up from the bottom; HalfMonoFlipped: down from the top (mono = louder side).
    Public Function CreateBitmap(width As Integer, height As Integer, frameStart As Integer, frameEnd As Integer, highQuality As Boolean) As Bitmap
        ' The highQuality argument is not used in this stub, so the drawing is the same either
        ' way, unlike Bass.Net's WaveForm, which draws differently when it is set.
        If width <= 0 OrElse height <= 0 Then Return Nothing
        Dim bmp As New Bitmap(width, height)
        SyncLock lk
            Using g = Graphics.FromImage(bmp), penL As New Pen(ColorLeft), penR As New Pen(ColorRight),
                  envL As New Pen(ColorLeftEnvelope), envR As New Pen(ColorRightEnvelope)
                g.Clear(ColorBackground)
                If length = 0 Then Return bmp
                Dim first As Long, span As Long, prevL = -1, prevR = -1, h = height - 1, half = height \ 2
                Range(frameStart, frameEnd, first, span)
                For x = 0 To width - 1
                    Dim a = CInt((first + span * x \ width) \ frameBytes), b = CInt((first + span * (x + 1) \ width) \ frameBytes)
                    Dim l = 0.0F, r = 0.0F
                    For i = a To Math.Min(Math.Max(a, b - 1), done - 1)
                        l = Math.Max(l, peakL(i)) : r = Math.Max(r, peakR(i))
                    Next
                    Dim m = Math.Max(l, r)
                    Select Case DrawWaveForm
                        Case WAVEFORMDRAWTYPE.Stereo, WAVEFORMDRAWTYPE.Mono
                            If DrawWaveForm = WAVEFORMDRAWTYPE.Mono Then l = m : r = m
                            Column(g, penL, envL, x, half, half - CInt(l * half), prevL)
                            Column(g, penR, envR, x, half, half + CInt(r * (h - half)), prevR)
                        Case WAVEFORMDRAWTYPE.HalfMono
                            Column(g, penL, envL, x, h, h - CInt(m * h), prevL)
                        Case Else
                            Column(g, penL, envL, x, 0, CInt(m * h), prevL)
                    End Select
                Next
                DrawMarkers(g, width, height, first, span)
            End Using
        End SyncLock
        Return bmp
    End Function

    Private Shared Sub Column(g As Graphics, fill As Pen, env As Pen, x As Integer, y0 As Integer, y1 As Integer, ByRef prev As Integer)
        If y1 <> y0 Then g.DrawLine(fill, x, y0, x, y1)
        g.DrawLine(env, Math.Max(0, x - 1), If(prev < 0, y1, prev), x, y1)
        prev = y1
    End Sub

    ' A line over MarkerLength of the height and the name, at the top (every other one at the bottom if asked).
    Private Sub DrawMarkers(g As Graphics, width As Integer, height As Integer, first As Long, span As Long)
        Dim k = 0, len = CInt(height * Math.Max(0, Math.Min(1, MarkerLength)))
        Using pen As New Pen(ColorMarker), brush As New SolidBrush(ColorMarker)
            For Each m In markers
                Dim x = CInt((m.Value - first) * width \ span)
                If x < 0 OrElse x > width Then Continue For
                Dim bottom = (DrawMarker And MARKERDRAWTYPE.NamePositionAlternate) <> 0 AndAlso k Mod 2 = 1
                If (DrawMarker And MARKERDRAWTYPE.Line) <> 0 Then g.DrawLine(pen, x, If(bottom, height - len, 0), x, If(bottom, height - 1, len))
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

' A DSP kept on a channel's effect list. Like Bass.Net's, the constructor assigns it (Start); Stop takes it off.
Public MustInherit Class BaseDSP
    Private ReadOnly channel As Integer, priority As Integer

    Protected Sub New(channel As Integer, priority As Integer)
        Me.channel = channel : Me.priority = priority
        If channel <> 0 Then Start()
    End Sub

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
