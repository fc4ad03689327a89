Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Tags
Namespace MyRadiomatismeFinale
Public Class Track
    Private _Filename As String
    Private _Row As DataGridViewRow = Nothing
    Private _Channel As Integer
    Private _Tags As New TAG_INFO
    Private _MixPos As Long = -1
    Private _FadePos As Long = -1
    Private _EndPos As Long = -1
    Private _isLiner As Boolean = False

    Public Event Mix()
    Public Event Fade()
    Public Mixed As Boolean = False
    Public Faded As Boolean = False

#Region "Propriétés"
    ReadOnly Property IsPlaying() As Boolean
        Get
            Return Bass.BASS_ChannelIsActive(Channel) = BASSActive.BASS_ACTIVE_PLAYING
        End Get
    End Property

    Property Channel() As Integer
        Get
            Return _Channel
        End Get
        Set(ByVal Value As Integer)
            _Channel = Value
        End Set
    End Property
    Property Row() As DataGridViewRow
        Get
            Return _Row
        End Get
        Set(ByVal Value As DataGridViewRow)
            _Row = Value
        End Set
    End Property
    ReadOnly Property Fichier() As String
        Get
            Return _Filename
        End Get
    End Property
    ReadOnly Property FadeTime() As Long
        Get
            Return (_EndPos - _MixPos)
        End Get
    End Property

    Property Position() As Long
        Set(ByVal Value As Long)
            Bass.BASS_ChannelSetPosition(Channel, Value)
        End Set
        Get
            Return Bass.BASS_ChannelGetPosition(Channel)
        End Get
    End Property
    ReadOnly Property Length() As Long
        Get
            Return Bass.BASS_ChannelGetLength(Channel)
        End Get
    End Property

    Public Shadows Function ToString() As String
        Return _Filename
    End Function
#End Region
#Region "Constructeur"

    Sub New()
        _Filename = Nothing
        _Channel = Nothing
    End Sub
    Sub New(ByVal Fichier As String, Optional ByVal isLiner As Boolean = False, Optional ByVal Flags As BASSFlag = BASSFlag.BASS_STREAM_DECODE Or BASSFlag.BASS_STREAM_AUTOFREE)
        _Filename = Fichier
        _Channel = clsAudio.LoadFile(Fichier, 0, 0, Flags)
        _isLiner = isLiner
        If _Channel = Nothing Then Throw New Exception("Fichier incorrect. Non géré.")
        If BassTags.BASS_TAG_GetFromFile(Channel, _Tags) = False Then Throw New Exception("Fichier incorrect. Non géré.")
        _Row = Row
        If isLiner Then Exit Sub
        Timer_MixFade.Interval = 50
        Timer_MixFade.Start()
    End Sub


    Sub New(ByVal Fichier As DataGridViewRow, Optional ByVal Flags As BASSFlag = BASSFlag.BASS_STREAM_DECODE)
        _Filename = Fichier.Cells(2).Value
        _Row = Fichier
        _Channel = clsAudio.LoadFile(_Filename, 0, 0, Flags)
        _isLiner = Fichier.Cells(10).Value
        If _Channel = Nothing Then Throw New Exception("Fichier incorrect. Non géré.")
        BassTags.BASS_TAG_GetFromFile(Channel, _Tags)
        If IsNothing(_Tags) = True Then Throw New Exception("Fichier incorrect. Non géré.")
        Timer_MixFade.Interval = 100
        Timer_MixFade.Start()
    End Sub

    Sub Dispose()
        Timer_MixFade.Stop()
        _Row = Nothing
        _Tags = Nothing
        Bass.BASS_ChannelStop(Channel)
        Bass.BASS_StreamFree(Channel)
        Me.Finalize()
        MyBase.Finalize()
    End Sub

