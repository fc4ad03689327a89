' Main-form handlers for periodic status and level updates, the transport buttons, adding to and
' reordering the playlist, rotation rule switching and the option controls. Timer_VerifyEncoders
' tallies active broadcasters for a status label, and Timer_PLM drives the level meters and the
' DAMP gain adjustment. File and stream additions run on background workers that hand each
' insertion back to the UI thread with Invoke; FlagsAddFiles and FlagsAddFlux block a second add
' until the shared completion handler clears them and unfreezes the playlist. Option handlers
' write to Config but skip the write while isLoading is set, so filling the controls at startup
' does not store values back.
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Vst
Imports System.Threading.Thread
Imports MyRadiomatismeFinale.modAudio
Imports MyRadiomatismeFinale.modVars

Namespace MyRadiomatismeFinale
    Partial Public Class Frm_Main
        Inherits System.Windows.Forms.Form

        Private Sub Timer_VerifyEncoders_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_VerifyEncoders.Tick
            ' Static locals keep their values between ticks, but both counters are reset to zero
            ' on each tick, so each tick produces a fresh count.
            Static numActiveEncoders As Integer, numActiveLineEncoders As Integer
            Static broadcaster As clsBroadcast
            numActiveEncoders = 0
            numActiveLineEncoders = 0

            ' We count the number of active encoders, and active line in encoders
            For Each broadcaster In BroadcasterCollection.Values
                ' Empty entries in the collection are skipped, and line-in broadcasters are
                ' counted as a subset of the active ones, not separately.
                If Not IsNothing(broadcaster) AndAlso broadcaster.isActive Then
                    numActiveEncoders += 1
                    If broadcaster.StreamInformations.Source = clsBroadcast.BROADCAST_SOURCE.SOURCE_LINEIN Then
                        numActiveLineEncoders += 1
                    End If
                End If
            Next

            ' Change the display for the main mixer encoder status:
            If numActiveEncoders = 0 Then
                lblStatusEncodeurs.Text = "Aucun diffuseur actif."
                lblStatusEncodeurs.ForeColor = Color.Red
            Else
                ' IIf returns Nothing for a single broadcaster, which concatenates as an empty
                ' string, so 1 gives "1 diffuseur actif" and 3 with 1 on line-in gives "3
                ' diffuseurs actifs (dont 1 sur entrée ligne)".
                lblStatusEncodeurs.Text = CStr(numActiveEncoders) & " diffuseur" & IIf(numActiveEncoders > 1, "s", Nothing) & " actif" & IIf(numActiveEncoders > 1, "s", Nothing)
                If numActiveLineEncoders > 0 Then
                    lblStatusEncodeurs.Text &= " (dont " & CStr(numActiveLineEncoders) & " sur entrée ligne)"
                End If
                lblStatusEncodeurs.ForeColor = Color.Green
            End If

        End Sub

        Private Sub Timer_PLM_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_PLM.Tick
            ' Program Level Meter
            On Error Resume Next
            ' On Error Resume Next above means any failing statement in this tick, such as a meter
            ' value outside its bar's range, is passed over and the next one runs.
            ' BASS_ChannelGetLevel returns -1 on error, in which case the meters and DAMP are left
            ' untouched for this tick.
            level = Bass.BASS_ChannelGetLevel(ChannelMix)
            If level = -1 Then
                Exit Sub
            End If
            'bass is playing, compute new levels and update controls
            plml = Utils.LowWord32(level)
            ' BASS packs the left channel level in the low word and the right channel level in the
            ' high word of the returned value.
            plmr = Utils.HighWord32(level)

            ' Integer division gives a small offset taken off the displayed meters: slider 100
            ' gives 0, slider 68 gives 32 \ 16 = 2, slider 0 gives 6.
            tempMinusVolume = (100 - TbVol.Value) \ 16 '(100ème de volume de la musique / 100) * 6.25
            ' A result outside the bar's Minimum to Maximum range raises an error that On Error
            ' Resume Next passes over, so the bar keeps its previous value.
            Pb_plm_l.Value = plml - tempMinusVolume
            Pb_plm_r.Value = plmr - tempMinusVolume

            ' The sound processing window shows the raw levels, without the volume offset applied
            ' to the main meters.
            If Not IsNothing(TraitementSon) AndAlso TraitementSon.Visible Then
                TraitementSon.pb_plm_l.Value = plml
                TraitementSon.pb_plm_r.Value = plmr
            End If

            If Config("DAMPEnabled") = True Then
                ' Check if DAMP Level is reached
                If clsAudio.isPlaying(-1) Then
                    ' While the gain is below DAMPMaxLevel, the average of the two displayed
                    ' meters, scaled by 0.0031 (full scale 32768 gives about 101.6), is compared
                    ' with a band of 3 either side of the volume slider. Example: meters 20000 and
                    ' 22000 give 21000 * 0.0031 = 65.1; with the slider at 70, 65.1 is at most 67
                    ' so DAMPAddLevel is added; with the slider at 66 the level sits inside 63 to
                    ' 69 and the gain is unchanged.
                    If _DAMPGain.Gain < Config("DAMPMaxLevel") Then
                        ' Compute avarage level of left and right channels
                        tempDampS = ((Pb_plm_l.Value + Pb_plm_r.Value) \ 2) * 0.0031
                        If tempDampS <= (TbVol.Value - 3) Then
                            _DAMPGain.Gain += Config("DAMPAddLevel")
                        ElseIf tempDampS > (TbVol.Value + 3) Then
                            ' Both branches add a configured step, so whether the gain rises or
                            ' falls here depends entirely on the sign stored in DAMPSubLevelSmall.
                            _DAMPGain.Gain += Config("DAMPSubLevelSmall")
                        End If
                    Else
                        ' Once the gain reaches or passes DAMPMaxLevel, DAMPSubLevelHigh is added
                        ' on every tick until the gain drops back below the maximum.
                        _DAMPGain.Gain += Config("DAMPSubLevelHigh")
                    End If
                    If Not IsNothing(TraitementSon) AndAlso TraitementSon.Visible Then
                        TraitementSon.lblDAMPCurrentGain.Text = "Gain actuel : x" & Format(Math.Round(_DAMPGain.Gain, 2), "0.00")
                    End If
                End If
            Else
                ' With DAMP off, the gain is forced back to 1 on every tick, and the label is
                ' reset even when the processing window is hidden.
                _DAMPGain.Gain = 1
                If Not IsNothing(TraitementSon) Then
                    TraitementSon.lblDAMPCurrentGain.Text = "Gain actuel : x1"
                End If
                If Config("DAMPEnabled") Then
                    Config("DAMPEnabled") = False
                End If
            End If

        End Sub

        Private Sub BtStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtStop.Click
            ' A single click only hands the request to clsAudio.SetMustStopAtEnd; the current item
            ' is not cut.
            clsAudio.SetMustStopAtEnd()
        End Sub

        Private Sub BtStop_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtStop.DoubleClick
            ' Without an object for the current channel there is nothing to fade, so the handler
            ' returns before touching the stop state.
            If IsNothing(clsAudio(clsAudio.CurrentChannel)) Then
                Exit Sub
            End If
            With clsAudio(clsAudio.CurrentChannel)
                ' Si article dans la playlist, calculer le temps de fade restant comparé à la fin de l'article dans la playlist et non au dernier fade out
                If Not IsNothing(.Row) Then
                    ' The difference between the two byte positions in cells 15 and 14 is
                    ' converted to milliseconds on the current channel.
                    clsAudio.Stopper(.Channel, 0, CInt(Bass.BASS_ChannelBytes2Seconds(.Channel, .Row.Cells(15).Value - .Row.Cells(14).Value) * 1000))
                Else
                    ' Items without a playlist row have no stored positions, so a fixed 250 ms
                    ' value is used instead.
                    clsAudio.Stopper(.Channel, 0, 250)
                End If
            End With
            ' After the fade is started, any pending stop-after timer and pending stop-at-end are
            ' cancelled, and the stop is recorded as manual.
            TimerStopAfter.Stop()
            clsAudio.mustStopAtEnd = False
            clsAudio.StoppedManualy = True
            If clsAudio.mustStopAtEnd Then
                clsAudio.SetMustStopAtEnd()
            End If

        End Sub

        Private Sub Btn_Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Play.Click
            ' With no row and no index, clsAudio decides which item comes next.
            clsAudio.PlayNext(Nothing, Nothing, True, False)
        End Sub

        Private Sub BtLoop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtLoop.Click
            clsAudio.SetLoop()
        End Sub

        Private Sub BtSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSound.Click
            clsAudio.SetSound()
        End Sub

        Private Sub BtTabPlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtTabPlaylist.Click
            ' PlaylistMenu_Opening compares lastSelectedTab with 1, the number passed here, to
            ' allow the context menu only on the playlist tab.
            ShowTab(1)
        End Sub

        Private Sub BtTabPlayed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtTabPlayed.Click
            ShowTab(2)
        End Sub

        Private Sub TabOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtTabOptions.Click
            ShowTab(3)
        End Sub

        Private Sub TabModules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtTabModules.Click
            ShowTab(4)
        End Sub

        Private Sub Button_AddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AddFiles.Click
            Dim tempAddFiles As String()
            ' Only one add operation, files or stream, may run at a time; both flags are cleared
            ' in the shared RunWorkerCompleted handler.
            If FlagsAddFiles Or FlagsAddFlux Then
                Exit Sub
            End If
            ' Any dialog left over from an earlier add is disposed before a new one is built.
            If IsNothing(ofd) = False Then
                ofd.Dispose()
            End If
            ofd = New OpenFileDialog
            ofd.Filter = "Fichiers audio supportés|" & clsAudio.GetFilter
            ofd.Title = "Choisissez les fichiers à charger"
            ofd.Multiselect = True
            ' On cancel the playlist has not been frozen yet, so only the dialog needs disposing.
            If ofd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                ofd.Dispose()
                Exit Sub
            End If
            tempAddFiles = ofd.FileNames()
            ' The playlist is frozen and the wait panel shown before the worker starts;
            ' RunWorkerCompleted undoes both.
            FreezeTabs(Playlist, Panel_Playlist, False)
            ShowPleaseWait(True, True)
            If BgwAddToListFiles.IsBusy <> True Then
                BgwAddToListFiles.RunWorkerAsync(tempAddFiles)
            End If
            ofd.Dispose()
        End Sub

        Private Sub BgwAddToListFiles_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwAddToListFiles.DoWork

            Dim tempArr As String() = DirectCast(e.Argument, String())
            Dim limit As Integer = tempArr.Length
            FlagsAddFiles = True
            For i1 = 0 To limit - 1
                ' mustStopLoopFlag lets other code end the loop early; files not yet reached are
                ' not added.
                If mustStopLoopFlag Then
                    Exit For
                End If
                ' The 1-based index travels as the progress percentage and the total as the user
                ' state, so file 3 of 10 shows "Ajout du fichier 3 sur 10...".
                BgwAddToListFiles.ReportProgress(i1 + 1, limit)
                ' Invoke blocks the worker until Add_To_List has finished on the UI thread, so
                ' files are inserted one at a time in the order selected.
                Me.Invoke(New AddToPlaylistDelegate(AddressOf Add_To_List), New Object() {tempArr(i1), False})
            Next
        End Sub

        Private Sub BgwAddToListFiles_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BgwAddToListFiles.ProgressChanged, BgwAddToListFlux.ProgressChanged
            ' Shared with the stream worker; UserState arrives as Object and is converted to
            ' Integer by late binding.
            Dim i As Integer = e.ProgressPercentage, limit As Integer = e.UserState
            LblPleaseWait.Text = "Ajout du fichier " & CStr(i) & " sur " & CStr(limit) & "..."
        End Sub

        Private Sub BgwAddToListFiles_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwAddToListFiles.RunWorkerCompleted, BgwAddToListFlux.RunWorkerCompleted
            ' Both workers end here, so both flags are cleared whichever one finished, and the
            ' wait label gets its default text back.
            FlagsAddFiles = False
            FlagsAddFlux = False
            FreezeTabs(Playlist, Panel_Playlist, True)
            ShowPleaseWait(False, False)
            LblPleaseWait.Text = "Veuillez patienter..."
        End Sub

        Private Sub Button_AddFlux_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AddFlux.Click
            If FlagsAddFiles Or FlagsAddFlux Then
                Exit Sub
            End If
            ' Frm_AddFlux is used through its default instance, so its TextBox1 and Durée values
            ' are still readable after ShowDialog returns.
            If Frm_AddFlux.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If BgwAddToListFlux.IsBusy Then
                    Exit Sub
                End If
                Dim FluxInfos As New InternetStreamInformations
                FluxInfos.address = Frm_AddFlux.TextBox1.Text.Trim
                ' A duration of 0 is stored as -1; any other duration is passed through unchanged.
                FluxInfos.length = IIf(Frm_AddFlux.Durée = 0, -1, Frm_AddFlux.Durée)
                FreezeTabs(Playlist, Panel_Playlist, False)
                ShowPleaseWait(True, False)
                BgwAddToListFlux.RunWorkerAsync(FluxInfos)
            End If
        End Sub

        Private Sub BgwAddToListFlux_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwAddToListFlux.DoWork
            Dim x As InternetStreamInformations = DirectCast(e.Argument, InternetStreamInformations)
            FlagsAddFlux = True
            ' A single stream is added through the Add_To_List overload that takes the target grid
            ' and the length, marshalled to the UI thread like the file adds.
            Me.Invoke(New AddFluxToPlaylistDelegate(AddressOf Add_To_List), New Object() {x.address, False, Playlist, x.length})
        End Sub
        Private Sub Button_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Remove.Click
            RemoveSelectedFromList(Playlist)
        End Sub

        Private Sub Pl_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pl_Supprimer.Click
            RemoveSelectedFromList(Playlist)
        End Sub

        Private Sub Button_Upper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pl_Monter.Click, Button_Upper.Click
            ' Only the first selected row is moved, even when several are selected; the same rule
            ' applies to moving down.
            If Playlist.SelectedRows.Count > 0 Then
                UpRowFromList(Playlist.SelectedRows(0), Playlist)
            End If
        End Sub

        Private Sub Button_Lower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pl_Descendre.Click, Button_Lower.Click
            If Playlist.SelectedRows.Count > 0 Then
                DownRowFromList(Playlist.SelectedRows(0), Playlist)
            End If
        End Sub

        Private Sub Playlist_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Playlist.CellDoubleClick
            ' Playback needs the option checked, a click on a data row (header clicks give
            ' RowIndex -1) and a selection; the first selected row is played, not the clicked
            ' cell's row.
            If cbPlaylistLaunchOnDblClick.Checked AndAlso e.RowIndex >= 0 AndAlso Playlist.SelectedRows.Count > 0 Then
                clsAudio.PlayNext(Playlist.SelectedRows(0), Playlist.SelectedRows(0).Index, True, False)
            End If
        End Sub

        Private Sub PlaylistMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PlaylistMenu.Opening
            ' The menu opens only when the playlist is enabled, its tab is shown and at least one
            ' row is selected, and not on a column header, which opens its own menu.
            Dim p As Point = Playlist.PointToClient(Cursor.Position)
            If Not Playlist.Enabled Or lastSelectedTab <> 1 Or Playlist.SelectedRows.Count <= 0 Or Playlist.HitTest(p.X, p.Y).Type = DataGridViewHitTestType.ColumnHeader Then
                e.Cancel = True
            End If
        End Sub

        Private Sub EditerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditerToolStripMenuItem.Click
            ' The editor receives the whole selection, starting at index 0.
            Start_FileEditor(Playlist.SelectedRows, 0, True)
        End Sub

        Private Sub Bt_Fullscreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Fullscreen.Click
            SetFullScreen()
        End Sub

        Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
            ' With no active rules, the button applies the chosen combo entry: entry 0 means no
            ' rotation, and any other entry loads that rule set, stops the grid timer and relabels
            ' the button so the next click returns to automation.
            If RotationEngine.CurrentRotationRules Is Nothing Then
                If cbRules.SelectedIndex = -1 Then
                    Exit Sub
                End If
                If cbRules.SelectedIndex = 0 Then
                    RotationEngine.CurrentGridRotation = "<Pas de rotation>"
                    RotationEngine.indexRule = 0
                    RotationEngine.CurrentRotationRules = Nothing
                    cbRules.SelectedItem = RotationEngine.CurrentGridRotation
                    selectedRuleIndex = 0
                Else
                    RotationEngine.ChangeRotation(CStr(cbRules.SelectedItem), False)
                    RotationEngine.TimerGridState(False)
                    sender.Text = "Repasser en automation"
                End If
            Else
                ' Returning to automation reloads the list the rotation grid currently designates
                ' and restarts the grid timer.
                strTemp = RotationGrid.GetCurrentList
                ' In Visual Basic a String compared with Nothing is also equal when it is empty,
                ' so an empty name falls back to no rotation too.
                If strTemp = Nothing Then
                    strTemp = "<Pas de rotation>"
                End If
                RotationEngine.ChangeRotation(strTemp, False)
                RotationEngine.TimerGridState(True)
                sender.Text = "Appliquer"
            End If
        End Sub

        Private Sub cbRules_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRules.LostFocus
            ' Si le mouseHover est mis a false, restaurer l'index avant
            If mouseHoverRuleBt = False Then
                ' A stored index beyond the current item list cannot be selected, so the entry is
                ' chosen by the grid's current list name instead.
                If selectedRuleIndex >= cbRules.Items.Count Then
                    cbRules.SelectedItem = RotationGrid.GetCurrentList
                Else
                    cbRules.SelectedIndex = selectedRuleIndex
                End If
            End If

        End Sub

        Private Sub Button1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseEnter
            mouseHoverRuleBt = True
        End Sub

        Private Sub Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave
            mouseHoverRuleBt = False
        End Sub

        Private Sub Nud_FadeOut_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_FadeOut.ValueChanged
            ' While isLoading is set, the handler returns without writing, so filling the control
            ' from Config does not write the value back.
            If isLoading Then
                Exit Sub
            End If
            Config("DefaultFadeOutTime") = sender.Value
            ' The plural applies only above 1, so 1 and 0 both show "seconde".
            If (sender.Value > 1) Then
                Label7.Text = "secondes"
            Else
                Label7.Text = "seconde"
            End If
        End Sub


        Private Sub TbCutStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCutStart.ValueChanged
            If isLoading Then
                ' The label is refreshed whether loading or not; only the Config write is skipped
                ' during loading. Values of -40 and below read "-inf db", so -40 shows "-inf db"
                ' and -39 shows "-39 db".
                If sender.Value > -40 Then
                    Label19.Text = sender.Value & " db"
                Else
                    Label19.Text = "-inf db"
                End If
            Else

                Config("DetectCueInLevel") = sender.Value
                If sender.Value > -40 Then
                    Label19.Text = sender.Value & " db"
                Else
                    Label19.Text = "-inf db"
                End If
            End If
        End Sub

        Private Sub TbCutEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCutEnd.ValueChanged
            If isLoading Then
                If sender.Value > -40 Then
                    Label26.Text = sender.Value & " db"
                Else
                    Label26.Text = "-inf db"
                End If
            Else
                ' Same threshold and display as the cue-in slider, written to the cue-out setting.
                Config("DetectCueOutLevel") = sender.Value
                If sender.Value > -40 Then
                    Label26.Text = sender.Value & " db"
                Else
                    Label26.Text = "-inf db"
                End If
            End If
        End Sub

        Private Sub NUDMaxFilesInPlaylist_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDMaxFilesInPlaylist.ValueChanged
            If isLoading Then
                Exit Sub
            End If
            Config("MaxFilesInPlaylist") = sender.Value
        End Sub

        Private Sub cbMustRestartOnRotationChange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMustRestartOnRotationChange.CheckedChanged
            If isLoading Then
                Exit Sub
            End If
            Config("MustRestartOnRotationChange") = sender.Checked
        End Sub

        Private Sub cbMustClearOnRotationChange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMustClearOnRotationChange.CheckedChanged
            If isLoading Then
                Exit Sub
            End If
            Config("MustClearOnRotationChange") = sender.Checked
        End Sub

        Private Sub cbAudioProtection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAudioProtection.CheckedChanged
            If isLoading Then
                Exit Sub
            End If
            Config("AudioProtection") = sender.Checked
            ' The stored setting is pushed to clsAudio at once, so protection changes without a
            ' restart.
            clsAudio.MusicProtectionEnabled = Config("AudioProtection")
        End Sub

        Private Sub cbPlaylistLaunchOnDblClick_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPlaylistLaunchOnDblClick.CheckedChanged
            If isLoading Then
                Exit Sub
            End If
            Config("PlaylistLaunchOnDoubleClick") = sender.Checked
        End Sub

        Private Sub Bt_ConfigSoundCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_ConfigSoundCards.Click
            Frm_ConfigSoundcards.ShowDialog()
            ' Application.Restart has closed this window and started the new instance, but under Mono the
            ' quit message goes to the destroyed window and the main loop runs on: this process ends here.
            If IsDisposed Then End
        End Sub

        Private Sub nudFontSizePlaylist_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFontSizePlaylist.ValueChanged
            If isLoading Then
                Exit Sub
            End If
            Config("PlaylistFontSize") = sender.Value
            For i = 0 To Playlist.Rows.Count - 1
                With Playlist.Rows(i)
                    ' Font sizes are in pixels, and the row height is the size plus 10, so size 12
                    ' gives 22-pixel rows.
                    .DefaultCellStyle.Font = New Font(FontFamily.GenericSerif, sender.Value, FontStyle.Regular, GraphicsUnit.Pixel)
                    ' Cells 3 and 4 get their own bold font unless cell 9 is true, in which case
                    ' they keep the row's regular font.
                    If Not .Cells(9).Value Then
                        .Cells(3).Style.Font = New Font(FontFamily.GenericSerif, sender.Value, FontStyle.Bold, GraphicsUnit.Pixel)
                        .Cells(4).Style.Font = New Font(FontFamily.GenericSerif, sender.Value, FontStyle.Bold, GraphicsUnit.Pixel)
                    End If
                    .Height = sender.Value + 10
                End With
                ' DoEvents keeps the window responsive on long lists, but also lets other events
                ' run in the middle of the loop.
                Application.DoEvents()
            Next
            ' We want more ;-)
            For i = 0 To PlayedFiles.Rows.Count - 1
                ' The played-files grid gets the same fonts, bold rule and row height as the
                ' playlist.
                With PlayedFiles.Rows(i)
                    .DefaultCellStyle.Font = New Font(FontFamily.GenericSerif, sender.Value, FontStyle.Regular, GraphicsUnit.Pixel)
                    If Not .Cells(9).Value Then
                        .Cells(3).Style.Font = New Font(FontFamily.GenericSerif, sender.Value, FontStyle.Bold, GraphicsUnit.Pixel)
                        .Cells(4).Style.Font = New Font(FontFamily.GenericSerif, sender.Value, FontStyle.Bold, GraphicsUnit.Pixel)
                    End If
                    .Height = sender.Value + 10
                End With
                Application.DoEvents()
            Next
        End Sub

        Private Sub nudConstraintTitle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudConstraintTitle.ValueChanged
            If isLoading Then
                Exit Sub
            End If
            ' The title, album and artist repeat constraints are only stored in Config here;
            ' nothing else is recalculated when they change.
            Config("ConstraintRepeatTitle") = sender.Value
        End Sub

        Private Sub nudConstraintAlbum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudConstraintAlbum.ValueChanged
            If isLoading Then
                Exit Sub
            End If
            Config("ConstraintRepeatAlbum") = sender.Value
        End Sub

        Private Sub nudConstraintArtist_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudConstraintArtist.ValueChanged
            If isLoading Then
                Exit Sub
            End If
            Config("ConstraintRepeatArtist") = sender.Value
        End Sub

    End Class
End Namespace
