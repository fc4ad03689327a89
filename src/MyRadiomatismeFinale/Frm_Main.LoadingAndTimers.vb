' Runs the main form's startup and shutdown, and drives its periodic display updates. Load sets
' timer intervals and starts some timers, then runs Load_Instances, Load_Config, a play-history
' reset, Load_Audio, the effect settings and InitializeMixer, advancing the splash screen at each
' step. Load_Config must run before Load_Audio, which reads the audio protection flag from Config.
' The 15 ms Timer_Time tick fills curLength and curPosition, which the 500 ms colour timer reads
' to colour the progress bar. The other timers make controls blink by flipping a HIGHLIGHT_STATE
' field on each tick, and FormClosing removes the effects and frees BASS.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Data.OleDb
Imports System.IO.File
Imports System.IO.Directory
Imports System.Net.Mail
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Mix
Imports Un4seen.Bass.AddOn.Fx
Imports MyRadiomatismeFinale.Controls


Namespace MyRadiomatismeFinale
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region " VARIABLES - INITIALISATION - FENETRE "

#Region "Chargement"


    ''' <summary>
    ''' Builds a new clsConfig and copies its values into the option controls. isLoading stays True
    ''' while the controls are set and goes back to False even when an exception was caught, but not
    ''' when the process is ended.
    ''' </summary>
    Private Sub Load_Config()
        SplashLoading.UpdateState(50, "Chargement de la configuration...")

        isLoading = True

        Config = New clsConfig()

        Try
            ' An unusable config logs a message and ends the process. An exception while reading
            ' is only logged, so the controls not yet set keep their designer values and startup
            ' goes on. The fade-out value has its dot swapped for a comma before CDec, so a stored
            ' "2.5" reads as 2,5 under a comma-decimal culture.
            If Not IsNothing(Config) AndAlso Config.Usable Then
                ' Chargement de la config audio
                Nud_FadeOut.Value = CDec(Config("DefaultFadeOutTime").ToString.Replace(".", ","))
                ' Cut
                TbCutStart.Value = CInt(Config("DetectCueInLevel"))
                TbCutEnd.Value = CInt(Config("DetectCueOutLevel"))

                ' Maximum de piste dans les playlists
                NUDMaxFilesInPlaylist.Value = CDec(Config("MaxFilesInPlaylist"))

                ' Restart MRM si le N° de la rotation change
                cbMustRestartOnRotationChange.Checked = CBool(Config("MustRestartOnRotationChange"))
                cbMustClearOnRotationChange.Checked = CBool(Config("MustClearOnRotationChange"))

                ' Protection du son
                cbAudioProtection.Checked = CBool(Config("AudioProtection"))
                cbPlaylistLaunchOnDblClick.Checked = CBool(Config("PlaylistLaunchOnDoubleClick"))

                ' Vérifs de cohérence
                If Config("PlaylistFontSize") < 7 Then Config("PlaylistFontSize") = 7
                ' The clamped value is written back into Config before being given to a control,
                ' because a value outside a NumericUpDown's Minimum–Maximum makes Value throw and
                ' would skip the remaining settings. For example, a font size of 3 becomes 7 and
                ' one of 80 becomes 50.
                If Config("PlaylistFontSize") > 50 Then Config("PlaylistFontSize") = 50
                If Config("ConstraintRepeatAlbum") < 0 Then Config("ConstraintRepeatAlbum") = 0
                ' The three repeat constraints are clamped to 0–672 the same way, so -5 becomes 0
                ' and 1000 becomes 672.
                If Config("ConstraintRepeatAlbum") > 672 Then Config("ConstraintRepeatAlbum") = 672
                If Config("ConstraintRepeatArtist") < 0 Then Config("ConstraintRepeatArtist") = 0
                If Config("ConstraintRepeatArtist") > 672 Then Config("ConstraintRepeatArtist") = 672
                If Config("ConstraintRepeatTitle") < 0 Then Config("ConstraintRepeatTitle") = 0
                If Config("ConstraintRepeatTitle") > 672 Then Config("ConstraintRepeatTitle") = 672

                ' Taille de la police de la playlist
                nudFontSizePlaylist.Value = CDec(Config("PlaylistFontSize"))
                nudConstraintAlbum.Value = CDec(Config("ConstraintRepeatAlbum"))
                nudConstraintArtist.Value = CDec(Config("ConstraintRepeatArtist"))
                nudConstraintTitle.Value = CDec(Config("ConstraintRepeatTitle"))
            Else
                Logger.LogMessage("Les paramètres de configuration sont corrompus. Impossible de charger la configuration.")
                End
            End If
        Catch ex As Exception
            Logger.LogMessage("Impossible de charger la configuration." & vbCrLf & """" & ex.Message & """")
        End Try

        isLoading = False
    End Sub

    ''' <summary>
    ''' Creates the Audio object and applies the protection setting. It relies on Load_Config having
    ''' run, and it skips the flag if Config was never built.
    ''' </summary>
    Private Sub Load_Audio()
        SplashLoading.UpdateState(70, "Initialisation de la librairie audio...")

        ' On va initialiser un nouvel objet de type audio
        clsAudio = New Audio

        If IsNothing(clsAudio) Then
            MessageBox.Show("Impossible de charger la classe de gestion Audio." & vbNewLine & "My Radiomatisme ne peut pas fonctionner dans de telles circonstances." & vbNewLine & vbNewLine & "Merci de contacter le support technique : http://support.example/forum/")
            End
        End If

        If Not IsNothing(Config) Then
            clsAudio.MusicProtectionEnabled = CBool(Config("AudioProtection"))
        End If
    End Sub

    ''' <summary>
    ''' Upgrades the database schema for three tables. Each table is probed by selecting the new
    ''' column, and a Nothing result is taken to mean the column or table is missing. Failures are
    ''' shown in a message box and never thrown, so startup continues.
    ''' </summary>
    Private Sub VerifyForNewTables()
        SplashLoading.UpdateState(32, "Vérification des nouvelles tables : ajout d'une colonne...")
        Dim broadcastFields(,) As String
        Dim eventFields(,) As String
        Dim messageFields(,) As String
        ' Ajout colonne pour les messages actifs de régie dans la table broadcast
        If Access.ComplexQuery("SELECT TOP 1 ActiveMessages FROM mrm_broadcast") Is Nothing Then
            ' When ALTER TABLE fails, the whole table is created with its full column list, which
            ' includes the new column. Names such as ServerPort or Position are wrapped in
            ' backticks so that Access SQL reads them as identifiers.
            If Not Access.ComplexQuery("ALTER TABLE mrm_broadcast ADD COLUMN ActiveMessages YESNO") Then
                broadcastFields = New String(,) {
                 {"IDBroadcaster", "TEXT"},
                 {"Nom", "TEXT"},
                 {"`ServerAddress`", "TEXT"},
                 {"`ServerPort`", "NUMBER"},
                 {"`ServerLogin`", "TEXT"},
                 {"`ServerPassword`", "TEXT"},
                 {"ServerType", "NUMBER"},
                 {"ServerMountPoint", "TEXT"},
                 {"ServerIsPublic", "YESNO"},
                 {"StationName", "TEXT"},
                 {"StationWebsite", "TEXT"},
                 {"StationGenre", "TEXT"},
                 {"StationIRC", "TEXT"},
                 {"StationICQ", "TEXT"},
                 {"StationAIM", "TEXT"},
                 {"AudioFormat", "NUMBER"},
                 {"AudioBitrate", "NUMBER"},
                 {"AudioFrequency", "NUMBER"},
                 {"AudioMode", "NUMBER"},
                 {"AudioSource", "NUMBER"},
                 {"AudioSourceLineIn", "NUMBER"},
                 {"AutoConnection", "YESNO"},
                 {"AutoReconnection", "YESNO"},
                 {"AutoReconnectDelay", "NUMBER"},
                 {"RecupStats", "YESNO"},
                 {"ServerStatsPseudo", "TEXT"},
                 {"ServerStatsPassword", "TEXT"},
                 {"ActiveMessages", "YESNO"}}
                ' IDBroadcaster is the key of the created broadcast table.
                If Not Access.CreateTable("MRM_BROADCAST", broadcastFields, "IDBroadcaster") Then MessageBox.Show("Création table broadcast : " & Access.LastError, "Erreur")
            End If
        End If


        SplashLoading.UpdateState(33, "Vérification des nouvelles tables : évènements...")
        ' Ajout de priorités pour les évènements
        If Access.ComplexQuery("SELECT TOP 1 Priority FROM mrm_events") Is Nothing Then
            If Not Access.ComplexQuery("ALTER TABLE mrm_events ADD COLUMN Priority NUMBER") Then
                eventFields = New String(,) {
                 {"IDEvent", "TEXT"},
                 {"Nom", "TEXT"},
                 {"`Once`", "YESNO"},
                 {"`Day`", "DATETIME"},
                 {"`Hour`", "TEXT"},
                 {"`Type`", "TEXT"},
                 {"`Data`", "TEXT"},
                 {"ShowInEditor", "YESNO"},
                 {"Priority", "NUMBER"}}
                ' The events table is created with Nothing as its key argument, unlike the other
                ' two tables.
                If Not Access.CreateTable("MRM_EVENTS", eventFields, Nothing) Then MessageBox.Show("Création/MAJ table events : " & Access.LastError, "Erreur")
            End If
        End If
        SplashLoading.UpdateState(34, "Vérification des nouvelles tables : messages des diffuseurs...")
        ' Ajout des tables pour les messages diffuseurs
        If Access.ComplexQuery("SELECT TOP 1 IDMessage FROM mrm_broadcaster_messages") Is Nothing Then
            ' This table has no ALTER step: a failed probe leads straight to creating it. The
            ' COUNTER column gives IDMessage an auto-incremented value, which is used as the key.
            messageFields = New String(,) {
             {"IDMessage", "COUNTER"},
             {"IDBroadcaster", "TEXT(50)"},
             {"Message", "TEXT"},
             {"Duration", "NUMBER"},
             {"`Position`", "NUMBER"}}
            If Not Access.CreateTable("MRM_BROADCASTER_MESSAGES", messageFields, "IDMessage") Then MessageBox.Show("Création table messages : " & Access.LastError, "Erreur")
        End If
    End Sub


    ''' <summary>
    ''' The steps run in a fixed order, and the splash percentage rises from 10 to 90 along the way.
    ''' The timer started first already ticks before Load_Audio, which is why its handler checks
    ''' clsAudio for Nothing.
    ''' </summary>
    Private Sub Frm_Main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        BassNet.Registration("user@example.com", "YOUR-BASS-REGISTRATION-KEY")
        CheckForIllegalCrossThreadCalls = False
        SplashLoading.Show()
        BgwAddToListFiles.WorkerSupportsCancellation = True
        BgwAddToListFiles.WorkerReportsProgress = True
        BgwAddToListFlux.WorkerSupportsCancellation = True
        BgwAddToListFlux.WorkerReportsProgress = True
        ' Days is indexed by DayOfWeek, where 0 is Sunday, and Months by Month - 1 because the
        ' array starts at zero. March therefore reads index 2.
        LblDay.Text = Days(Now.DayOfWeek) & " " & CStr(Now.Day) & " " & Months(Now.Month - 1) & " " & CStr(Now.Year)
        SplashLoading.UpdateState(10, "Initialisation du logiciel...")
        ' Only the progress-colour, encoder, hour and PLM timers are started here. Timer_Time,
        ' TimerStopAfter, TimerLoop, TimerIntro and TimerStopped only receive their intervals.
        TimerMAJProgressBarColor.Interval = 500
        TimerMAJProgressBarColor.Start()
        Timer_Time.Interval = 15
        TimerStopAfter.Interval = 500
        TimerLoop.Interval = 500
        TimerMAJHour.Interval = 1000
        Timer_PLM.Interval = 50
        TimerIntro.Interval = 250
        TimerStopped.Interval = 500
        Timer_VerifyEncoders.Interval = 5000
        Timer_VerifyEncoders.Start()
        TimerMAJHour.Start()
        Timer_PLM.Start()

        Load_Instances()

        Load_Config()

        ' Clears LastPlayed and inPlaylist on every row of mrm_musiques at each launch, so no play
        ' history from the last session carries over.
        Access.ComplexQuery("UPDATE mrm_musiques SET LastPlayed = 0, inPlaylist = False")
        Load_Audio()
        SplashLoading.UpdateState(80, "Chargement du traitement de son...")
        GetDAMPConfig()
        GetDelayConfig()
        Call ShowTab(1)

        SplashLoading.UpdateState(90, "Lancement du mixer audio...")

        ' The mixer starts only after the Audio object and the effect settings are loaded.
        InitializeMixer()
        Call StopIHM()

        If My.Application.IsFullscreen Then SetFullScreen()
        If My.Application.LockApplication Then
            Me.TopMost = True
            Me.Bt_Fullscreen.Hide()
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets each teardown step run even if an earlier one fails. A locked
    ''' application refuses to close, and a running broadcast asks for confirmation first.
    ''' </summary>
    Private Sub Frm_Main_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next

        ' + si l'application est verrouillée, elle ne doit pas se fermer
        If My.Application.LockApplication Then
            e.Cancel = True
            Exit Sub
        End If
        If clsAudio.isPlaying(-1) = True Then
            If MessageBox.Show("Attention ! La diffusion est en cours !" & vbNewLine & "Êtes-vous sûr(e) de vouloir arrêter My Radiomatisme (plus aucun son ne sera diffusé) ?", "Avertissement", MessageBoxButtons.YesNo) _
                = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Dire au gestionnaire de serveur que le programme fini 
        ServerSystem.mustQuit = True

        RemoveDAMP()
        RemoveVolume()
        RemoveDelay()
        ' Effects are removed from ChannelMix before the mixer is paused. The current channel is
        ' then detached from the mix, the mix stream is freed, and BASS_Free comes last because it
        ' releases the whole library.
        SetReverbStatut(ChannelMix, False)
        RemoveEqualizer(ChannelMix)
        SetCompressorStatut(ChannelMix, False)

        BassMix.BASS_Mixer_ChannelPause(ChannelMix)
        BassMix.BASS_Mixer_ChannelRemove(clsAudio(clsAudio.CurrentChannel).Channel)
        Bass.BASS_StreamFree(ChannelMix)
        Bass.BASS_Free()
    End Sub

    Private Sub Frm_Main_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' Sets the stop flag whenever the form is hidden and clears it when the form shows again.
        mustStopLoopFlag = Not Me.Visible
    End Sub

    ' Gèle l'écran quand la fenêtre principale est redimensionnée
    Private Sub Frm_Main_ResizeBegin() Handles Me.ResizeBegin
        ' SuspendLayout here is paired with ResumeLayout in ResizeEnd, so layout is recalculated
        ' only once, after the resize ends.
        Me.SuspendLayout()
    End Sub
    Private Sub Frm_Main_ResizeEnd() Handles Me.ResizeEnd
        Me.ResumeLayout()
    End Sub
#End Region

#End Region


#Region " TIMERS "


    ' Clignotement bouton stop 
    Private Sub TimerStopAfter_Tick(sender As System.Object, e As System.EventArgs) Handles TimerStopAfter.Tick
        ' A manual stop ends the blinking on the disabled image, and having no stop-at-end pending
        ' ends it on the normal image. Otherwise the two images alternate on each 500 ms tick,
        ' with StopState recording which one is showing.
        If clsAudio.StoppedManualy Then
            TimerStopAfter.Stop()
            BtStop.Image = My.Resources.Stop_Disabled
            StopState = HIGHLIGHT_STATE.STATE_NORMAL
        ElseIf Not clsAudio.mustStopAtEnd Then
            TimerStopAfter.Stop()
            BtStop.Image = My.Resources._Stop
            StopState = HIGHLIGHT_STATE.STATE_NORMAL
        ElseIf StopState = HIGHLIGHT_STATE.STATE_NORMAL Then
            BtStop.Image = My.Resources.StopAfter
            StopState = HIGHLIGHT_STATE.STATE_HIGHLIGHT
        Else
            BtStop.Image = My.Resources._Stop
            StopState = HIGHLIGHT_STATE.STATE_NORMAL
        End If
    End Sub

    ' clignotement bouton loop 
    Private Sub TimerLoop_Tick(sender As System.Object, e As System.EventArgs) Handles TimerLoop.Tick
        ' Switches the loop button between its two images on each tick, with LoopState tracking
        ' which one is showing.
        If LoopState = HIGHLIGHT_STATE.STATE_NORMAL Then
            BtLoop.Image = My.Resources.BtRepeat_Up
            LoopState = HIGHLIGHT_STATE.STATE_HIGHLIGHT
        Else
            BtLoop.Image = My.Resources.BtRepeat
            LoopState = HIGHLIGHT_STATE.STATE_NORMAL
        End If
    End Sub

    ' timer changement couleur 
    Private Sub TimerMAJProgressBarColor_Tick(sender As System.Object, e As System.EventArgs) Handles TimerMAJProgressBarColor.Tick
        ' Returns early while the Audio object or its current channel doesn't exist yet, since
        ' this timer runs from the start of Load.
        If clsAudio Is Nothing Then Return
        If clsAudio(clsAudio.CurrentChannel) Is Nothing Then Exit Sub
        ' Nothing is computed while curLength or curPosition is zero, for example before
        ' Timer_Time has read a playing channel.
        If curLength = 0 Or curPosition = 0 Then Exit Sub

        ' Converts the bytes left to play into seconds using the current channel's format.
        curSec = Bass.BASS_ChannelBytes2Seconds(clsAudio(clsAudio.CurrentChannel).Channel, curLength - curPosition)
        ' The remaining seconds drive a state machine. At 25 s the state moves from NORMAL to
        ' SLIDE_SOON and the bar turns orange. At 12 s the third branch sets READY_TO_NEXT and
        ' red, and the next tick's fourth branch goes back to orange, so between 13 and 5 s the
        ' bar flips colour every tick. At 5 s or less it stays red.
        If curSec <= 30 AndAlso ProgressState = PROGRESS_STATE.STATE_NORMAL Then
            ProgressState = PROGRESS_STATE.STATE_SLIDE_SOON
            pb_Progress.FillColor = Color.Orange

        ElseIf curSec <= 10 AndAlso ProgressState = PROGRESS_STATE.STATE_SLIDE_SOON Then
            pb_Progress.FillColor = Color.Red
            ProgressState = PROGRESS_STATE.STATE_READY_TO_NEXT

        ElseIf curSec > 5 AndAlso curSec <= 13 AndAlso ProgressState = PROGRESS_STATE.STATE_SLIDE_SOON Then
            pb_Progress.FillColor = Color.Red
            ProgressState = PROGRESS_STATE.STATE_READY_TO_NEXT

        ElseIf ProgressState = PROGRESS_STATE.STATE_READY_TO_NEXT AndAlso curSec > 5 Then
            ProgressState = PROGRESS_STATE.STATE_SLIDE_SOON
            pb_Progress.FillColor = Color.Orange

        ElseIf curSec > 20 AndAlso pb_Progress.FillColor <> Color.DarkGreen Then
            pb_Progress.FillColor = Color.DarkGreen
            ProgressState = PROGRESS_STATE.STATE_NORMAL
        End If
    End Sub

    ' Affichage heure 
    Private Sub TimerMAJHour_Tick(sender As System.Object, e As System.EventArgs) Handles TimerMAJHour.Tick
        LblHour.Text = Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00")

        ' The date label is rebuilt during the first minute after midnight, so a tick that skips
        ' the exact second still changes it.
        If LblHour.Text.StartsWith("00:00:") Then LblDay.Text = Days(Now.DayOfWeek) & " " & CStr(Now.Day) & " " & Months(Now.Month - 1) & " " & CStr(Now.Year)
    End Sub


    ' -------------(Timer 15 ms)
    Private Sub Timer_Time_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_Time.Tick

        ' The guards skip the tick until an Audio object exists and its current channel holds an
        ' open stream.
        If IsNothing(clsAudio) Then Exit Sub

        If IsNothing(clsAudio(clsAudio.CurrentChannel)) Then Exit Sub
        If clsAudio(clsAudio.CurrentChannel).Channel = 0 Then Exit Sub
        Try


            ' Cell 14 of the track's row gives the length in bytes and cell 13 the intro point.
            ' Both are compared with Position in bytes.
            curLength = CLng(clsAudio(clsAudio.CurrentChannel).Row.Cells(14).Value)
            curPosition = clsAudio(clsAudio.CurrentChannel).Position

            ' Neg keeps the sign of the position before it is clamped to 0. A negative position
            ' later leads to the stopped display.
            Dim Neg As Boolean = curPosition < 0
            If curPosition < 0 Then curPosition = 0

            ' -------------minutage intro
            Dim bytesM As Long
            Dim secs As Single

            ' The bytes left to the intro point are the intro point minus the position. For
            ' example, an intro at 441000 bytes with position 176400 leaves 264600 bytes, which is
            ' 1.5 s for a stream at 176400 bytes per second. Past the intro the value is clamped
            ' to 0.
            If clsAudio(clsAudio.CurrentChannel).Position >= 0 Then
                bytesM = CLng(clsAudio(clsAudio.CurrentChannel).Row.Cells(13).Value - clsAudio(clsAudio.CurrentChannel).Position)
                If bytesM < 0 Then bytesM = 0
                If bytesM > 0 Then secs = Bass.BASS_ChannelBytes2Seconds(clsAudio(clsAudio.CurrentChannel).Channel, bytesM)
            Else
                secs = 0
                bytesM = 0
            End If
            If Lbl_Intro.Text <> "00:00.0" Or bytesM >= 0 Then
                If bytesM > 0 Then ' Si IN (ou CUEIN) existe 
                    ' Intro blinking starts at 10 s or less and stops above 10 s. Below 3 s the
                    ' blink speeds up from 250 ms to 100 ms.
                    If secs > 10 AndAlso TimerIntro.Enabled Then
                        TimerIntro.Stop()
                        Lbl_Intro.ForeColor = Color.Black
                        IntroState = HIGHLIGHT_STATE.STATE_NORMAL
                    ElseIf secs <= 10 AndAlso Not (TimerIntro.Enabled) Then
                        TimerIntro.Start()
                    End If

                    If secs <= 3 AndAlso TimerIntro.Interval = 250 Then TimerIntro.Interval = 100

                    Lbl_Intro.Text = SetFormat(bytesM, clsAudio(clsAudio.CurrentChannel).Channel, "MMSSF")
                    If FLPIntro.Visible = False Then FLPIntro.Show()
                Else
                    ' Once the intro has passed, the panel is reset only once: colour, text, the
                    ' stopped timer and its 250 ms interval are restored, then the panel is
                    ' hidden.
                    If FLPIntro.Visible = True Then
                        Lbl_Intro.ForeColor = Color.Black
                        Lbl_Intro.Text = SetFormat(bytesM, clsAudio(clsAudio.CurrentChannel).Channel, "MMSSF")
                        TimerIntro.Stop()
                        TimerIntro.Interval = 250
                        FLPIntro.Hide()
                    End If
                End If
            End If

            ' -------------Label passé
            If ProgressBarMouseHover = False Then
                ' -------------Label Restant
                Lbl_Passed.Text = SetFormat(curPosition, clsAudio(clsAudio.CurrentChannel).Channel, "MMSSF")
                ' A value of -1 in cell 15 shows N/A and also keeps the progress bar from being
                ' updated.
                If clsAudio(clsAudio.CurrentChannel).Row.Cells(15).Value = -1 Then
                    Lbl_Remain.Text = "N/A"
                ElseIf Not Neg Then
                    If curLength - curPosition >= 0 Then
                        Lbl_Remain.Text = SetFormat(curLength - curPosition, clsAudio(clsAudio.CurrentChannel).Channel, "MMSSF")
                    Else 'Si fade, mais position > otf (i.e. négatif)
                        ' When the position is past the out point during a fade, the overshoot is
                        ' shown with a minus sign. A length of 100 with a position of 120 shows
                        ' "-" and the time for 20.
                        Lbl_Remain.Text = "-" & SetFormat(((curLength - curPosition) * -1L), clsAudio(clsAudio.CurrentChannel).Channel, "MMSSF")
                    End If
                Else
                    ' A negative position is handled as the end of playback: StoppedManualy takes
                    ' the stop-at-end flag, the display is reset and the stop button is disabled.
                    clsAudio.StoppedManualy = clsAudio.mustStopAtEnd
                    StopIHM()
                    Enable_ButtonStop(False)
                End If
            End If

            ' -------------La Barre de progression
            If Not (clsAudio(clsAudio.CurrentChannel).Row.Cells(15).Value = -1) Then _
                pb_Progress.Value = CLng(PourMax(curPosition, curLength, 1000))
        Catch ex As Exception
            ' Exceptions are logged instead of thrown, so the timer keeps running and an error
            ' that recurs is logged on every 15 ms tick.
            Logger.LogMessage("Erreur dans ""Sub Timer_Time_Tick()"" :" & ex.Message)
        End Try
    End Sub

    ' Clignotement bouton Intro/Outro : 
    Private Sub TimerIntro_Tick(sender As System.Object, e As System.EventArgs) Handles TimerIntro.Tick
        ' Blinks the intro label only while the current channel is playing and the intro panel is
        ' shown. Otherwise the timer stops itself.
        If clsAudio(clsAudio.CurrentChannel).IsPlaying AndAlso FLPIntro.Visible = True Then
            If IntroState = HIGHLIGHT_STATE.STATE_NORMAL Then
                Lbl_Intro.ForeColor = Color.Red
                IntroState = HIGHLIGHT_STATE.STATE_HIGHLIGHT
            Else
                Lbl_Intro.ForeColor = Color.Black
                IntroState = HIGHLIGHT_STATE.STATE_NORMAL
            End If
        Else
            TimerIntro.Stop()
        End If
    End Sub

    ' Clignotement bouton Stop / Retour à la normale 
    Private Sub TimerStopped_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStopped.Tick
        ' Calls StopIHM whenever the stopped panel is hidden, then switches the label colour
        ' between red and black on each tick.
        If FLPStopped.Visible = False Then StopIHM()

        If StopWarningState = HIGHLIGHT_STATE.STATE_NORMAL Then
            Lbl_Stopped.ForeColor = Color.Red
            StopWarningState = HIGHLIGHT_STATE.STATE_HIGHLIGHT
        Else
            Lbl_Stopped.ForeColor = Color.Black
            StopWarningState = HIGHLIGHT_STATE.STATE_NORMAL
        End If
    End Sub

#End Region
End Class
End Namespace
