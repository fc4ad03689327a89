' Stand-in for the Un4seen BASS audio library (its file and internet decoders), written for this project.
' WAV is parsed here, MP3 is decoded by NLayer, http:// streams are read with their ICY metadata.
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Microsoft.VisualBasic

Namespace Un4seen.Bass

' A decoder: interleaved float samples, read at any frame position.
Friend MustInherit Class AudioSource
    Implements IDisposable
    Public Rate As Integer, Chans As Integer
    Public Frames As Long

    ' Reads up to count frames from frame pos into buf; returns the frames read.
    Public MustOverride Function Read(pos As Long, buf As Single(), count As Integer) As Integer
    Public MustOverride Sub Dispose() Implements IDisposable.Dispose

    ''' <summary>
    ''' Only WAV and MP3 files are recognized here, and any other file gives BASS_ERROR_FILEFORM,
    ''' whereas BASS itself also plays OGG, AIFF, MP1 and MP2 files.
    ''' </summary>
    Public Shared Function Open(path As String, ByRef err As BASSError) As AudioSource
        If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then err = BASSError.BASS_ERROR_FILEOPEN : Return Nothing
        Try
            Dim h(11) As Byte
            Using f = File.OpenRead(path)
                f.Read(h, 0, 12)
            End Using
            Dim head = Encoding.ASCII.GetString(h)
            If head.StartsWith("RIFF") AndAlso head.Substring(8, 4) = "WAVE" Then Return New WavSource(path)
            If IO.Path.GetExtension(path).ToLowerInvariant() = ".mp3" OrElse head.StartsWith("ID3") OrElse
               (h(0) = &HFF AndAlso (h(1) And &HE0) = &HE0) Then
                Dim m As New Mp3Source(path)
                If m.Frames > 0 Then Return m
                m.Dispose()
            End If
        Catch ex As Exception
        End Try
        err = BASSError.BASS_ERROR_FILEFORM
        Return Nothing
    End Function
End Class

Friend Class WavSource
    Inherits AudioSource
    Private ReadOnly fs As FileStream
    Private dataPos As Long, isFloat As Boolean, bytesPer As Integer, align As Integer, raw As Byte() = {}

    Public Sub New(path As String)
        fs = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim r As New BinaryReader(fs)
        Dim fmt = 0, bits = 0, dataLen As Long = -1
        fs.Position = 12
        While fs.Position + 8 <= fs.Length
            Dim id = Encoding.ASCII.GetString(r.ReadBytes(4))
            Dim size As Long = r.ReadUInt32()
            Dim nextChunk = fs.Position + size + (size And 1)
            If id = "fmt " Then
                fmt = r.ReadUInt16() : Chans = r.ReadUInt16() : Rate = r.ReadInt32() : r.ReadInt32()
                align = r.ReadUInt16() : bits = r.ReadUInt16()
                If fmt = &HFFFE AndAlso size >= 40 Then r.ReadBytes(8) : fmt = r.ReadUInt16()
            ElseIf id = "data" Then
                dataPos = fs.Position : dataLen = Math.Min(size, fs.Length - dataPos)
                Exit While
            End If
            fs.Position = nextChunk
        End While
        isFloat = (fmt = 3)
        bytesPer = bits \ 8
        Dim ok = dataLen >= 0 AndAlso Chans > 0 AndAlso Rate > 0 AndAlso align = bytesPer * Chans AndAlso
                 ((fmt = 1 AndAlso bytesPer >= 1 AndAlso bytesPer <= 4) OrElse (isFloat AndAlso (bits = 32 OrElse bits = 64)))
        If Not ok Then fs.Dispose() : Throw New InvalidDataException("unsupported WAV")
        Frames = dataLen \ align
    End Sub

    Public Overrides Function Read(pos As Long, buf As Single(), count As Integer) As Integer
        Dim n = CInt(Math.Max(0, Math.Min(count, Frames - pos)))
        If n = 0 Then Return 0
        If raw.Length < n * align Then raw = New Byte(n * align - 1) {}
        fs.Position = dataPos + pos * align
        n = fs.Read(raw, 0, n * align) \ align
        For i = 0 To n * Chans - 1
            Dim o = i * bytesPer
            If isFloat Then
                buf(i) = If(bytesPer = 4, BitConverter.ToSingle(raw, o), CSng(BitConverter.ToDouble(raw, o)))
            Else
                Select Case bytesPer
                    Case 1 : buf(i) = (raw(o) - 128) / 128.0F
                    Case 2 : buf(i) = BitConverter.ToInt16(raw, o) / 32768.0F
                    Case 3 : buf(i) = ((CInt(raw(o + 2)) << 24 Or CInt(raw(o + 1)) << 16 Or CInt(raw(o)) << 8) >> 8) / 8388608.0F
                    Case Else : buf(i) = CSng(BitConverter.ToInt32(raw, o) / 2147483648.0)
                End Select
            End If
        Next
        Return n
    End Function

    Public Overrides Sub Dispose()
        fs.Dispose()
    End Sub