#End Region
#Region "Fonctions de Mix/Fade"
    Sub SetMixPoint(ByVal Position As Long)
        _MixPos = Position
    End Sub
    Sub RemoveMixPoint()
        _MixPos = -1
    End Sub
    Sub SetFadePoint(ByVal Position As Long)
        _FadePos = Position
    End Sub
    Sub RemoveFadePoint()
        _FadePos = -1
    End Sub
    Sub SetEndPoint(ByVal Position As Long)
        _EndPos = Position
    End Sub

    Private WithEvents Timer_MixFade As New Timer

    Private Sub Timer_MixFade_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_MixFade.Tick
        Dim MustNext As Boolean = False

        Dim PlayState As BASSActive = Bass.BASS_ChannelIsActive(Channel)

        '1) Si Stream a l infini, lecture liner. Donc on ne passe pas
        If _isLiner Then Exit Sub

        '2) Pas de channel, le son n a pas encore ete defini
        If Channel = 0 Then Exit Sub

        '3) si on na pas encore defini le End Cut Point, le son n a pas été défini non plus
        If _EndPos = -1 Then Exit Sub

        'On a definit qu il n y a pas de point de mixage >>> point mixage = fin du fichier
        If _MixPos = -1 Then
            _MixPos = Length
        End If

        '4) Si on arrete tres apres la toute fin du dernier fichier. Ne devrait plus arrive
        If clsAudio.mustStopAtEnd = True Then Exit Sub


        '5) On teste si le fichier a deja start mix ? >>> Mixed=False
        If Mixed = False Then

            '5)Si fichier arrive au point de mixage
            'Si mode Auto-Mix
            If Position >= _MixPos Then
                Mixed = True
                '6) Si Boucle 
                If clsAudio.isLoop = True Then
                    'On premute en restant sur le dernier son
                    clsAudio.PlayNext(Nothing, -1, False, False)

                    MustNext = True
                ElseIf Frm_Main.Playlist.Rows.Count > 0 Then
                    'S il y a des sons dans la playlist on les enchaine
                    clsAudio.PlayNext(Nothing, -1, False, False)
                Else
                    If Me.Fichier.StartsWith("http://") Then
                        'S il s agit d un radio internet, on le laisse partir en liner
                        MustNext = True
                    Else
                        'On arrete de tester le fichier
                        Timer_MixFade.Stop()
                    End If
                    Frm_Main.StopIHM()
                    Exit Sub
                End If
            End If
        End If
        '6) Si MustNext est vrai parce que loop ou radio Internet OU si on a passé le point de fade et qu'on ne l'a pas déjà fait
        If MustNext = True Or (Faded = False AndAlso _FadePos >= 0 AndAlso Position >= _FadePos) Then
            'Si faded=false dc premiere fois qu on teste pour FADE
            'Si point de fade est atteint >>> Fade
            Faded = True

            Dim FadeTimeValue As Long = 250

            If IsNothing(_Row) = False Then
                FadeTimeValue = _Row.Cells(15).Value - _Row.Cells(14).Value
            End If
            Bass.BASS_ChannelSlideAttribute(Channel, BASSAttribute.BASS_ATTRIB_VOL, -2, Bass.BASS_ChannelBytes2Seconds(Channel, FadeTimeValue) * 1000)
        End If
        '7)
        If PlayState = BASSActive.BASS_ACTIVE_STOPPED Then
            Timer_MixFade.Stop()
            If Mixed = False Then
                'Si fini de jouer et que le point de mixage n'a pas encore été atteint, on met le prochain son en route
                If clsAudio.isLoop = True Or Frm_Main.Playlist.Rows.Count > 0 Then
                    clsAudio.PlayNext(Nothing, -1, False, False)
                    If _MixPos < (Length) Then
                        Logger.LogMessage("Reprise d'urgence de la lecture après le fichier : " & Fichier)
                    End If
                Else
                    Frm_Main.StopIHM()
                    If _MixPos < (Length) Then 'Si on lit pas le dernier fichier
                        Logger.LogMessage("Arrêt de la diffusion après le fichier : " & Fichier)
                    End If
                End If
            End If
            Dispose()
        End If
        ' Otherwise, just leave it running

    End Sub
#End Region
End Class
End Namespace
