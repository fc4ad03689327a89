' Stand-in for the Un4seen BASSmix add-on and the Bass.Net tag reader (Un4seen.Bass.AddOn.Mix and
' Un4seen.Bass.AddOn.Tags), written for this project. File tags are read with TagLibSharp.
Imports System
Imports Un4seen.Bass

Namespace Un4seen.Bass.AddOn.Mix

Public NotInheritable Class BassMix
    Private Sub New()
    End Sub

    ' A mixer: its sources' positions move while it plays (BASS_ChannelPlay on it).
    Public Shared Function BASS_Mixer_StreamCreate(freq As Integer, chans As Integer, flags As BASSFlag) As Integer
        If freq <= 0 OrElse chans <= 0 Then Fail(BASSError.BASS_ERROR_ILLPARAM) : Return 0
        Return Add(New Chan(freq, chans, flags, True))
    End Function

    ' Adds a decode channel; with BASS_STREAM_AUTOFREE it is freed when it ends or is stopped.
    Public Shared Function BASS_Mixer_StreamAddChannel(handle As Integer, channel As Integer, flags As BASSFlag) As Boolean
        SyncLock Lk
            Dim m = [Get](handle), c = [Get](channel)
            If m Is Nothing OrElse c Is Nothing OrElse Not m.IsMixer Then Return Fail(BASSError.BASS_ERROR_HANDLE)
            If Not c.Decode Then Return Fail(BASSError.BASS_ERROR_DECODE)
            If c.Mixer IsNot Nothing Then Return Fail(BASSError.BASS_ERROR_ALREADY)
            c.Mixer = m : c.MixPaused = False
            c.MixAutoFree = (flags And BASSFlag.BASS_STREAM_AUTOFREE) <> 0
            Return True
        End SyncLock
    End Function

    Public Shared Function BASS_Mixer_ChannelRemove(handle As Integer) As Boolean
        Return [On](handle, False, Function(c)
            If c.Mixer Is Nothing Then Return Fail(BASSError.BASS_ERROR_HANDLE)
            c.Mixer = Nothing : c.MixPaused = False
            Return True
        End Function)
    End Function

    ' Pauses a source in its mixer (position held); given the mixer itself, pauses the mixer.
    Public Shared Function BASS_Mixer_ChannelPause(handle As Integer) As Boolean
        Return [On](handle, False, Function(c)
            If c.IsMixer AndAlso c.State = BASSActive.BASS_ACTIVE_PLAYING Then c.State = BASSActive.BASS_ACTIVE_PAUSED
            If c.IsMixer Then Return True
            If c.Mixer Is Nothing Then Return Fail(BASSError.BASS_ERROR_HANDLE)
            c.MixPaused = True
            Return True
        End Function)
    End Function
End Class

End Namespace

Namespace Un4seen.Bass.AddOn.Tags

' Tags of a file or stream; the text fields are "" when absent.
Public Class TAG_INFO
    Public title As String = "", artist As String = "", album As String = "", genre As String = "", year As String = ""
    Public duration As Double
End Class

Public NotInheritable Class BassTags
    Private Sub New()
    End Sub

    ' From the file behind a stream handle (an internet stream: as BASS_TAG_GetFromURL).
    Public Shared Function BASS_TAG_GetFromFile(stream As Integer, tags As TAG_INFO) As Boolean
        Dim file As String, secs As Double
        SyncLock Lk
            Dim c = [Get](stream)
            If c Is Nothing OrElse tags Is Nothing Then Return False
            If c.Url IsNot Nothing Then Return BASS_TAG_GetFromURL(stream, tags)
            If c.Src Is Nothing Then Return Fail(BASSError.BASS_ERROR_NOTAVAIL)
            file = c.FileName : secs = c.Frames / c.Rate
        End SyncLock
        ReadTags(file, tags)
        tags.duration = secs
        Return True
    End Function

    ' Nothing when the file does not exist.
    Public Shared Function BASS_TAG_GetFromFile(file As String) As TAG_INFO
        If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return Nothing
        Dim t As New TAG_INFO
        ReadTags(file, t)
        Return t
    End Function

    ' Internet stream: artist/title from StreamTitle ("artist - title"), album = icy-name, genre = icy-genre.
    Public Shared Function BASS_TAG_GetFromURL(stream As Integer, tags As TAG_INFO) As Boolean
        SyncLock Lk
            Dim c = [Get](stream)
            If c Is Nothing OrElse tags Is Nothing Then Return False
            If c.Url Is Nothing Then Return Fail(BASSError.BASS_ERROR_NOTAVAIL)
            Dim st = UrlReader.Field(c.Url.Meta, "StreamTitle"), i = st.IndexOf(" - ")
            tags.artist = If(i > 0, st.Substring(0, i).Trim(), "")
            tags.title = If(i > 0, st.Substring(i + 3).Trim(), st)
            tags.album = c.Url.Header("icy-name") : tags.genre = c.Url.Header("icy-genre")
            Return True
        End SyncLock
    End Function

    Private Shared Sub ReadTags(file As String, t As TAG_INFO)
        Try
            Using f = TagLib.File.Create(file)
                Dim g = f.Tag
                t.title = If(g.Title, "") : t.artist = If(g.JoinedPerformers, "") : t.album = If(g.Album, "")
                t.genre = If(g.JoinedGenres, "") : t.year = If(g.Year = 0, "", g.Year.ToString())
                If f.Properties IsNot Nothing Then t.duration = f.Properties.Duration.TotalSeconds
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class

End Namespace