End Class

' MP3 through NLayer. After a jump it seeks 4 frames early, so that the decoder has the frames before
' (bit reservoir, overlap) when it reaches the wanted sample.
Friend Class Mp3Source
    Inherits AudioSource
    Private ReadOnly mf As NLayer.MpegFile, skip As Single()
    Private cur As Long

    Public Sub New(path As String)
        mf = New NLayer.MpegFile(path)
        Rate = mf.SampleRate : Chans = mf.Channels
        Frames = mf.Length \ (Chans * 4)
        skip = New Single(1152 * Chans - 1) {}
    End Sub

    Public Overrides Function Read(pos As Long, buf As Single(), count As Integer) As Integer
        If pos < cur OrElse pos - cur > 8 * 1152 Then
            mf.Position = Math.Max(0, pos - 4 * 1152) * Chans * 4
            cur = mf.Position \ (Chans * 4)
        End If
        While cur < pos
            Dim k = mf.ReadSamples(skip, 0, CInt(Math.Min(1152, pos - cur)) * Chans) \ Chans
            If k <= 0 Then Return 0
            cur += k
        End While
        Dim n = mf.ReadSamples(buf, 0, count * Chans) \ Chans
        cur += n
        Return n
    End Function

    Public Overrides Sub Dispose()
        mf.Dispose()
    End Sub
End Class

