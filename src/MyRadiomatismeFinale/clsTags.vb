Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn
Imports Un4seen.Bass.AddOn.Tags
Namespace MyRadiomatismeFinale
Public Class clsTags
    ''' <summary>
    ''' Handle of the BASS stream the tags are read from: opened by the constructor when no channel
    ''' is passed, otherwise the caller's own channel.
    ''' </summary>
    Private Channel As Long
    Private currentFile As String
    Private str As String
    Private tagInfo As TAG_INFO
    Private table_str() As String

    Public ReadOnly Property Artiste() As String
        Get
            If Not IsNothing(tagInfo) Then
                If tagInfo.artist <> "" Then
                    If UTF8.needDecode(tagInfo.artist) Then
                        Return UTF8.Decode(tagInfo.artist)
                    Else
                        Return tagInfo.artist
                    End If
                End If
            End If

            If currentFile <> Nothing Then
                If currentFile.ToLower.StartsWith("http://") Then
                    str = currentFile.Replace("http://", Nothing)
                    If str.Contains("/") Then
                        Return str.Substring(0, str.LastIndexOf("/"))
                    Else
                        Return str
                    End If
                Else
                    table_str = System.IO.Path.GetFileNameWithoutExtension(currentFile).Split("-")
                    Return table_str(0).Trim
                End If
            End If
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Same fallback order as Artiste, but a URL yields a fixed label and a file yields the part
    ''' after the first dash: "Artist - Song.mp3" gives "Song", "A - B - C" gives "B", and a name
    ''' without a dash is returned whole.
    ''' </summary>
    Public ReadOnly Property Titre() As String
        Get
            If Not IsNothing(tagInfo) Then
                If tagInfo.title <> "" Then
                    If UTF8.needDecode(tagInfo.title) Then
                        Return UTF8.Decode(tagInfo.title)
                    Else
                        Return tagInfo.title
                    End If
                End If
            End If


            If currentFile <> Nothing Then
                If currentFile.ToLower.StartsWith("http://") Then
                    Return "Flux Internet" 'On ne passe pas le titre ici. Sinon la playlist en prend un coup.
                Else
                    table_str = System.IO.Path.GetFileNameWithoutExtension(currentFile).Split("-")

                    If table_str.Length <= 1 Then
                        Return table_str(0).Trim
                    Else
                        Return table_str(1).Trim
                    End If
                End If
            End If
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Unlike Artiste and Titre, an empty tag value is returned as is; "Inconnu" only appears when
    ''' there is no tag data at all.
    ''' </summary>
    Public ReadOnly Property Album() As String
        Get
            If Not IsNothing(tagInfo) Then
                If UTF8.needDecode(tagInfo.album) Then
                    Return UTF8.Decode(tagInfo.album)
                Else
                    Return tagInfo.album
                End If
            End If
            Return "Inconnu"
        End Get
    End Property
    Public ReadOnly Property Genre() As String
        Get
            If Not IsNothing(tagInfo) Then
                If UTF8.needDecode(tagInfo.genre) Then
                    Return UTF8.Decode(tagInfo.genre)
                Else
                    Return tagInfo.genre
                End If
            End If
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Duration as reported by the tag reader, or 0 when no tag data was loaded.
    ''' </summary>
    Public ReadOnly Property Durée() As Single
        Get
            If Not IsNothing(tagInfo) Then
                Return tagInfo.duration
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property Année() As String
        Get
            If Not IsNothing(tagInfo) Then
                If UTF8.needDecode(tagInfo.year) Then
                    Return UTF8.Decode(tagInfo.year)
                Else
                    Return tagInfo.year
                End If
            Else
                Return ""
            End If
        End Get
    End Property


    ''' <summary>
    ''' A Nothing path leaves every field empty, so the properties return their defaults. With
    ''' Cannal 0 the class opens its own auto-freeing float stream; otherwise it reads tags from the
    ''' caller's channel.
    ''' </summary>
    Sub New(ByVal Fichier As String, Optional ByVal Cannal As Integer = 0)
        If Fichier Is Nothing Then Exit Sub
        Bass.BASS_StreamFree(Channel)
        If Cannal = 0 Then
            Channel = clsAudio.LoadFile(Fichier, 0, 0, BASSFlag.BASS_STREAM_AUTOFREE Or BASSFlag.BASS_SAMPLE_FLOAT)
        Else
            Channel = Cannal
        End If
        currentFile = Fichier
        ' Allocated up front because the channel-based readers below fill an existing object.
        tagInfo = New TAG_INFO
        If Fichier.ToLower.StartsWith("http://") Then
            ' A zero handle means no stream was opened; URLs get a second load attempt, since here
            ' URL tags are read only through a channel.
            If Channel = Nothing Then
                Channel = clsAudio.LoadFile(Fichier, 0, 0, BASSFlag.BASS_STREAM_AUTOFREE Or BASSFlag.BASS_SAMPLE_FLOAT)
            End If
            BassTags.BASS_TAG_GetFromURL(Channel, tagInfo)
        Else
            If Channel <> Nothing Then
                BassTags.BASS_TAG_GetFromFile(Channel, tagInfo)
            Else
                ' Without a stream, the path-based overload returns a new object that replaces the
                ' preallocated one.
                tagInfo = BassTags.BASS_TAG_GetFromFile(Fichier)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pass False when the channel belongs to the caller and must stay open; afterwards the
    ''' properties fall back to their defaults, such as Nothing for Artiste and "Inconnu" for Album.
    ''' </summary>
    Public Sub Close(Optional ByVal freeChan As Boolean = True)
        If freeChan Then Bass.BASS_StreamFree(Channel)
        Channel = Nothing
        currentFile = Nothing
        tagInfo = Nothing
    End Sub
End Class
End Namespace
