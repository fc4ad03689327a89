' Event handlers for the file editor's pre-listen player and its cue points (start, intro, mix,
' fade and end). A point can be set from the waveform's right-click menu, from buttons that read
' the pre-listen channel's current position, or by typing into its hour/minute/second/millisecond
' spinners. Each Set…Position method writes the spinners when updateNUD is True, then places a
' named marker on WaveForm and redraws it. The spinner handlers pass False, so a value is not
' written back into the spinners it came from. Go-to buttons seek the channel to a stored point,
' and a timer moves the playback cursor while the channel plays.
Imports Un4seen.Bass

Namespace MyRadiomatismeFinale
Partial Public Class FileEditor
    Inherits System.Windows.Forms.UserControl

#Region "Set point"

    ''' <summary>
    ''' CurPosTemp was captured in PBoxWave_MouseDown on the right click that opened this menu, so
    ''' the point lands where the user clicked rather than at the playback position.
    ''' </summary>
    Private Sub PlacerPointDeDébutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlacerPointDeDébutToolStripMenuItem.Click
        Me.SetStartPosition(CurPosTemp, True)
    End Sub

    Private Sub PlacerPointDintroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlacerPointDintroToolStripMenuItem.Click
        Me.SetIntroPosition(CurPosTemp, True)
    End Sub

    Private Sub PlacerPointDeCueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlacerPointDeCueToolStripMenuItem.Click
        Me.SetFadePosition(CurPosTemp, True)
    End Sub

    Private Sub PlacerPointDeFinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlacerPointDeFinToolStripMenuItem.Click
        Me.SetEndPosition(CurPosTemp, True)
    End Sub


    ''' <summary>
    ''' Unlike the mix, fade and end setters, a position of zero or below removes the Intro marker
    ''' instead of drawing one at the file's first byte.
    ''' </summary>
    Private Sub SetIntroPosition(ByVal Position As Long, Optional ByVal updateNUD As Boolean = True)
        If updateNUD Then
            Me.SetPoint(Me.intro_heure, Me.intro_minute, Me.intro_seconde, Me.intro_milliseconde, Position, False)
        End If
        If Not IsNothing(WaveForm) Then
            If Position > 0 Then
                WaveForm.AddMarker("Intro", Position)
                _DrawWave()
            Else
                WaveForm.RemoveMarker("Intro")
                _DrawWave()

            End If

        End If
    End Sub

    ''' <summary>
    ''' There is no removal branch here: a zero position still adds a Mix marker at the start of the
    ''' wave.
    ''' </summary>
    Private Sub SetMixPosition(ByVal Position As Long, Optional ByVal updateNUD As Boolean = True)
        If updateNUD Then
            Me.SetPoint(Me.mix_heure, Me.mix_minute, Me.mix_seconde, Me.mix_milliseconde, Position, False)
        End If
        If Not IsNothing(WaveForm) Then
            WaveForm.AddMarker("Mix", Position)
            _DrawWave()
        End If
    End Sub

    Private Sub SetFadePosition(ByVal Position As Long, Optional ByVal updateNUD As Boolean = True)
        If updateNUD Then
            Me.SetPoint(Me.fade_heure, Me.fade_minute, Me.fade_seconde, Me.fade_milliseconde, Position, False)
        End If
        If Not IsNothing(WaveForm) Then
            WaveForm.AddMarker("Fade", Position)
            _DrawWave()
        End If
    End Sub

    Private Sub SetEndPosition(ByVal Position As Long, Optional ByVal updateNUD As Boolean = True)
        If updateNUD Then
            Me.SetPoint(Me.fin_heure, Me.fin_minute, Me.fin_seconde, Me.fin_milliseconde, Position, False)
        End If
        If Not IsNothing(WaveForm) Then
            WaveForm.AddMarker("Fin", Position)
            _DrawWave()
        End If
    End Sub


#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Changes are saved only while CurrentRows is set. The editor is then closed either way,
        ' and control returns to whichever view opened it.
        If Not IsNothing(CurrentRows) Then
            Me.SaveModifs()
        End If

        Me.Dispose()
        ' formFrom 0 returns to the playlist, on tab 1 when opened from a playlist or on the last
        ' selected tab otherwise. formFrom 1 shows the BDD view. Any other value shows nothing.
        If Me.formFrom = 0 Then
            'Playlist
            If Me.fromPlaylist Then
                modPlaylist.ShowTab(1)
            Else
                modPlaylist.ShowTab(modPlaylist.lastSelectedTab)
            End If

        ElseIf Me.formFrom = 1 Then
            modModules.BDD.Show()
        End If
    End Sub

    Private Sub Panels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        Me.Panel1.Focus()
    End Sub

    Private Sub ListFiles_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListFiles.SelectionChanged
        ' Disposing the editor empties the grid, which changes the selection: nothing is left to load.
        If maj Or Disposing Then Exit Sub
        Me.SelectionChanged()
    End Sub


    ''' <summary>
    ''' Spinner step is fine near zero and coarse above it. From 0.5 the step is 0.1, so one click
    ''' up gives 0.6. At 0.6 the step becomes 0.5, so the next click gives 1.1.
    ''' </summary>
    Private Sub NumericUpDown15_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' maj is set while values are being loaded, and the step is left alone then.
        If maj Then Exit Sub

        If sender.Value <= 0.5 Then
            If sender.Increment <> 0.1 Then sender.Increment = 0.1
        Else
            If sender.Increment <> 0.5 Then sender.Increment = 0.5
        End If
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Copies the live pre-listen position into the start point, updating both the spinners and
        ' the waveform marker.
        Me.SetStartPosition(Bass.BASS_ChannelGetPosition(ChannelPreListen), True)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.SetIntroPosition(Bass.BASS_ChannelGetPosition(ChannelPreListen), True)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Me.SetMixPosition(Bass.BASS_ChannelGetPosition(ChannelPreListen), True)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.SetFadePosition(Bass.BASS_ChannelGetPosition(ChannelPreListen), True)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.SetEndPosition(Bass.BASS_ChannelGetPosition(ChannelPreListen), True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' tempLong is a shared field reused by every go-to button. It holds the point read back
        ' from the spinners, which is used directly as the channel position.
        tempLong = CLng(Me.GetPoint(Me.start_heure, Me.start_minute, Me.start_seconde, Me.start_milliseconde))

        Bass.BASS_ChannelSetPosition(ChannelPreListen, tempLong)
        ' Playback is started only from the stopped state. A playing or paused channel is just
        ' moved to the new position.
        If Bass.BASS_ChannelIsActive(ChannelPreListen) = BASSActive.BASS_ACTIVE_STOPPED Then
            Me.PlayPreListen()
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        tempLong = CLng(Me.GetPoint(Me.intro_heure, Me.intro_minute, Me.intro_seconde, Me.intro_milliseconde))

        Bass.BASS_ChannelSetPosition(ChannelPreListen, tempLong)
        If Bass.BASS_ChannelIsActive(ChannelPreListen) = BASSActive.BASS_ACTIVE_STOPPED Then
            Me.PlayPreListen()
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        tempLong = CLng(Me.GetPoint(Me.mix_heure, Me.mix_minute, Me.mix_seconde, Me.mix_milliseconde))

        Bass.BASS_ChannelSetPosition(ChannelPreListen, tempLong)
        If Bass.BASS_ChannelIsActive(ChannelPreListen) = BASSActive.BASS_ACTIVE_STOPPED Then
            Me.PlayPreListen()
        End If
    End Sub

    Private Sub BtCancelSpectrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancelSpectrum.Click
        ' Stops the waveform rendering in progress.
        WaveForm.RenderStop()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        tempLong = CLng(Me.GetPoint(Me.fade_heure, Me.fade_minute, Me.fade_seconde, Me.fade_milliseconde))

        Bass.BASS_ChannelSetPosition(ChannelPreListen, tempLong)
        If Bass.BASS_ChannelIsActive(ChannelPreListen) = BASSActive.BASS_ACTIVE_STOPPED Then
            Me.PlayPreListen()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        tempLong = CLng(Me.GetPoint(Me.fin_heure, Me.fin_minute, Me.fin_seconde, Me.fin_milliseconde))

        Bass.BASS_ChannelSetPosition(ChannelPreListen, tempLong)
        If Bass.BASS_ChannelIsActive(ChannelPreListen) = BASSActive.BASS_ACTIVE_STOPPED Then
            Me.PlayPreListen()
        End If
    End Sub


    Private Sub ListFiles_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListFiles.HandleCreated
        ' Only columns 1 to 6 get a show/hide entry, so column 0 and anything past 6 cannot be
        ' hidden from this menu. Each entry's Tag holds its column index for
        ' cmsListColumns_ItemClicked.
        For Each col As DataGridViewColumn In Me.ListFiles.Columns
            If Not (col.Index < 1 OrElse col.Index > 6) Then
                col.HeaderCell.ContextMenuStrip = Me.cmsListColumns

                Me.cmsListColumns.Items.Add(col.HeaderText, Nothing, AddressOf Me.cmsListColumns_ItemClicked)
                With DirectCast(Me.cmsListColumns.Items.Item(Me.cmsListColumns.Items.Count - 1), ToolStripMenuItem)
                    .Checked = col.Visible
                    .CheckOnClick = True
                    .Tag = col.Index
                End With
            End If
        Next

    End Sub

    ' Mono's DataGridView never opens a header cell's own menu: a right-click on a header opens it here.
    Private Sub ListFiles_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles ListFiles.ColumnHeaderMouseClick
        If e.Button = MouseButtons.Right AndAlso ListFiles.Columns(e.ColumnIndex).HeaderCell.ContextMenuStrip IsNot Nothing Then
            ListFiles.Columns(e.ColumnIndex).HeaderCell.ContextMenuStrip.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' CheckOnClick has already flipped the item's Checked state by the time this runs, so
    ''' sender.Checked is the requested visibility.
    ''' </summary>
    Private Sub cmsListColumns_ItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dgvVCount As Integer = 0

        ' All columns are counted, including those without a menu entry.
        For index As Integer = 0 To Me.ListFiles.Columns.Count - 1
            If Me.ListFiles.Columns.Item(index).Visible = True Then dgvVCount += 1
        Next

        ' Refuses to hide the last visible column. For example, with one column visible,
        ' unchecking it counts 1 and finds Checked False, so the item is re-checked and the grid
        ' keeps that column.
        If dgvVCount <= 1 AndAlso sender.Checked = False Then
            sender.Checked = True
        Else
            Me.ListFiles.Columns.Item(sender.Tag).Visible = sender.Checked
        End If
    End Sub

    Private Sub PBoxPlay_Click(sender As Object, e As EventArgs) Handles PBoxPlay.Click
        PlayPreListen()
    End Sub

    Private Sub PBoxStop_Click(sender As Object, e As EventArgs) Handles PBoxStop.Click
        StopPreListen()
    End Sub

    Private Sub sb_Pos_Scroll(sender As Object, e As ScrollEventArgs)
        ' The scroll value is a fraction out of 10000 of the track length. With NewValue 2500 and
        ' CurLength 800000, the channel seeks to 200000.
        Bass.BASS_ChannelSetPosition(ChannelPreListen, CLng(e.NewValue / 10000 * CurLength))
    End Sub

    Private Sub TimerProgressListen_Tick(sender As Object, e As EventArgs) Handles TimerProgressListen.Tick
        ' Any state other than playing, including pause, stops the pre-listen through
        ' StopPreListen.
        If Bass.BASS_ChannelIsActive(ChannelPreListen) = BASSActive.BASS_ACTIVE_PLAYING Then
            CurPos = Bass.BASS_ChannelGetPosition(ChannelPreListen)
            ' A position past CurLength leaves the display untouched. Reaching exactly CurLength
            ' stops the timer after the last redraw.
            If CurPos <= CurLength Then
                DrawWavePosition(CurPos, CurLength)
                LblPositionPreview.Text = "Position : " & modPlaylist.SetFormat(CurPos, ChannelPreListen, "MMSSF")
                If CurPos = CurLength Then TimerProgressListen.Stop()
            End If
        Else
            StopPreListen()
        End If
    End Sub


    Private Sub PBoxWave_MouseDown(sender As Object, e As MouseEventArgs) Handles PBoxWave.MouseDown
        ' With no background image, no waveform has been drawn, so there is nothing to map a click
        ' onto.
        If IsNothing(PBoxWave.BackgroundImage) Then Exit Sub

        ' A left click seeks playback to the clicked spot. Any other button stores that spot in
        ' CurPosTemp and opens the point menu at the cursor, where the Placer… items read it.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Bass.BASS_ChannelSetPosition(ChannelPreListen, WaveForm.GetBytePositionFromX(e.X, PBoxWave.Width, -1, -1))
        Else
            CurPosTemp = WaveForm.GetBytePositionFromX(e.X, PBoxWave.Width, -1, -1)
            CMenuStripPreview.Show(DirectCast(sender, Control), e.Location)
        End If
    End Sub


    Private Sub Start_ValueChanged(sender As Object, e As EventArgs) Handles start_milliseconde.ValueChanged, start_seconde.ValueChanged, start_minute.ValueChanged, start_heure.ValueChanged
        ' False keeps SetStartPosition from writing back into the spinners that raised this event.
        ' Any of the four spinners triggers a full recompute of the point.
        Me.SetStartPosition(CLng(Me.GetPoint(Me.start_heure, Me.start_minute, Me.start_seconde, Me.start_milliseconde)), False)
    End Sub

    Private Sub Intro_ValueChanged(sender As Object, e As EventArgs) Handles intro_milliseconde.ValueChanged, intro_seconde.ValueChanged, intro_minute.ValueChanged, intro_heure.ValueChanged
        Me.SetIntroPosition(CLng(Me.GetPoint(Me.intro_heure, Me.intro_minute, Me.intro_seconde, Me.intro_milliseconde)), False)
    End Sub


    Private Sub Mix_ValueChanged(sender As Object, e As EventArgs) Handles mix_milliseconde.ValueChanged, mix_seconde.ValueChanged, mix_minute.ValueChanged, mix_heure.ValueChanged
        Me.SetMixPosition(CLng(Me.GetPoint(Me.mix_heure, Me.mix_minute, Me.mix_seconde, Me.mix_milliseconde)), False)
    End Sub

    Private Sub Fade_ValueChanged(sender As Object, e As EventArgs) Handles fade_milliseconde.ValueChanged, fade_seconde.ValueChanged, fade_minute.ValueChanged, fade_heure.ValueChanged
        Me.SetFadePosition(CLng(Me.GetPoint(Me.fade_heure, Me.fade_minute, Me.fade_seconde, Me.fade_milliseconde)), False)
    End Sub

    Private Sub fin_ValueChanged(sender As Object, e As EventArgs) Handles fin_milliseconde.ValueChanged, fin_seconde.ValueChanged, fin_minute.ValueChanged, fin_heure.ValueChanged
        Me.SetEndPosition(CLng(Me.GetPoint(Me.fin_heure, Me.fin_minute, Me.fin_seconde, Me.fin_milliseconde)), False)
    End Sub

End Class
End Namespace
