Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Tags
Imports Un4seen.Bass.AddOn.Fx
Imports Un4seen.Bass.Misc
Imports System.ComponentModel

Namespace MyRadiomatismeFinale
Partial Public Class FileEditor
    Inherits UserControl

    ''' <summary>
    ''' values holds the edited row. Index 0 is the path, 1–6 are the text tags, 7–8 are the jingle
    ''' and liner flags, 10–14 are the start, intro, mix, fade and end byte positions, and 15 is the
    ''' category.
    ''' </summary>
    Private Sub SetFields()
        txtFichier.Text = values(0)
        txtArtiste.Text = values(1)
        txtTitre.Text = values(2)
        txtAlbum.Text = values(3)
        txtAnnee.Text = values(4)
        txtGenre.Text = values(5)
        txtCom.Text = values(6)
        cbIsJingle.Checked = values(7)
        cbisLiner.Checked = values(8)
        ' The category may arrive either as an ID or as a name. The missing half is looked up so
        ' the combo item can be rebuilt as "#ID : Name", the format GetCategories fills it with.
        ' If the lookup finds nothing, the combo is left with no selection.
        If IsNumeric(values(15)) Then
            reader = Access.ComplexQuery("SELECT Nom FROM mrm_categories WHERE IDCat=" & values(15), 0)
            If Not IsNothing(reader) AndAlso reader.HasRows Then
                reader.Read()
                cbCat.SelectedItem = "#" & values(15) & " : " & reader(0)
            Else
                cbCat.SelectedItem = Nothing
            End If
        Else
            ' Single quotes in the name are doubled so the name stays inside the SQL literal.
            reader = Access.ComplexQuery("SELECT IDCat FROM mrm_categories WHERE Nom='" & Replace(values(15) & "", "'", "''") & "'", 0)
            If Not IsNothing(reader) AndAlso reader.HasRows Then
                reader.Read()
                cbCat.SelectedItem = "#" & reader(0) & " : " & values(15)
            Else
                cbCat.SelectedItem = Nothing
            End If
        End If
        If Not IsNothing(reader) Then reader.Close()
        reader = Nothing

        Dim bIsFlux As Boolean = values(0).StartsWith("http://")
        If values(0) = Nothing Then
            txtFichier.Enabled = False
        Else
            If bIsFlux = True Then
                txtFichier.Enabled = True
            Else
                txtFichier.Enabled = False
            End If
        End If
        ' Each stored byte position is split into hours, minutes, seconds and fraction boxes. For
        ' streams the position is measured against clsAudio.ChanForOperations instead of the
        ' prelisten channel.
        SetPoint(start_heure, start_minute, start_seconde, start_milliseconde, values(10), bIsFlux)
        SetPoint(intro_heure, intro_minute, intro_seconde, intro_milliseconde, values(11), bIsFlux)
        SetPoint(mix_heure, mix_minute, mix_seconde, mix_milliseconde, values(12), bIsFlux)
        SetPoint(fade_heure, fade_minute, fade_seconde, fade_milliseconde, values(13), bIsFlux)
        SetPoint(fin_heure, fin_minute, fin_seconde, fin_milliseconde, values(14), bIsFlux)

        'MAJ de la WaveForm
        If Not values(0) = Nothing AndAlso bIsFlux = False Then
            ' The callback delegate is kept in a field so it stays referenced while the waveform
            ' renders.
            FileWaveFormProc = New WAVEFORMPROC(AddressOf DrawWave)
            ' Any earlier render is stopped before a new one replaces it.
            If Not IsNothing(WaveForm) Then
                WaveForm.RenderStop()
                WaveForm = Nothing
            End If
            WaveForm = New WaveForm(values(0), FileWaveFormProc, Me)
            WaveForm.FrameResolution = 0.05F
            WaveForm.ColorBackground = Color.Transparent
            WaveForm.ColorLeft = Color.White
            WaveForm.ColorLeftEnvelope = Color.DimGray
            WaveForm.ColorRight = Color.White
            WaveForm.ColorRightEnvelope = Color.DimGray
            WaveForm.DrawWaveForm = WaveForm.WAVEFORMDRAWTYPE.HalfMonoFlipped
            WaveForm.DrawMarker = WaveForm.MARKERDRAWTYPE.Line Or WaveForm.MARKERDRAWTYPE.Name Or WaveForm.MARKERDRAWTYPE.NamePositionAlternate
            WaveForm.MarkerLength = 0.75F
            WaveForm.ColorMarker = Color.Blue
            ' When the edited file is the one the current channel is playing (its row's cell 2
            ' holds the path), the waveform follows that channel's playback position.
            If Not IsNothing(clsAudio(clsAudio.CurrentChannel)) AndAlso Not IsNothing(clsAudio(clsAudio.CurrentChannel).Row) AndAlso clsAudio(clsAudio.CurrentChannel).Row.Cells(2).Value = values(0) Then
                'Syncroniser la position du fichier avec la position lue par le mixer (la piste en cours de lecture) Attention aux connexions réseau
                WaveForm.SyncPlayback(clsAudio(clsAudio.CurrentChannel).Channel)
            End If
            ' Rendering runs in the background on a decode stream and reports progress through
            ' DrawWave. Markers are placed from the stored byte positions. Intro is added only
            ' when positive; the other four markers are always added.
            WaveForm.RenderStart(True, BASSFlag.BASS_STREAM_DECODE)
            WaveForm.AddMarker("Début", values(10))
            If values(11) > 0 Then WaveForm.AddMarker("Intro", values(11))
            WaveForm.AddMarker("Mix", CLng(values(12)))
            WaveForm.AddMarker("Fade", CLng(values(13)))
            WaveForm.AddMarker("Fin", CLng(values(14)))
        End If

        Panel_PlayingInfos.Enabled = Not values(10) = Nothing

    End Sub

    ''' <summary>
    ''' CurLength receives the file length in bytes from the channel loaded into ChannelPreListen.
    ''' SetPoint, GetPoint and MakeBytesPos convert positions against that same channel.
    ''' </summary>
    Private Sub LoadAudioEditor()
        'Pas d'audio editor au delà de 1 ligne sélectionée
        If CurrentRows.Count > 1 Then
            Panel_PlayingInfos.Enabled = False
            Exit Sub
        Else
            Panel_PlayingInfos.Enabled = True
        End If

        If Not values(0) = "<Sélection multiple>" AndAlso Not values(0).ToLower.StartsWith("http://") Then
            ChannelPreListen = clsAudio.LoadFile(values(0), 0, 0, BASSFlag.BASS_DEFAULT)
            CurLength = Bass.BASS_ChannelGetLength(ChannelPreListen)
        Else
            Panel_PlayingInfos.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The "&lt;Sélection multiple&gt;" placeholder marks a field whose values differ across the
    ''' selected rows. Such fields, and an empty path, are left unchanged in every row. The two
    ''' flags, however, overwrite every row.
    ''' </summary>
    Public Sub SaveModifs()
        For i = 0 To CurrentRows.Count - 1
            'Modif de Datagridview
            Dim r As DataGridViewRow = CurrentRows(i)
            If Not txtFichier.Text.Trim = Nothing AndAlso Not txtFichier.Text = "<Sélection multiple>" Then r.Cells(1).Value = txtFichier.Text.Trim
            If Not txtArtiste.Text.Trim = "<Sélection multiple>" Then r.Cells(2).Value = txtArtiste.Text.Trim
            If Not txtTitre.Text.Trim = "<Sélection multiple>" Then r.Cells(3).Value = txtTitre.Text.Trim
            If Not txtAlbum.Text.Trim = "<Sélection multiple>" Then r.Cells(4).Value = txtAlbum.Text.Trim
            If Not txtAnnee.Text.Trim = "<Sélection multiple>" Then r.Cells(5).Value = txtAnnee.Text.Trim
            If Not txtGenre.Text.Trim = "<Sélection multiple>" Then r.Cells(6).Value = txtGenre.Text.Trim
            If Not txtCom.Text.Trim = "<Sélection multiple>" Then r.Cells(7).Value = txtCom.Text.Trim
            r.Cells(8).Value = cbIsJingle.Checked
            r.Cells(9).Value = cbisLiner.Checked
            If Not fromPlaylist AndAlso cbCat.SelectedIndex <> -1 Then
                StrTemp = cbCat.SelectedItem
                ' The ID is cut out of the combo text. For "#12 : Rock", IndexOf(" : ") is 3, so
                ' Substring(1, 2) gives "12". Text not in this form stores 0.
                If StrTemp.Contains("#") AndAlso StrTemp.Contains(" : ") Then _
                    r.Cells(16).Value = StrTemp.Substring(1, StrTemp.IndexOf(" : ") - 1) Else _
                    r.Cells(16).Value = 0
            End If
            Dim isFlux As Boolean = r.Cells(1).Value.ToString.StartsWith("http://")
            ' Cue points are written only when a single row is edited. A stream keeps only its end
            ' point, and an end of 0 is stored as -1.
            If CurrentRows.Count = 1 Then 'ne pas permettre la MAJ multiple
                If Not isFlux Then
                    r.Cells(11).Value = MakeBytesPos(start_heure, start_minute, start_seconde, start_milliseconde)
                    r.Cells(12).Value = MakeBytesPos(intro_heure, intro_minute, intro_seconde, intro_milliseconde)
                    r.Cells(13).Value = MakeBytesPos(mix_heure, mix_minute, mix_seconde, mix_milliseconde)
                    r.Cells(14).Value = MakeBytesPos(fade_heure, fade_minute, fade_seconde, fade_milliseconde)
                End If
                r.Cells(15).Value = MakeBytesPos(fin_heure, fin_minute, fin_seconde, fin_milliseconde, isFlux)
                'correspondance du temps max
                If isFlux AndAlso r.Cells(15).Value = 0 Then
                    r.Cells(15).Value = -1
                End If
            End If

            If fromPlaylist Then
                MAJ_Playlist(CurrentRows(i))
            Else
                MAJDatabase(CurrentRows(i))
                MAJ_FormBDD(CurrentRows(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' A SET list is built from every non-empty cell, using each column name without its "Editor_"
    ''' prefix. Strings are double-quoted with inner quotes doubled. Empty cells are skipped, so
    ''' those columns keep their database values.
    ''' </summary>
    Private Sub MAJDatabase(ByVal Row As DataGridViewRow)
        Dim txtReq As String = Nothing
        For j = 1 To Row.Cells.Count - 1
            If Not IsNothing(Row.Cells(j).Value) Then
                Select Case Row.Cells(j).Value.GetType.FullName
                    Case Is = "System.String"
                        txtReq &= ", " & ListFiles.Columns(j).Name.Replace("Editor_", Nothing) & "=""" & Row.Cells(j).Value.ToString.Replace("""", """""") & """"
                    Case Else
                        If j = Row.Cells.Count - 1 Then
                            ' For the last cell, any comma in the value's text becomes a point, so
                            ' a decimal written in a comma culture is read as one number by the
                            ' SQL text.
                            txtReq &= ", " & ListFiles.Columns(j).Name.Replace("Editor_", Nothing) & "=" & Row.Cells(j).Value.ToString.Replace(",", ".")
                        Else
                            txtReq &= ", " & ListFiles.Columns(j).Name.Replace("Editor_", Nothing) & "=" & Row.Cells(j).Value
                        End If
                End Select
            End If
        Next
        ' This drops the leading ", " added before the first assignment.
        txtReq = txtReq.Substring(2)
        With Row
            If Not Access.ComplexQuery("UPDATE mrm_musiques SET " & txtReq & " WHERE IDMus = " & .Cells(0).Value, 0) Then
                MessageBox.Show("Une erreur est survenue lors de la sauvegarde." & vbNewLine & vbNewLine & Access.LastError)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rows maps the edited row to its index in the BDD grid. If that grid row now holds a
    ''' different ID, it is removed; otherwise its cells are copied over.
    ''' </summary>
    Private Sub MAJ_FormBDD(ByVal Row As DataGridViewRow)
        If BDD.dgv_musiques.Rows(Rows(Row.Index).Index).Cells(0).Value <> Row.Cells(0).Value Then
            BDD.dgv_musiques.Rows.RemoveAt(Rows(Row.Index).Index)
        Else
            For j = 1 To Row.Cells.Count - 1
                BDD.dgv_musiques.Rows(Rows(Row.Index).Index).Cells(j).Value = Row.Cells(j).Value
            Next
        End If
    End Sub

    Private Sub MAJ_Playlist(ByVal Row As DataGridViewRow)
        ' Playlist cells sit one column to the right of the editor's cells. An index of -1 means
        ' the row is not in the playlist grid. In that case the playing channel's row is updated
        ' instead, but only when its path matches.
        For j = 1 To Row.Cells.Count - 1
            If Rows(Row.Index).Index >= 0 Then
                Frm_Main.Playlist.Rows(Rows(Row.Index).Index).Cells(j + 1).Value = Row.Cells(j).Value
            ElseIf Not IsNothing(clsAudio(clsAudio.CurrentChannel)) AndAlso clsAudio(clsAudio.CurrentChannel).Row.Cells(2).Value = Row.Cells(1).Value Then
                clsAudio(clsAudio.CurrentChannel).Row.Cells(j + 1).Value = Row.Cells(j).Value
            End If
        Next
        If Rows(Row.Index).Index = -1 Or Rows(Row.Index).Index = 0 Then MajDiffInfos()
    End Sub

    Private Sub GetCategories()
        cbCat.Items.Clear()
        If fromPlaylist Then cbCat.Items.Add("<Aucune>")
        reader = Access.ComplexQuery("SELECT IDCat, Nom FROM mrm_categories", 0)
        If Not IsNothing(reader) AndAlso reader.HasRows Then
            Do While reader.Read()
                cbCat.Items.Add("#" & reader("IDCat") & " : " & reader("Nom"))
            Loop
        End If
        If Not IsNothing(reader) Then reader.Close()
    End Sub

    Private Sub SetPoint(ByRef NUDH As NumericUpDown, ByRef NUDM As NumericUpDown, ByRef NUDS As NumericUpDown, ByRef NUDMS As NumericUpDown, ByVal Temps As Long, Optional ByVal isFlux As Boolean = False)
        If isFlux Then
            ' SetFormat renders the position as text; strTab takes the pieces split on chr. A
            ' fourth piece, when present, fills the fraction box, and otherwise that box is
            ' zeroed.
            tempstr = modPlaylist.SetFormat(Temps, clsAudio.ChanForOperations, "HHMMSSFF")
        Else
            tempstr = modPlaylist.SetFormat(Temps, ChannelPreListen, "HHMMSSFF")
        End If
        strTab = tempstr.Split(chr)

        NUDH.Value = strTab(0)
        NUDM.Value = strTab(1)
        NUDS.Value = strTab(2)
        If strTab.Length > 3 Then NUDMS.Value = strTab(3) Else NUDMS.Value = 0 'C'est qu'il y a des ms
    End Sub

    ''' <summary>
    ''' The fraction box counts hundredths. For example, 0 h, 1 min, 30 s and 50 give 90.5 s, which
    ''' is converted to bytes on ChannelPreListen. MakeBytesPos does the same sum but picks the
    ''' channel by isFlux.
    ''' </summary>
    Private Function GetPoint(ByRef NUDH As NumericUpDown, ByRef NUDM As NumericUpDown, ByRef NUDS As NumericUpDown, ByRef NUDMS As NumericUpDown) As Double
        At = 0
        At += NUDH.Value * 3600
        At += NUDM.Value * 60
        At += NUDS.Value
        At += NUDMS.Value / 100
        GetPoint = Bass.BASS_ChannelSeconds2Bytes(ChannelPreListen, At)
    End Function

    Private Function MakeBytesPos(ByVal nudh As NumericUpDown, ByVal nudm As NumericUpDown, ByVal nuds As NumericUpDown, ByVal nudms As NumericUpDown, Optional ByVal isFlux As Boolean = False) As Long
        tempDouble = nudh.Value * 3600
        tempDouble += nudm.Value * 60
        tempDouble += nuds.Value
        tempDouble += nudms.Value / 100
        If isFlux Then
            MakeBytesPos = Bass.BASS_ChannelSeconds2Bytes(clsAudio.ChanForOperations, tempDouble)
        Else
            MakeBytesPos = Bass.BASS_ChannelSeconds2Bytes(ChannelPreListen, tempDouble)
        End If
    End Function

    Private Sub PlayPreListen()
        ' The main mix is dimmed to 5 % over 100 ms so the preview can be heard. This happens only
        ' when SoundState is normal, and StopPreListen restores it to full volume.
        If SoundState = HIGHLIGHT_STATE.STATE_NORMAL Then Bass.BASS_ChannelSlideAttribute(ChannelMix, BASSAttribute.BASS_ATTRIB_VOL, 0.05F, 100)
        If Not Bass.BASS_ChannelPlay(ChannelPreListen, False) Then
            Logger.LogMessage("Impossible de lire le fichier : erreur BASS """ & Bass.BASS_ErrorGetCode() & """.")
            MsgBox("Impossible de lire le fichier.")
            Panel_PlayingInfos.Enabled = False
        End If
        TimerProgressListen.Start()
    End Sub

    Private Sub StopPreListen()
        If SoundState = HIGHLIGHT_STATE.STATE_NORMAL Then Bass.BASS_ChannelSlideAttribute(ChannelMix, BASSAttribute.BASS_ATTRIB_VOL, 1, 100)
        Bass.BASS_ChannelStop(ChannelPreListen)
        ' The preview is rewound to its start so the next play begins from zero.
        Bass.BASS_ChannelSetPosition(ChannelPreListen, Bass.BASS_ChannelSeconds2Bytes(ChannelPreListen, 0), BASSMode.BASS_POS_BYTES)
        TimerProgressListen.Stop()
    End Sub

    ''' <summary>
    ''' Progress is shown as a percentage, so 30 of 120 frames reads 25%. On completion the bitmap
    ''' is drawn and the progress label and cancel button are hidden.
    ''' </summary>
    Private Sub DrawWave(ByVal framesDone As Integer, ByVal framesTotal As Integer, ByVal elapsedTime As TimeSpan, ByVal finished As Boolean)

        If finished Then
            _DrawWave()
            LblSpectrumGenerating.Visible = False
            BtCancelSpectrum.Visible = False
        Else
            If Not LblSpectrumGenerating.Visible Then LblSpectrumGenerating.Visible = True
            If Not BtCancelSpectrum.Visible Then BtCancelSpectrum.Visible = True
            LblSpectrumGenerating.Text = "Génération du spectre : " & CInt(framesDone / framesTotal * 100) & "%"

        End If
    End Sub

    Private Sub _DrawWave()
        If Not IsNothing(WaveForm) Then
            ' The waveform is the background image, and the position line is drawn separately on
            ' Image above it.
            PBoxWave.BackgroundImage = WaveForm.CreateBitmap(PBoxWave.Width, PBoxWave.Height, -1, -1, True)
        Else
            PBoxWave.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub DrawWavePosition(ByVal pos As Long, ByVal total As Long)
        'maj de l'image
        If IsNothing(WaveForm) Or total = 0 Or pos < 0 Then PBoxWave.Image = Nothing : Exit Sub
        If Not IsNothing(bitmap) Then bitmap.Dispose()
        bitmap = Nothing
        Try

            ' bpp is bytes per pixel. For a total of 1,000,000 bytes in a 500-pixel box, bpp is
            ' 2000, so a position of 250,000 lands at x = 125.
            bpp = total / PBoxWave.Width 'BPP bytes per pixel
            p = New Pen(Color.Red)
            bitmap = New Bitmap(PBoxWave.Width, PBoxWave.Height)
            g = Graphics.FromImage(bitmap)

            g.Clear(Color.Black)
            x = Math.Round(pos / bpp)
            g.DrawLine(p, x, 0, x, PBoxWave.Height - 1)
            ' Black becomes transparent, so only the red line covers the waveform.
            bitmap.MakeTransparent(Color.Black)
        Catch
            If Not IsNothing(bitmap) Then bitmap.Dispose()
            bitmap = Nothing
        Finally
            If Not IsNothing(p) Then p.Dispose()
            If Not IsNothing(g) Then g.Dispose()
        End Try
        PBoxWave.Image = bitmap
    End Sub

    ''' <summary>
    ''' Passing False for updateNUD leaves the numeric boxes untouched. The background is redrawn so
    ''' the Début marker appears at the new position.
    ''' </summary>
    Private Sub SetStartPosition(ByVal Position As Long, Optional ByVal updateNUD As Boolean = True)
        If updateNUD Then SetPoint(start_heure, start_minute, start_seconde, start_milliseconde, Position)
        If Not IsNothing(WaveForm) Then
            WaveForm.AddMarker("Début", Position)
            _DrawWave()
        End If
    End Sub

End Class
End Namespace
