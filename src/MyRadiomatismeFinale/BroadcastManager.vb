' Edits the settings of the internet broadcasters kept in BroadcasterCollection, keyed by the ID
' held in column 0 of the dgv_diffuseurs grid. Selecting a row saves the previously shown
' broadcaster, then LoadInformationsIHM copies the new one's StreamInformations into the controls
' while isLoading is set. Each change handler writes its control's value straight back into the
' selected broadcaster's StreamInformations, so nothing is persisted until Save runs on the next
' selection change or when the form is disposed. The handlers also keep dependent choices
' consistent: server type against format, format against bitrate. ActiveUnactiveAll locks the
' editing controls while a broadcaster is running.
Namespace MyRadiomatismeFinale
Public Class BroadcastManager
    'Gestionnaire de diffuseurs

    Dim temp_Broadcaster As clsBroadcast 'Variable temporaire utilisé pour récupérer les propriétés du diffuseur
    ''' <summary>
    ''' Key into BroadcasterCollection for the broadcaster shown in the form; every change handler
    ''' writes to the entry under this key. It stays Nothing until a row is loaded, and the
    ''' handlers' `selectedID = Nothing` guard also exits on an empty string, since VB string
    ''' comparison treats Nothing as "".
    ''' </summary>
    Dim selectedID As String
    ''' <summary>
    ''' True only while LoadInformationsIHM fills the controls, so the TextChanged/CheckedChanged
    ''' handlers that fire during the fill return early instead of writing the same values back into
    ''' the broadcaster.
    ''' </summary>
    Dim isLoading As Boolean

#Region "Sub's"

    'Chargement des informations du diffuseur sélectionné
    Private Sub LoadInformationsIHM(ByVal ID As String)
        ' selectedID is updated before the validity check, so even an ID missing from the
        ' collection becomes the current key; the handlers' IsNothing checks then keep them from
        ' writing to it.
        selectedID = ID
        Dim temp_Infos As clsBroadcast._Broadcaster = Nothing

        ' An ID present in the grid but absent from the collection is logged and the editing
        ' controls are disabled rather than filled.
        If IsNothing(BroadcasterCollection.Item(selectedID)) Then
            'Erreur : le diffuseur n'est pas valide (pas dans la collection)
            MessageBox.Show("Erreur : le diffuseur n'est pas valide.")
            Logger.LogMessage("Le diffuseur #" & ID & " n'est pas correctement enregistré dans la collection publique.")
            ActiveUnactiveAll(ID, False)
        Else
            'Le diffuseur existe.
            isLoading = True
            ' All controls below are filled from this one StreamInformations snapshot of the
            ' selected broadcaster.
            temp_Infos = BroadcasterCollection.Item(selectedID).StreamInformations

            'Chargement des informations 
            txtNomServer.Text = temp_Infos.Nom

            ' The line-in picker button is usable only when the source is line-in; a source
            ' matching neither value leaves the radio buttons and the button as they were.
            If temp_Infos.Source = clsBroadcast.BROADCAST_SOURCE.SOURCE_MYRADIOMATISME Then
                rbSourceMRM.Checked = True
                btSelectLineIn.Enabled = False
            ElseIf temp_Infos.Source = clsBroadcast.BROADCAST_SOURCE.SOURCE_LINEIN Then
                rbSourceLineIn.Checked = True
                btSelectLineIn.Enabled = True
            End If

            ' Icecast uses a mount point and allows OGG but not AAC; Shoutcast is the reverse. The
            ' same enabling rules are applied again in rbIcecast_CheckedChanged and
            ' rbShoutcast_CheckedChanged when the user switches server type.
            If temp_Infos.Type = clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST Then
                rbIcecast.Checked = True
                txtMountPoint.Enabled = True
                rbFormatAAC.Enabled = False
                rbFormatOGG.Enabled = True
            ElseIf temp_Infos.Type = clsBroadcast.BROADCAST_SERVER.BROADCAST_SHOUTCAST Then
                rbShoutcast.Checked = True
                txtMountPoint.Enabled = False
                rbFormatAAC.Enabled = True
                rbFormatOGG.Enabled = False
            End If

            txtAddress.Text = temp_Infos.Server
            ' Assigning Port to Text relies on implicit conversion of the number to its string
            ' form.
            txtPort.Text = temp_Infos.Port
            txtPassword.Text = temp_Infos.Password
            cbPublic.Checked = temp_Infos.isPublic

            txtRadioName.Text = temp_Infos.StationName
            txtRadioWebsite.Text = temp_Infos.StationWebsite
            txtRadioGenre.Text = temp_Infos.StationGenre
            txtRadioIRC.Text = temp_Infos.IRC
            txtRadioICQ.Text = temp_Infos.ICQ
            txtRadioAIM.Text = temp_Infos.AIM

            ' The mount point is only meaningful for Icecast, so any stored value is hidden for
            ' other server types.
            If temp_Infos.Type = clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST Then
                txtMountPoint.Text = temp_Infos.MountPoint
            Else
                txtMountPoint.Text = Nothing
            End If

            cbAutoConnect.Checked = temp_Infos.AutomaticConnection

            cbAutoReconnection.Checked = temp_Infos.AutoReconnect
            nudAutoReconnectionDelay.Value = temp_Infos.AutoReconnectDelay

            ' The stats group box and its credentials follow the RecupStats flag; when stats are
            ' off the pseudo and password boxes are emptied rather than showing stored values.
            cbRecupStats.Checked = temp_Infos.RecupStats
            gbStats.Enabled = temp_Infos.RecupStats
            If temp_Infos.RecupStats = True Then
                txtStatsPseudo.Text = temp_Infos.StatsPseudo
                txtStatsPassword.Text = temp_Infos.StatsPassword
            Else
                txtStatsPseudo.Text = Nothing
                txtStatsPassword.Text = Nothing
            End If

            If temp_Infos.Format = clsBroadcast.BROADCAST_FORMAT.FORMAT_AAC Then
                rbFormatAAC.Checked = True
            ElseIf temp_Infos.Format = clsBroadcast.BROADCAST_FORMAT.FORMAT_MP3 Then
                rbFormatMP3.Checked = True
            ElseIf temp_Infos.Format = clsBroadcast.BROADCAST_FORMAT.FORMAT_OGG Then
                rbFormatOGG.Checked = True
            End If

            ' Any mode other than MODE_MONO is shown as stereo.
            If temp_Infos.StereoMode = clsBroadcast.BROADCAST_AUDIO_MODE.MODE_MONO Then
                rbMono.Checked = True
            Else
                rbStereo.Checked = True
            End If

            ' Items are matched by their display text, so the stored number must match an entry
            ' exactly, e.g. Bitrate 128 selects "128 kbps".
            cbBitrate.SelectedItem = temp_Infos.Bitrate & " kbps"
            ' The kHz label is built from the first two digits of the frequency, e.g. 44100 gives
            ' "44100 Hz (44 kHz)" and 48000 gives "48000 Hz (48 kHz)"; the result must equal an
            ' item of cbFrequence to select it.
            cbFrequence.SelectedItem = temp_Infos.Frequency & " Hz (" & temp_Infos.Frequency.ToString.Substring(0, 2) & " kHz)"

            cbMessages.Checked = temp_Infos.ActiveMessages
            gbInfos.Enabled = temp_Infos.ActiveMessages
            ' Loading ends before the start/stop state is applied, so change handlers are live
            ' again from this point.
            isLoading = False

            'Si le diffuseur est démarré, les options sont désractivées et le bouton "start" devient "arréter"
            If BroadcasterCollection.Item(selectedID).isStarted Then
                ' A running broadcaster is shown read-only; the button label is set here and again
                ' inside ActiveUnactiveAll.
                ActiveUnactiveAll(selectedID, False)
                btStartStopBroadcaster.Text = "Stopper"
            Else
                ActiveUnactiveAll(selectedID, True)
                btStartStopBroadcaster.Text = "Lancer"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the editing group boxes and checkboxes, and sets the start/stop label
    ''' from the same flag. The change applies only when no row is selected, when ID is vbTab, or
    ''' when ID is the object held in the selected row's column 0, so a call about another
    ''' broadcaster leaves the form alone.
    ''' </summary>
    Public Sub ActiveUnactiveAll(ByVal ID As String, ByVal Status As Boolean)
        'Active ou désactive tout les objets du gestionnaire de diffuseur
        Dim allow As Boolean = False

        ' With no selected row there is nothing to edit, so Status is forced to False whatever the
        ' caller asked.
        If dgv_diffuseurs.SelectedRows.Count <= 0 Then
            Status = False
            allow = True
        ElseIf ID = vbTab Then
            allow = True
        ElseIf ID Is dgv_diffuseurs.SelectedRows(0).Cells(0).Value Then
            allow = True
        End If

        If allow = True Then
            gbServer.Enabled = Status
            gbAudio.Enabled = Status
            gbRadio.Enabled = Status

            gbAutoReconnection.Enabled = Status

            cbRecupStats.Enabled = Status
            cbMessages.Enabled = Status

            ' Enabled controls mean the broadcaster is stopped, so the button offers "Lancer";
            ' disabled means running, so it offers "Stopper".
            btStartStopBroadcaster.Text = IIf(Status, "Lancer", "Stopper")
        End If
    End Sub

#Region "Interface"
    'Bouton Ajouter/Supprimer un diffuseur
    Private Sub btAddBroadcaster_Click(sender As System.Object, e As System.EventArgs) Handles btAddBroadcaster.Click
        ' Passes True to AddBroadcaster.
        AddBroadcaster(True)
    End Sub

    Private Sub btDelBroadcaster_Click(sender As System.Object, e As System.EventArgs) Handles btDelBroadcaster.Click
        ' Runs once per selected row, passing the ID in column 0 of the first selected row each
        ' time.
        For i As Integer = 0 To dgv_diffuseurs.SelectedRows.Count - 1
            RemoveBroadcaster(dgv_diffuseurs.SelectedRows(0).Cells(0).Value)
        Next
    End Sub


    Private Sub btStartStopBroadcaster_Click(sender As System.Object, e As System.EventArgs) Handles btStartStopBroadcaster.Click
        'Lancement/Arret du diffuseur
        For i As Integer = 0 To dgv_diffuseurs.SelectedRows.Count - 1
            ' temp_Broadcaster is a form-level field reused on each pass; a selected ID not found
            ' in the collection is skipped.
            temp_Broadcaster = BroadcasterCollection.Item(dgv_diffuseurs.SelectedRows(i).Cells(0).Value)

            If Not IsNothing(temp_Broadcaster) Then
                If temp_Broadcaster.isStarted = False Then
                    'Démarre le diffuseur
                    ActiveUnactiveAll(selectedID, False) 'Désactive le controle Interface
                    Try
                        ' The shared ChannelMix is passed as the audio input for the stream.
                        temp_Broadcaster.StartBroadcast(ChannelMix, True)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Diffusion sur Internet")
                        ActiveUnactiveAll(selectedID, True)
                    End Try
                Else
                    'Arrete le diffuseur
                    ActiveUnactiveAll(selectedID, True) 'Active le controle Interface
                    temp_Broadcaster.StopBroadcast(True)
                End If
            End If
        Next
    End Sub

#End Region

#End Region

#Region "Gestionnaire de diffuseurs"

    'Initialisation
    Private Sub BroadcastManager_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' When the grid has rows, the first row's ID becomes selectedID so that closing the form
        ' can save it. Otherwise every group box and both option checkboxes are disabled, because
        ' there is no broadcaster to edit.
        LoadBroadcasterList()

        If dgv_diffuseurs.Rows.Count > 0 Then
            selectedID = dgv_diffuseurs.Rows(0).Cells(0).Value
        Else
            gbAudio.Enabled = False
            gbInfos.Enabled = False
            gbServer.Enabled = False
            gbStats.Enabled = False
            gbRadio.Enabled = False

            cbRecupStats.Enabled = False
            cbMessages.Enabled = False
        End If
    End Sub

    'Fermeture du gestionnaire
    Public Sub BroadcastManager_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Closing the form saves the broadcaster that was last shown; edits made through the
        ' handlers live only in StreamInformations until this Save or the one on selection change.
        If Not selectedID Is Nothing Then
            If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then

                BroadcasterCollection.Item(selectedID).Save()
            End If
        End If
    End Sub

    'Sélection d'un diffuseur
    Private Sub dgv_diffuseurs_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgv_diffuseurs.SelectionChanged
        ' The broadcaster being left is saved before another one is loaded, so edits survive
        ' switching rows.
        If Not IsNothing(selectedID) Then
            If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).Save()
            End If
        End If

        ' An empty selection disables everything through the vbTab marker; otherwise the row that
        ' owns the first selected cell supplies the ID to load.
        If dgv_diffuseurs.SelectedCells.Count <= 0 Then
            ActiveUnactiveAll(vbTab, False)
        Else
            ' The ID is in column 0 of the selected cell's row (under Mono the first selected cell of a
            ' clicked row can be another one).
            LoadInformationsIHM(dgv_diffuseurs.SelectedCells.Item(0).OwningRow.Cells(0).Value)
        End If
    End Sub
#End Region

    Private Sub Panel1_Click(sender As System.Object, e As System.EventArgs) Handles Panel1.Click
        ' Clicking the empty panel moves focus onto it, away from any text box being edited.
        sender.Focus()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        ' Disposing raises BroadcastManager_Disposed, which saves the current broadcaster before
        ' lastSelectedTab is shown again.
        Dispose()
        ShowTab(lastSelectedTab)
    End Sub

#Region "Radio"

    'Source
    Private Sub rbSourceMRM_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbSourceMRM.CheckedChanged
        ' Choosing the MyRadiomatisme source disables the line-in picker and moves an OGG format
        ' back to MP3 before storing the new source.
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If sender.Checked Then
            btSelectLineIn.Enabled = False
            If Me.rbFormatOGG.Checked = True Then Me.rbFormatMP3.Checked = True
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Source = clsBroadcast.BROADCAST_SOURCE.SOURCE_MYRADIOMATISME
        End If
    End Sub

    Private Sub rbSourceLineIn_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbSourceLineIn.CheckedChanged
        ' Choosing line-in enables the picker button; like the other source, OGG falls back to MP3
        ' before the source is stored.
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If sender.Checked Then
            btSelectLineIn.Enabled = True
            If Me.rbFormatOGG.Checked = True Then Me.rbFormatMP3.Checked = True
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Source = clsBroadcast.BROADCAST_SOURCE.SOURCE_LINEIN
        End If
    End Sub

    Private Sub btSelectLineIn_Click(sender As System.Object, e As System.EventArgs) Handles btSelectLineIn.Click
        ' The dialog is pre-set to the stored line-in index, and the result is stored only when it
        ' is not -1, so a dialog left with -1 keeps the previous input.
        Frm_SelectLineIn.SelectedLine = BroadcasterCollection.Item(selectedID).StreamInformations.SourceLineIn
        Frm_SelectLineIn.ShowDialog()

        If Frm_SelectLineIn.SelectedLine > -1 Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.SourceLineIn = Frm_SelectLineIn.SelectedLine
        End If
    End Sub

    'Serveur
    Private Sub rbShoutcast_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbShoutcast.CheckedChanged
        ' Switching to Shoutcast disables the mount point and OGG and enables AAC; an OGG format
        ' falls back to MP3 so the stored format stays one that Shoutcast accepts here.
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If sender.Checked Then
            Me.rbShoutcast.Checked = True
            Me.txtMountPoint.Enabled = False
            Me.rbFormatAAC.Enabled = True
            Me.rbFormatOGG.Enabled = False
            If Me.rbFormatOGG.Checked = True Then Me.rbFormatMP3.Checked = True
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Type = clsBroadcast.BROADCAST_SERVER.BROADCAST_SHOUTCAST
        End If
    End Sub

    Private Sub rbIcecast_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbIcecast.CheckedChanged
        ' Switching to Icecast enables the mount point and OGG and disables AAC; an AAC format
        ' falls back to MP3 before the type is stored.
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If sender.Checked Then
            Me.rbIcecast.Checked = True
            Me.txtMountPoint.Enabled = True
            Me.rbFormatAAC.Enabled = False
            Me.rbFormatOGG.Enabled = True
            If Me.rbFormatAAC.Checked = True Then Me.rbFormatMP3.Checked = True

            If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Type = clsBroadcast.BROADCAST_SERVER.BROADCAST_ICECAST
            End If
        End If
    End Sub

    Private Sub txtNomServer_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNomServer.TextChanged
        ' Besides the broadcaster's name, column 2 of the selected grid row is updated so the list
        ' shows the new name while typing.
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Nom = sender.Text
        End If

        dgv_diffuseurs.SelectedRows(0).Cells(2).Value = sender.Text
    End Sub

    Private Sub txtAddress_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAddress.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Server = sender.Text
        End If
    End Sub

    Private Sub txtPort_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPort.KeyPress
        ' Only digits and control keys such as Backspace reach the port box; every other key is
        ' swallowed by setting Handled.
        Select Case e.KeyChar
            Case "0" To "9"
                e.Handled = False
            Case Else
                If Char.IsControl(e.KeyChar) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
        End Select
    End Sub


    Private Sub txtPort_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPort.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            Dim port As Integer
            ' Text that does not parse as an integer, such as an empty box, is not stored, so the
            ' last valid port is kept.
            If Integer.TryParse(CStr(sender.Text), port) Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Port = port
            End If
        End If
    End Sub

    Private Sub txtPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPassword.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Password = sender.Text
        End If
    End Sub

    Private Sub txtMountPoint_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMountPoint.TextChanged
        ' The mount point is written without checking that the broadcaster exists in the
        ' collection, unlike the other text handlers.
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.MountPoint = sender.Text
    End Sub

    Private Sub cbPublic_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbPublic.CheckedChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.isPublic = sender.Checked
        End If
    End Sub

    Private Sub txtRadioName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRadioName.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.StationName = sender.Text
        End If
    End Sub

    Private Sub txtRadioWebsite_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRadioWebsite.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.StationWebsite = sender.Text
        End If
    End Sub

    Private Sub txtRadioGenre_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRadioGenre.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.StationGenre = sender.Text
        End If
    End Sub

    Private Sub txtRadioAIM_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRadioAIM.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.AIM = sender.Text
        End If
    End Sub

    Private Sub txtRadioICQ_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRadioICQ.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.ICQ = sender.Text
        End If
    End Sub

    Private Sub txtRadioIRC_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRadioIRC.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.IRC = sender.Text
        End If
    End Sub

    Private Sub cbAutoConnect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbAutoConnect.CheckedChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.AutomaticConnection = sender.Checked
        End If
    End Sub


    Private Sub cbAutoReconnection_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbAutoReconnection.CheckedChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub
        ' The reconnection delay group is enabled in step with the checkbox before the flag is
        ' stored.
        gbAutoReconnection.Enabled = sender.Checked

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.AutoReconnect = sender.Checked
        End If
    End Sub

    Private Sub nudAutoReconnectionDelay_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudAutoReconnectionDelay.ValueChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            ' The NumericUpDown's Value is assigned to the delay through late binding and implicit
            ' conversion.
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.AutoReconnectDelay = sender.Value
        End If
    End Sub

    Private Sub cbRecupStats_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbRecupStats.CheckedChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub
        ' The stats credentials group follows the checkbox immediately, as LoadInformationsIHM
        ' does when loading.
        gbStats.Enabled = sender.Checked

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.RecupStats = sender.Checked

            ' On an active broadcaster the stats change takes effect at once, and column 3 of the
            ' grid shows "Récupération..." while collecting or "Inactif" when stopped.
            If CType(BroadcasterCollection.Item(selectedID), clsBroadcast).isActive = True Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).ActiveStats(sender.Checked)
                dgv_diffuseurs.SelectedRows(0).Cells(3).Value = IIf(sender.Checked, "Récupération...", "Inactif")
            End If
        End If
    End Sub

    Private Sub txtStatsPseudo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtStatsPseudo.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.StatsPseudo = sender.Text
        End If
    End Sub

    Private Sub txtStatsPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtStatsPassword.TextChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.StatsPassword = sender.Text
        End If
    End Sub

    Private Sub cbBitrate_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbBitrate.SelectedIndexChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            If Me.rbFormatAAC.Checked = True Then
                ' The number is the text before the first space, e.g. "320 kbps" gives 320. With
                ' AAC anything above 256 is refused: 256 is stored and the combo is set to "256
                ' kbps", which raises this handler again with an allowed value, then the current
                ' call exits.
                If CInt(sender.SelectedItem.Substring(0, sender.SelectedItem.IndexOf(" "))) > 256 Then
                    MessageBox.Show("Le format de diffusion AAC+ ne supporte pas des débits supérieurs à 256kbps." _
                                    & vbCrLf & "Le débit a été redescendu au maximum supporté.", "Diffusion sur Internet")
                    CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Bitrate = 256

                    Me.cbBitrate.SelectedItem = "256 kbps"
                    Exit Sub
                End If
            End If
            ' Stores the leading number of the item text, e.g. "128 kbps" gives "128", converted
            ' implicitly to the Bitrate property's type.
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Bitrate = sender.SelectedItem.Substring(0, sender.SelectedItem.IndexOf(" "))
        End If
    End Sub

    Private Sub rbFormat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbFormatMP3.CheckedChanged, rbFormatOGG.CheckedChanged, rbFormatAAC.CheckedChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            ' The shared handler tells the three format buttons apart by control name. MP3 and OGG
            ' re-add "320 kbps" when the list has fewer than 14 items, so it is appended once at
            ' the end; AAC removes it.
            If sender.Name = "rbFormatMP3" Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Format = clsBroadcast.BROADCAST_FORMAT.FORMAT_MP3
                If Not cbBitrate.Items.Count >= 14 Then cbBitrate.Items.Add("320 kbps")
            ElseIf sender.Name = "rbFormatAAC" Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Format = clsBroadcast.BROADCAST_FORMAT.FORMAT_AAC
                ' A selected 320 is moved to 256 before the item is removed, so the selection
                ' change raises cbBitrate_SelectedIndexChanged and stores 256 instead of leaving
                ' an unlisted value.
                If Me.cbBitrate.SelectedItem = "320 kbps" Then Me.cbBitrate.SelectedItem = "256 kbps"
                cbBitrate.Items.Remove("320 kbps")
            ElseIf sender.Name = "rbFormatOGG" Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.Format = clsBroadcast.BROADCAST_FORMAT.FORMAT_OGG
                If Not cbBitrate.Items.Count >= 14 Then cbBitrate.Items.Add("320 kbps")
            End If
        End If
    End Sub

    Private Sub rbMono_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbMono.CheckedChanged, rbStereo.CheckedChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            ' One handler serves both buttons and picks the mode by the sender's name.
            If sender.Name = "rbMono" Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.StereoMode = clsBroadcast.BROADCAST_AUDIO_MODE.MODE_MONO
            ElseIf sender.Name = "rbStereo" Then
                CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.StereoMode = clsBroadcast.BROADCAST_AUDIO_MODE.MODE_STEREO
            End If
        End If
    End Sub

    Private Sub cbMessages_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbMessages.CheckedChanged
        If isLoading = True Or selectedID = Nothing Then Exit Sub
        ' The message settings group follows the checkbox before the flag is stored.
        gbInfos.Enabled = cbMessages.Checked

        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.ActiveMessages = sender.Checked

            ' StreamMessages can be Nothing; when it exists, the messages are started or stopped
            ' right away to match the checkbox.
            If Not CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamMessages Is Nothing Then

                If sender.Checked Then
                    CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamMessages.StartMessages()
                Else
                    CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamMessages.StopMessages()
                End If

            End If
        End If

    End Sub

    Private Sub GroupBoxes_GotFocus(sender As System.Object, e As System.EventArgs) Handles gbServer.GotFocus, gbStats.GotFocus, gbAudio.GotFocus, gbInfos.GotFocus, gbAutoReconnection.GotFocus
        'Chaque groupbox renvoie le focus à son parent
        sender.Parent.Focus()
    End Sub

    Private Sub btConfigMessages_Click(sender As System.Object, e As System.EventArgs) Handles btConfigMessages.Click
        If Not IsNothing(BroadcasterCollection.Item(selectedID)) Then
            ' A hidden editor is loaded with the selected broadcaster's ID, while an open one is
            ' only brought to the front, so it keeps whichever broadcaster it already shows.
            If Frm_BroadcasterMessages.Visible = False Then
                Frm_BroadcasterMessages.LoadMessagesEditor(CType(BroadcasterCollection.Item(selectedID), clsBroadcast).StreamInformations.ID)
            Else
                Frm_BroadcasterMessages.Focus()
            End If
        End If
    End Sub
#End Region

End Class
End Namespace
