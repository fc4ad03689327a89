' Drives playback through BASS with two alternating track slots. PlayNext loads the next playlist
' row into whichever slot is idle, fades or ducks the outgoing track, hands the new decoding
' stream to AddChannel and then makes the new slot current. Three form timers keep playback
' moving: one restores the volume after a liner overlap, one frees streams that have stopped, and
' one restarts playback when nothing plays, unless the user stopped it or asked to stop at the
' end. Stopper tears a slot down and resets the main form's labels and progress bars. The
' constructor must run first, since it opens the sound card and creates the conversion stream and
' the timers that the other methods rely on.
Imports System.Threading
Imports System
Imports System.IO
Imports System.Runtime.InteropServices

Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Tags
Imports Un4seen.Bass.AddOn.Mix

Namespace MyRadiomatismeFinale
Public Class Audio
    Dim buff() As Integer
    Dim tempLength As Long

    Dim myEnumerator As System.Collections.IDictionaryEnumerator

    Dim strPluginFile As String
    Dim strFilter As String
    Dim C As Double

    Public mustStopAtEnd As Boolean
    Public playLaunched As Boolean
    Private _StoppedManualy As Boolean
    ''' <summary>
    ''' Setting the flag also drives the main form: True starts TimerStopped, and False hides
    ''' FLPStopped and stops that timer, so the flag and the stopped indicator change together.
    ''' </summary>
    Public Property StoppedManualy() As Boolean
        Get
            Return Me._StoppedManualy
        End Get
        Set(ByVal value As Boolean)
            Me._StoppedManualy = value

            If value Then
                Frm_Main.TimerStopped.Start()
            Else
                Frm_Main.FLPStopped.Hide()
                Frm_Main.TimerStopped.Stop()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Handle of the stream created by RecreateChannelOperations, replaced each time that method
    ''' runs.
    ''' </summary>
    Public ChanForOperations As Integer

    'Tells if the Liner file is 
    Dim isStarted_se As Boolean

    ''' <summary>
    ''' The two slots that PlayNext alternates between; CurrentChannel holds the index, 0 or 1, of
    ''' the slot started last.
    ''' </summary>
    Private WithEvents Track_0 As Track
    Private WithEvents Track_1 As Track
    Public ChanTemp
    Public CurrentChannel As Short
    Public isLoop As Boolean

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)>Public Structure FileInfo
        Public path As String
        Public length As Long
    End Structure

    Private WithEvents TimerLiner As System.Windows.Forms.Timer
    Private WithEvents TimerFree As System.Windows.Forms.Timer

    ''' <summary>
    ''' Held in a field so the delegate passed to BASS_ChannelSetSync stays referenced while this
    ''' object lives; it forwards stream meta changes to Frm_Main.HTTPMetaTags.
    ''' </summary>
    Private MetaChanged As SYNCPROC

    Private WithEvents Timer_NonStopMusic As System.Windows.Forms.Timer

    ''' <summary>
    ''' Initialise la carte son enregistrée par Frm_ConfigSoundcards (-1 = carte par défaut), avec
    ''' son tampon et sa période de mise à jour, puis les timers et le canal de conversion.
    ''' </summary>
    Public Sub New()
        Bass.BASS_SetConfig(BASSConfig.BASS_CONFIG_BUFFER, CInt(Config("SoundCardBuffer")))
        Bass.BASS_SetConfig(BASSConfig.BASS_CONFIG_UPDATEPERIOD, CInt(Config("SoundCardUpdateInterval")))
        ' Opens the configured device at 44100 Hz, after the buffer and update period from the
        ' stored configuration have been applied.
        Bass.BASS_Init(CInt(Config("SoundCardNumber")), 44100, BASSInit.BASS_DEVICE_DEFAULT, IntPtr.Zero)
        RecreateChannelOperations()
        MetaChanged = New SYNCPROC(AddressOf Frm_Main.HTTPMetaTags)
        TimerLiner = New System.Windows.Forms.Timer
        ' TimerFree starts here and ticks every second for the object's lifetime, while
        ' Timer_NonStopMusic is only created and waits for MusicProtectionEnabled.
        TimerFree = New System.Windows.Forms.Timer With {.Interval = 1000}
        TimerFree.Start()
        Timer_NonStopMusic = New System.Windows.Forms.Timer With {.Interval = 1000}
    End Sub

    ''' <summary>
    ''' Any index other than 0, not only 1, selects Track_1.
    ''' </summary>
    Default Public Property Track(ByVal i As Single) As Track
        Get
            If i = 0 Then
                Return Track_0
            Else
                Return Track_1
            End If
        End Get
        Set(ByVal value As Track)
            If i = 0 Then
                Track_0 = value
            Else
                Track_1 = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The protection is simply the running state of Timer_NonStopMusic, whose tick restarts
    ''' playback once per second.
    ''' </summary>
    Public Property MusicProtectionEnabled() As Boolean
        Get
            Return Timer_NonStopMusic.Enabled
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Timer_NonStopMusic.Start()
            Else
                Timer_NonStopMusic.Stop()
            End If
        End Set
    End Property

    Public Function LoadFile(ByVal fichier As String, Optional ByVal Offset As Integer = 0, Optional ByVal Length As Integer = 0, Optional ByVal flags As BASSFlag = BASSFlag.BASS_STREAM_AUTOFREE Or BASSFlag.BASS_SAMPLE_FLOAT) As Integer
        If fichier Is Nothing Then
            Return 0
        ElseIf fichier.ToLower.StartsWith("http://") Then
            Return Bass.BASS_StreamCreateURL(fichier, Offset, flags, Nothing, IntPtr.Zero)
        Else
            Return Bass.BASS_StreamCreateFile(fichier, Offset, Length - Offset, flags)
        End If
    End Function

    ''' <summary>
    ''' Only cell 2 of the row is used, as the path; the Offset and Length arguments are ignored and
    ''' 0 is passed for both.
    ''' </summary>
    Public Function LoadFile(ByVal Row As DataGridViewRow, Optional ByVal Offset As Long = 0, Optional ByVal Length As Long = 0, Optional ByVal flags As BASSFlag = BASSFlag.BASS_STREAM_AUTOFREE Or BASSFlag.BASS_SAMPLE_FLOAT) As Integer
        Return LoadFile(Row.Cells(2).Value, 0, 0, flags)
    End Function

    ''' <summary>
    ''' Returns True when a row was started, and False when there was nothing to play or the track
    ''' could not be created. The row comes from the argument, from the current track when looping
    ''' without Forced, or from the head of the playlist.
    ''' </summary>
    Public Function PlayNext(Optional ByVal Fichier As DataGridViewRow = Nothing, Optional ByVal Index As Integer = -1, Optional ByVal Forced As Boolean = False, Optional ByVal isLiner As Boolean = False) As Boolean
        'Permet de charger le fichier SUIVANT dans la playlist

        If isLoop And Not Forced Then
            'Si l'utilisateur force le fait de sauter la chanson, alors on ne prends ni en compte le Loop, ni en compte le Liner
            'Le Liner, lui est verifié plus loin...
            If Not IsNothing(Track(CurrentChannel)) Then
                ' Looping replays the current track's row; if there is no current track, the row
                ' passed in, possibly Nothing, is kept.
                Fichier = Track(CurrentChannel).Row
            End If
        ElseIf IsNothing(Fichier) Then
            If Frm_Main.Playlist.Rows.Count > 0 Then 'Si l'utilisateur n'a pas forcé, et qu'il a demande de passer à lasuivante, et que la playlist est vide, alors on affiche rien.

                Fichier = Frm_Main.Playlist.Rows(0)

                ' A head row whose cell 1 holds -101 is not played. It toggles stop-at-end and is
                ' removed, and the following row, if any, is taken instead.
                If Fichier.Cells(1).Value = -101 Then
                    SetMustStopAtEnd()
                    RemoveFromPlaylist(0, 0)
                    If Frm_Main.Playlist.Rows.Count > 0 Then
                        Fichier = Frm_Main.Playlist.Rows(0)
                    Else
                        Fichier = Nothing
                    End If
                End If
            End If

        End If

        If Not IsNothing(Fichier) Then
            'Determination du channel Libre
            ChanTemp = 0
            ' The idle slot is always the other one, so a track can be prepared while the current
            ' one keeps playing.
            If CurrentChannel = 0 Then ChanTemp = 1


            ' The isLiner argument is overwritten by cell 10, so the value the caller passes has
            ' no effect.
            isLiner = Fichier.Cells(10).Value

            'Verification que le fichier existe (ou s'il est vide...)
            Try
                If Not IsNothing(Track(ChanTemp)) Then Track(ChanTemp) = Nothing
                ' A BASS_STREAM_DECODE stream cannot be played directly and sounds only once
                ' AddChannel takes it. Any exception here removes the row at Index, or the head
                ' row, and ends the method with False.
                Track(ChanTemp) = New Track(Fichier, BASSFlag.BASS_STREAM_DECODE)
            Catch
                If Index >= 0 Then
                    RemoveFromPlaylist(Index, 0)
                Else
                    RemoveFromPlaylist(0, 0)
                End If
                Logger.LogMessage("Fichier vide lors de la lecture.")
                Return False
            End Try


            ' A zero handle means no stream was created. The row is removed, as above, and the
            ' method moves on by calling itself with no row and still reports True.
            If Track(ChanTemp).Channel = 0 Then
                RemoveFromPlaylist(If(Index >= 0, Index, 0), 0)
                PlayNext(Nothing)
                Return True
            End If

            ' The start position comes from cell 12, and the volume from the main form's slider: a
            ' slider value of 75 gives 0.75.
            Bass.BASS_ChannelSetPosition(Track(ChanTemp).Channel, Fichier.Cells(12).Value)
            Bass.BASS_ChannelSetAttribute(Track(ChanTemp).Channel, BASSAttribute.BASS_ATTRIB_VOL, Frm_Main.TbVol.Value / 100)

            'Fade Out l'ancienne piste, Fade In la nouvelle
            If Not IsNothing(Track(CurrentChannel)) Then
                ' Only a forced skip fades the outgoing track out; if the slide cannot start, the
                ' channel is stopped at once instead.
                If Forced Then
                    'Stop le channel de mix si utilisé
                    Track(CurrentChannel).Mixed = True
                    If Not Bass.BASS_ChannelSlideAttribute(Track(CurrentChannel).Channel, BASSAttribute.BASS_ATTRIB_VOL, -2, 1000) Then
                        Bass.BASS_ChannelStop(Track(CurrentChannel).Channel)
                    End If
                End If

            End If
            If Not IsNothing(Track(CurrentChannel)) Then
                If Not IsNothing(Track(CurrentChannel).Row) Then
                    ' When the outgoing row is a liner, the new track is ducked to 0.4 and
                    ' TimerLiner later brings it back to full volume. The interval ends half a
                    ' second before the byte position in the outgoing row's cell 15, converted to
                    ' seconds, because the tick's own slide lasts 500 ms: 8 seconds gives 7500 ms.
                    If Track(CurrentChannel).Row.Cells(10).Value = True Then
                        'Si l'ancien fichier utilisait le Liner, on fReActive ce WsP d'Liner du nouveau fichier
                        Dim c As Single

                        Bass.BASS_ChannelSlideAttribute(Track(ChanTemp).Channel, BASSAttribute.BASS_ATTRIB_VOL, 0.4, 200)

                        c = Bass.BASS_ChannelBytes2Seconds(Track(CurrentChannel).Channel, Track(CurrentChannel).Row.Cells(15).Value)
                        If c > 0 Then
                            TimerLiner.Interval = c * 1000 - 500
                            TimerLiner.Start()
                        Else
                            TimerLiner.Stop()
                        End If

                    End If
                End If
            End If

            ' The new stream is handed to AddChannel before its points are set and before it
            ' becomes current.
            AddChannel(Track(ChanTemp).Channel)

            '/// Lancement de la lecture ///
            StoppedManualy = False
            ' playLaunched lets the non-stop timer act. StoppedManualy was cleared just before,
            ' which also hides the stopped indicator through the property setter.
            playLaunched = True


            If MusicProtectionEnabled AndAlso Not Timer_NonStopMusic.Enabled Then Timer_NonStopMusic.Start()

            'Gestion du Liner, Mixage, fade out et du Bouchon

            If Not IsDBNull(Fichier.Cells(14).Value) Then
                ' Cells 14, 15 and 16 are optional; a DBNull cell leaves that point unset on the
                ' track.
                Track(ChanTemp).SetMixPoint(Fichier.Cells(14).Value)
            End If
            If Not IsDBNull(Fichier.Cells(15).Value) Then
                Track(ChanTemp).SetFadePoint(Fichier.Cells(15).Value)
            End If
            If Not IsDBNull(Fichier.Cells(16).Value) Then
                Track(ChanTemp).SetEndPoint(Fichier.Cells(16).Value)
            End If

            'Gestion des Meta dans les streams.
            If Fichier.Cells(2).Value.ToString.StartsWith("http://") Then
                ' HTTP streams get a meta-data sync so title changes reach the main form, and a
                ' background worker fetches the first tags for the new handle.
                Bass.BASS_ChannelSetSync(Track(ChanTemp).Channel, BASSSync.BASS_SYNC_META, 0, MetaChanged, IntPtr.Zero)
                Frm_Main.BgwFirtMetaRetrieving.RunWorkerAsync(Track(ChanTemp).Channel)
            End If


            ' The new slot becomes current only here, so each earlier Track(CurrentChannel) in
            ' this method referred to the outgoing track.
            CurrentChannel = ChanTemp


            ' The row leaves the playlist unless looping without Forced, because a loop must find
            ' the same row again on the next call.
            If Index >= 0 Then
                '//! On test si il y a plusieurs titre qui SONT EN TRAIN DE jouer, ne pas enlever les fichiers de liste de lecture
                If Not isLoop Or Forced Then
                    RemoveFromPlaylist(Index, 0)
                End If
            Else
                If Not isLoop Or Forced Then
                    RemoveFromPlaylist(0, 0)
                End If
            End If

            '/// On verifie que le temps n'est pas à -1 (= pas de <end>) ///
            If Track(CurrentChannel).Row.Cells(15).Value >= 0 Then
                ' Cell 15 is shown as the total time, formatted against the new channel.
                Frm_Main.Lbl_Total.Text = SetFormat(Track(CurrentChannel).Row.Cells(15).Value, Track(CurrentChannel).Channel, "MMSSF")
            Else
                Frm_Main.Lbl_Total.Text = "N/A"
                Frm_Main.Lbl_Intro.Text = "N/A"
                Frm_Main.pb_Progress.Value = 0
            End If


            UpdatePlaytime_Playlist(False)


            '/// Gestion du Liner ///
            If Track(CurrentChannel).Row.Cells(10).Value = True AndAlso Frm_Main.Playlist.Rows.Count > 0 Then
                PlayNext(Frm_Main.Playlist.Rows(0), 0, False, True)

                Return True
            End If

            'MAJ Linker
            Enable_ButtonStop(True)

            ' When cell 9 is False, LastPlayed is recorded and the row is added to the played
            ' list; otherwise only inPlaylist is cleared. A failed query shows Access.LastError
            ' but playback continues.
            If Track(CurrentChannel).Row.Cells(9).Value = False Then
                If Not Access.ComplexQuery("UPDATE mrm_musiques SET LastPlayed = NOW(), inPlaylist = " & False & " WHERE idMus = " & Track(CurrentChannel).Row.Cells(1).Value, 0) Then
                    MsgBox(Access.LastError)
                End If
                Add_To_PlayedList(Track(CurrentChannel).Row)
            Else
                If Not Access.ComplexQuery("UPDATE mrm_musiques SET inPlaylist = " & False & " WHERE idMus = " & Track(CurrentChannel).Row.Cells(1).Value, 0) Then
                    MsgBox(Access.LastError)
                End If
            End If

            ' The timers that refresh the time labels and the progress colour start only once a
            ' track is playing.
            Frm_Main.Timer_Time.Start()

            Frm_Main.pb_Progress.FillColor = Color.DarkGreen
            ProgressState = PROGRESS_STATE.STATE_NORMAL
            Frm_Main.TimerMAJProgressBarColor.Start()

            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Start returns True only when the current slot is not playing. Stop stops both slots through
    ''' Stopper. Any other command returns False.
    ''' </summary>
    Private Function MakeRotationEvents(ByVal Command As String) As Boolean
        If Command = "Start" Then
            If isPlaying() Then
                Return False
            Else
                Return True
            End If
        ElseIf Command = "Stop" Then
            Stopper(Track(0).Channel, Track(1).Channel)
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Fires once: it raises the current track, by now the new one, back to full volume over 500 ms
    ''' and then stops itself.
    ''' </summary>
    Private Sub TimerLiner_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerLiner.Tick
        Bass.BASS_ChannelSlideAttribute(Track(CurrentChannel).Channel, BASSAttribute.BASS_ATTRIB_VOL, 1, 500)
        TimerLiner.Stop()
    End Sub

    'Gestion des Free 
    Private Sub TimerFree_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFree.Tick
        ' Every second, a slot whose stream BASS reports as stopped is removed from the mixer and
        ' freed, and its handle is set to 0 so later checks treat it as empty.
        For i = 0 To 1
            If Not IsNothing(Track(i)) Then
                ' A nonzero handle converts to True, so empty slots are skipped.
                If Track(i).Channel Then 'si != 0
                    'Si le canal n'est ni "playing" (actif), ni "stalled" (bloqué), ni "paused" (mis en pause)
                    If Bass.BASS_ChannelIsActive(Track(i).Channel) = BASSActive.BASS_ACTIVE_STOPPED Then
                        'Le canal semble ne plus être utile... On free et 
                        BassMix.BASS_Mixer_ChannelRemove(Track(i).Channel)
                        Bass.BASS_StreamFree(Track(i).Channel)

                        Track(i).Channel = 0
                    End If
                End If
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Channel and Channel2 are ByRef and come back as 0. With FadeOut 0, both streams are removed
    ''' from the mixer, stopped and freed at once. Otherwise their volume slides to 0 over FadeOut
    ''' milliseconds and they are not freed here.
    ''' </summary>
    Public Sub Stopper(ByRef Channel As Integer, Optional ByRef Channel2 As Integer = 0, Optional ByVal FadeOut As Integer = 0)
        ProgressState = PROGRESS_STATE.STATE_NORMAL

        'Gestion des boutons de la playlist.
        If Frm_Main.Playlist.Rows.Count > 0 Then
            Enable_ButtonPlay(True)
        Else
            Enable_ButtonPlay(False)
        End If
        Enable_ButtonStop(False)

        With Frm_Main
            .Timer_Time.Stop()
            .TimerMAJProgressBarColor.Stop()


            If FadeOut = 0 Then
                BassMix.BASS_Mixer_ChannelRemove(Channel)
                BassMix.BASS_Mixer_ChannelRemove(Channel2)
                Bass.BASS_ChannelStop(Channel)
                Bass.BASS_ChannelStop(Channel2)
                Bass.BASS_StreamFree(Channel)
                Bass.BASS_StreamFree(Channel2)
            Else
                Bass.BASS_ChannelSlideAttribute(Channel, BASSAttribute.BASS_ATTRIB_VOL, 0, FadeOut)
                Bass.BASS_ChannelSlideAttribute(Channel2, BASSAttribute.BASS_ATTRIB_VOL, 0, FadeOut)
            End If


            .Lbl_Remain.Text = "00:00.0"
            .Lbl_Passed.Text = "00:00.0"
            .Lbl_Total.Text = "00:00.0"
            .Lbl_Intro.Text = "00:00.0"

            .Lbl_CurrentTitle.Text = "Aucun fichier."

            .Pb_plm_l.Value = 0
            .Pb_plm_r.Value = 0
            .pb_Progress.Value = 0
            .pb_Progress.FillColor = Color.DarkGreen
        End With

        'Si toute la playlist est fini et que la lecture est manuelle, indiquer que la lecture est complétement fini.
        If mustStopAtEnd Then
            ' A pending stop-at-end turns into a manual stop, and SetMustStopAtEnd, being a
            ' toggle, clears the request.
            StoppedManualy = True
            SetMustStopAtEnd()
        End If

        Channel = 0
        Channel2 = 0
        ' Only the current slot is emptied; the other slot keeps its Track object.
        Track(CurrentChannel) = Nothing

    End Sub

    ''' <summary>
    ''' Runs every second while music protection is on. A manual stop keeps TimerStopped running.
    ''' Stop-at-end, a manual stop, or no playback launched yet leave the playlist untouched.
    ''' </summary>
    Private Sub Timer_NonStopMusic_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_NonStopMusic.Tick

        If StoppedManualy Then
            If Not Frm_Main.TimerStopped.Enabled Then
                Frm_Main.TimerStopped.Start()
            End If
        End If

        If mustStopAtEnd Or StoppedManualy Or Not playLaunched Then Exit Sub

        ' When the current slot is empty, has no file, or its stream has stopped, the next row is
        ' started, but only if the playlist has rows.
        If Not isPlaying() Then

            If IsNothing(Track(clsAudio.CurrentChannel)) Then
                If Frm_Main.Playlist.Rows.Count > 0 Then PlayNext()
            Else
                If IsNothing(Track(clsAudio.CurrentChannel).Fichier) Then
                    If Frm_Main.Playlist.Rows.Count > 0 Then PlayNext()
                ElseIf Bass.BASS_ChannelIsActive(Track(clsAudio.CurrentChannel).Channel) = BASSActive.BASS_ACTIVE_STOPPED Then
                    If Frm_Main.Playlist.Rows.Count > 0 Then PlayNext()
                End If
            End If

        End If
    End Sub

    '/// Arretera la piste NON pas apres...

    Public Function SetMustStopAtEnd() As Boolean
        ' A toggle that returns the new state. A set request is cleared and the stop highlight is
        ' reset; otherwise TimerStopAfter starts and the request is set.
        If mustStopAtEnd Then
            ' REINTIALISER
            StopState = HIGHLIGHT_STATE.STATE_NORMAL
            mustStopAtEnd = False
            Return False
        Else
            Frm_Main.TimerStopAfter.Start()
            mustStopAtEnd = True
            Return True
        End If
    End Function

    ''' <summary>
    ''' Toggles loop mode from the state of TimerLoop. Turning it off also refreshes the playlist
    ''' play times; turning it on does not.
    ''' </summary>
    Public Sub SetLoop()
        If Frm_Main.TimerLoop.Enabled Then
            Frm_Main.TimerLoop.Stop()
            Frm_Main.BtLoop.Image = My.Resources.BtRepeat
            LoopState = HIGHLIGHT_STATE.STATE_NORMAL
            isLoop = False

            UpdatePlaytime_Playlist(False)
        Else
            Frm_Main.BtLoop.Image = My.Resources.BtRepeat_Up
            LoopState = HIGHLIGHT_STATE.STATE_HIGHLIGHT
            Frm_Main.TimerLoop.Start()
            isLoop = True
        End If
    End Sub

    ''' <summary>
    ''' Mute toggle on the mix channel. Unmuting restores 100, or 10 while the editor's pre-listen
    ''' channel is active, because CBool of a BASS state is False only for stopped, which is 0.
    ''' </summary>
    Public Sub SetSound()
        If SoundState = HIGHLIGHT_STATE.STATE_HIGHLIGHT Then
            Frm_Main.BtSound.Image = My.Resources.BtSoundOn
            SoundState = HIGHLIGHT_STATE.STATE_NORMAL

            If Not IsNothing(FEditor) Then
                If CBool(Bass.BASS_ChannelIsActive(FEditor.ChannelPreListen)) Then
                    SetVolume(ChannelMix, 10)
                Else
                    SetVolume(ChannelMix, 100)
                End If
            Else
                SetVolume(ChannelMix, 100)
            End If

        Else
            Frm_Main.BtSound.Image = My.Resources.BtSoundOff
            SoundState = HIGHLIGHT_STATE.STATE_HIGHLIGHT

            SetVolume(ChannelMix, 0)

        End If
    End Sub

    ''' <summary>
    ''' vol is a percentage, so 40 becomes 0.4.
    ''' </summary>
    Public Sub SetVolume(ByRef channel As Integer, ByVal vol As Short)
        Bass.BASS_ChannelSetAttribute(channel, BASSAttribute.BASS_ATTRIB_VOL, vol / 100)
    End Sub

    ''' <summary>
    ''' Turns Pos out of Width into a position through GetPosition and seeks the current track
    ''' there.
    ''' </summary>
    Public Sub SetPosition(ByVal Pos As Long, ByVal Width As Long)
        Bass.BASS_ChannelSetPosition(Track(CurrentChannel).Channel, GetPosition(Pos, Width))
    End Sub

    ''' <summary>
    ''' Scales the fraction Pos/Width by cell 14 of the current row: Pos 50, Width 200 and cell 14 =
    ''' 400000 give 100000. The division is floating point, and Width must be nonzero.
    ''' </summary>
    Public Function GetPosition(ByVal Pos As Long, ByVal Width As Long) As Long
        Return (Pos / Width) * Track(CurrentChannel).Row.Cells(14).Value
    End Function

    Public Function GetFilter() As String
        ' Static: the plugin directory is loaded on the first call only, and later calls reuse the
        ' same dictionary.
        Static strPlugins As Dictionary(Of Integer, String) = Bass.BASS_PluginLoadDirectory(My.Application.Info.DirectoryPath)
        If Not IsNothing(strPlugins) Then
            myEnumerator = strPlugins.GetEnumerator()

            ' Starts from the core library's extensions and appends each plugin's list after a
            ' semicolon, passing only the file name after the last backslash.
            strFilter = Utils.BASSAddOnGetSupportedFileExtensions("bass.dll")
            While myEnumerator.MoveNext()
                strPluginFile = myEnumerator.Value

                strFilter = strFilter & ";" & Utils.BASSAddOnGetSupportedFileExtensions(strPluginFile.Substring(strPluginFile.LastIndexOf("\") + 1))
            End While
            Return strFilter
        End If

        ' return saved bass.dll filter
        strFilter = Utils.BASSAddOnGetSupportedFileExtensions("bass.dll")
        ' Without a plugin dictionary, only the core extensions are returned.
        Return strFilter
    End Function

    ''' <summary>
    ''' Unlike GetFilter, this loads the plugin directory on every call before testing the file
    ''' against the supported extensions.
    ''' </summary>
    Public Function VerifyExtension(ByVal fichier As String) As Boolean
        'Retourne si true si le fichier est compatible avec le Filtre disponible
        Return Utils.BASSAddOnIsFileSupported(Bass.BASS_PluginLoadDirectory(My.Application.Info.DirectoryPath), fichier)
    End Function

    ''' <summary>
    ''' CueLevels computes both points from the channel, and they come back through the ByRef
    ''' arguments.
    ''' </summary>
    Public Sub DetectCuePoints(ByVal Channel As Integer, ByRef CueIn As Long, ByRef CueOut As Long)
        Dim cl As New CueLevels(Channel, 0.05)
        CueIn = cl.CueIn()
        CueOut = cl.CueOut
    End Sub

    ''' <summary>
    ''' NumChan is a slot index, with -1 meaning the current slot. Paused and stalled states count
    ''' as playing, since only the stopped state returns False.
    ''' </summary>
    Public Function isPlaying(Optional ByVal NumChan As Integer = -1) As Boolean
        If NumChan = -1 Then NumChan = CurrentChannel

        If IsNothing(Track(NumChan)) Then
            Return False
        Else
            If Bass.BASS_ChannelIsActive(Track(NumChan).Channel) = BASSActive.BASS_ACTIVE_STOPPED Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' This overload takes a raw stream handle instead of a slot index and is chosen for a Long
    ''' argument. Handle 0 counts as not playing.
    ''' </summary>
    Public Function isPlaying(ByVal Channel As Long) As Boolean
        If Channel = 0 Then
            Return False
        Else
            If Bass.BASS_ChannelIsActive(Channel) = BASSActive.BASS_ACTIVE_STOPPED Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Frees the previous stream before creating a new 44100 Hz stereo one, so repeated calls keep
    ''' a single handle.
    ''' </summary>
    Public Sub RecreateChannelOperations()
        'Recreate a new Byte Buffer stream
        Bass.BASS_StreamFree(ChanForOperations)
        ChanForOperations = Bass.BASS_StreamCreate(44100, 2, BASSFlag.BASS_DEFAULT, Nothing, IntPtr.Zero)
    End Sub

    Public Shared Function Bytes2Seconds(ByVal Bytes As Long) As Single
        ' With BASS_DEFAULT flags the temporary stream is 16-bit stereo at 44100 Hz, so 176,400 bytes make
        ' one second. For example, 352,800 bytes gives 2.0.
        Dim Channel As Integer = Bass.BASS_StreamCreate(44100, 2, BASSFlag.BASS_DEFAULT, Nothing, IntPtr.Zero)
        ' The temporary stream is freed right after the conversion, so each call leaves no handle
        ' behind.
        Bytes2Seconds = Bass.BASS_ChannelBytes2Seconds(Channel, Bytes)
        Bass.BASS_StreamFree(Channel)
    End Function


End Class
End Namespace