' An http:// (Icecast/SHOUTcast) stream: asks for "Icy-MetaData: 1", keeps the response headers, strips and
' parses the in-band metadata, and decodes MP3 audio (for levels and format) in a background thread. As a
' Stream it gives the audio bytes without the metadata.
Friend Class UrlReader
    Inherits Stream
    Public ReadOnly Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Meta As String, Url As String, OnTitle As Action, Closed As Boolean
    Public Rate As Integer = 44100, Chans As Integer = 2, PeakL As Single, PeakR As Single
    Private client As TcpClient, net As Stream, metaInt As Integer, left As Integer, count As Long
    Private ReadOnly ready As New ManualResetEvent(False)

    Public Shared Function Open(url As String) As UrlReader
        Dim r As New UrlReader With {.Url = url}
        Try
            Dim u As New Uri(url)
            r.client = New TcpClient() With {.ReceiveTimeout = 15000}
            If Not r.client.ConnectAsync(u.Host, If(u.Port > 0, u.Port, 80)).Wait(5000) Then Throw New TimeoutException()
            r.net = r.client.GetStream()
            Dim req = Encoding.ASCII.GetBytes("GET " & u.PathAndQuery & " HTTP/1.0" & vbCrLf & "Host: " & u.Authority & vbCrLf &
                                              "User-Agent: BASS stand-in" & vbCrLf & "Icy-MetaData: 1" & vbCrLf & vbCrLf)
            r.net.Write(req, 0, req.Length)
            Dim status = ReadLine(r.net).Split(" "c)      ' "HTTP/1.0 200 OK" or "ICY 200 OK"
            Do
                Dim l = ReadLine(r.net), i = l.IndexOf(":"c)
                If l = "" Then Exit Do
                If i > 0 Then r.Headers(l.Substring(0, i).Trim()) = l.Substring(i + 1).Trim()
            Loop
            If status.Length > 1 AndAlso status(1) = "200" Then
                Integer.TryParse(r.Header("icy-metaint"), r.metaInt)
                r.left = r.metaInt
                Dim t As New Thread(AddressOf r.Run) With {.IsBackground = True}
                t.Start()
                r.ready.WaitOne(3000)       ' like BASS, return once the start (format, first title) is known
                Return r
            End If
        Catch ex As Exception
        End Try
        r.Close()
        Return Nothing
    End Function

    Public Function Header(name As String) As String
        Dim v As String = Nothing
        Return If(Headers.TryGetValue(name, v), v, "")
    End Function

    Private Shared Function ReadLine(s As Stream) As String
        Dim b As New List(Of Byte)
        Do
            Dim c = s.ReadByte()
            If c < 0 Then
                If b.Count = 0 Then Throw New EndOfStreamException()
                Exit Do
            End If
            If c = 10 Then Exit Do
            If c <> 13 Then b.Add(CByte(c))
        Loop
        Return Encoding.UTF8.GetString(b.ToArray())
    End Function

    Private Sub Run()
        Try
            Dim ct = Header("Content-Type").ToLowerInvariant()
            Dim mp3 = ct.Contains("mpeg") OrElse (ct = "" AndAlso Url.ToLowerInvariant().EndsWith(".mp3"))
            If mp3 Then
                Dim mf As New NLayer.MpegFile(Me)
                Dim buf(4607) As Single
                Do While Not Closed
                    Dim n = mf.ReadSamples(buf, 0, buf.Length)
                    If n <= 0 Then Exit Do
                    Rate = mf.SampleRate : Chans = mf.Channels
                    Dim l = 0.0F, r = 0.0F
                    For i = 0 To n - 1
                        Dim k = i Mod Chans
                        If k = 0 Then l = Math.Max(l, Math.Abs(buf(i)))
                        If k = 1 Then r = Math.Max(r, Math.Abs(buf(i)))
                    Next
                    PeakL = l : PeakR = If(Chans = 1, l, r)
                    If metaInt = 0 OrElse Meta IsNot Nothing Then ready.Set()
                Loop
            Else
                ' A stream that is not MP3 is only read here, never decoded, so its peaks stay 0
                ' and its rate and channels keep 44100 and 2, whereas BASS decodes OGG internet
                ' streams as well.
                Dim b(8191) As Byte
                Do While Not Closed AndAlso Read(b, 0, b.Length) > 0
                    If metaInt = 0 Then ready.Set()
                Loop
            End If
        Catch ex As Exception
        Finally
            ready.Set()
            Close()
        End Try
    End Sub

    Public Overrides Function Read(buffer As Byte(), offset As Integer, cnt As Integer) As Integer
        If Closed Then Return 0
        If metaInt > 0 AndAlso left = 0 Then ReadMeta() : left = metaInt
        Dim n = net.Read(buffer, offset, If(metaInt > 0, Math.Min(cnt, left), cnt))
        If metaInt > 0 Then left -= n
        count += n
        Return n
    End Function

    Private Sub ReadMeta()
        Dim len = net.ReadByte() * 16
        If len < 0 Then Throw New EndOfStreamException()
        If len = 0 Then Return
        Dim b(len - 1) As Byte, got = 0
        While got < len
            Dim k = net.Read(b, got, len - got)
            If k <= 0 Then Throw New EndOfStreamException()
            got += k
        End While
        Dim m = Encoding.UTF8.GetString(b).TrimEnd(ChrW(0))
        Dim changed = Field(m, "StreamTitle") <> Field(Meta, "StreamTitle")
        Meta = m
        ready.Set()
        If changed AndAlso OnTitle IsNot Nothing Then OnTitle()
    End Sub

    ' The value in Key='value'; of a metadata string ("" when absent).
    Public Shared Function Field(meta As String, key As String) As String
        If meta Is Nothing Then Return ""
        Dim i = meta.IndexOf(key & "='", StringComparison.Ordinal)
        If i < 0 Then Return ""
        i += key.Length + 2
        Dim j = meta.IndexOf("';", i, StringComparison.Ordinal)
        If j < 0 Then j = meta.LastIndexOf("'"c)
        Return If(j >= i, meta.Substring(i, j - i), "")
    End Function

    Public Overrides Sub Close()
        Closed = True
        If client IsNot Nothing Then client.Close()
    End Sub

    Public Overrides ReadOnly Property CanRead As Boolean = True
    Public Overrides ReadOnly Property CanSeek As Boolean = False
    Public Overrides ReadOnly Property CanWrite As Boolean = False
    Public Overrides ReadOnly Property Length As Long = -1
    ' Audio bytes read so far (NLayer reads it even on a stream that cannot seek); setting it is ignored.
    Public Overrides Property Position As Long
        Get
            Return count
        End Get
        Set(value As Long)
        End Set
    End Property
    Public Overrides Sub Flush()
    End Sub
    Public Overrides Function Seek(offset As Long, origin As SeekOrigin) As Long
        Throw New NotSupportedException()
    End Function
    Public Overrides Sub SetLength(value As Long)
        Throw New NotSupportedException()
    End Sub
    Public Overrides Sub Write(buffer As Byte(), offset As Integer, cnt As Integer)
        Throw New NotSupportedException()
    End Sub
End Class

End Namespace
