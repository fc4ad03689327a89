Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Threading
Imports System.Windows.Forms
Imports My.Resources
Imports System.IO
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Tags

Namespace MyRadiomatismeFinale
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    Public Delegate Sub AddDGVLine(Fichier As String)
    Public Delegate Sub MetaRetrievingDelegate(handle As Integer, channel As Integer, data As Integer, user As IntPtr)
    Public Delegate Sub SetTimerEnabledDelegate(theTimer As System.Windows.Forms.Timer, State As Boolean)
    Public Delegate Sub ChangeLabelValueDelegate(ByRef theLabel As Label, newValue As String)
    Public Delegate Function CountPlaylistRowsDelegate() As Integer
    Public Delegate Function GetPlaylistRowDelegate(Index As Integer) As DataGridViewRow
    Public Delegate Sub ChangePlaylistCellValueDelegate(rowIndex As Integer, cellIndex As Integer, newValue As String)

    Private Sub PanelShowModule_VisibleChanged(sender As Object, e As EventArgs) Handles PanelShowModule.VisibleChanged

        ' This does nothing while isLoading is set, so visibility changes during loading don't
        ' touch the editors.
        If isLoading = True Then Exit Sub

        ' Du coup, si le panel est invisible, je cache le reste
        If PanelShowModule.Visible = False Then
            ' Si tout ce qui est visible masqué, je cache la fenêtre
            If IsNothing(FEditor) = False Then
                ' FEditor is disposed here, so it can't be shown again afterwards.
                FEditor.Hide()
                FEditor.Dispose()
            End If
            If IsNothing(REditor) = False Then
                REditor.Hide()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every module button follows the same order. It hides and disposes whatever is open before
    ''' building a fresh instance and docking it into PanelShowModule.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click, LinkLabel1.Click

        ' Masquer les panels si nécessaire.
        HideAllModules()
        DisposeAllModules()
        BDD = New FormDatabase
        BDD.Dock = DockStyle.Fill
        PanelShowModule.Controls.Add(BDD)
        BDD.Show()
        ShowTab(5)

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click, LinkLabel2.Click

        ' Masquer les panels si nécessaire.
        HideAllModules()
        DisposeAllModules()
        RRules = New RotationGrille
        RRules.Dock = DockStyle.Fill
        PanelShowModule.Controls.Add(RRules)
        RRules.Show()
        ShowTab(5)

    End Sub

    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click, LinkLabel6.Click

        ' Masquer les panels si nécessaire.
        HideAllModules()
        DisposeAllModules()
        TraitementSon = New AudioControler
        TraitementSon.Dock = DockStyle.Fill
        PanelShowModule.Controls.Add(TraitementSon)
        TraitementSon.Show()
        ShowTab(5)

    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click, LinkLabel3.Click

        ' Masquer les panels si nécessaire.
        HideAllModules()
        DisposeAllModules()
        Broadcaster = New BroadcastManager
        Broadcaster.Dock = DockStyle.Fill
        PanelShowModule.Controls.Add(Broadcaster)
        Broadcaster.Show()
        ShowTab(5)

    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click, LinkLabel4.Click

        ' Masquer les panels si nécessaire.
        HideAllModules()
        DisposeAllModules()
        EventsMngr = New EventManager
        EventsMngr.Dock = DockStyle.Fill
        PanelShowModule.Controls.Add(EventsMngr)
        EventsMngr.Show()
        ShowTab(5)

    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click, LinkLabel5.Click

        MessageBox.Show("Bientôt disponible.", "Plages de publicité")

    End Sub

#Region "Playlist - Drag & drop"

    Private Sub playlist_DragOver(sender As Object, e As DragEventArgs) Handles Playlist.DragOver

        e.Effect = DragDropEffects.Copy

    End Sub

    Private Sub playlist_DragDrop(sender As Object, e As DragEventArgs) Handles Playlist.DragDrop

        ' GetData returns Nothing when the drop holds no file list, for example dragged text.
        Dim fichiers() As String = e.Data.GetData(DataFormats.FileDrop)
        If fichiers Is Nothing Then Exit Sub

        ' Navigation and the playlist stay disabled until the loop ends, because DoEvents below
        ' also processes user input.
        FreezeTabs(Playlist, Panel_Playlist, False)
        ShowPleaseWait(True, True)

        For i As Integer = 0 To fichiers.Length - 1

            LblPleaseWait.Text = "Ajout du fichier " & i + 1 & " sur " & fichiers.Length & "..."
            ' DoEvents lets the progress label repaint between files.
            Application.DoEvents()
            ' Folders and files with unsupported extensions are skipped without any message.
            If IO.File.Exists(fichiers(i)) = True Then
                If clsAudio.VerifyExtension(fichiers(i)) = True Then
                    Add_To_List(fichiers(i), False, Nothing, -1, -1, Nothing)
                End If
            End If

        Next

        ShowPleaseWait(False, False)
        FreezeTabs(Playlist, Panel_Playlist, True)
        fichiers = Nothing

    End Sub

#End Region

#Region "Modification des largeurs de colonnes"

    Private Sub Playlist_KeyDown(sender As Object, e As KeyEventArgs) Handles Playlist.KeyDown

        If e.KeyCode = Keys.Delete Then
            Call RemoveSelectedFromList(Playlist)
        End If

    End Sub

    Private Sub Playlist_HandleCreated(sender As Object, e As EventArgs) Handles Playlist.HandleCreated

        For Each c As DataGridViewColumn In Playlist.Columns

            ' Only columns 0, 2 to 10 and 17 to 18 get a menu entry, so the others can't be hidden
            ' from the header menu.
            If c.Index = 0 Or (c.Index >= 2 AndAlso c.Index <= 10) Or (c.Index >= 17 AndAlso c.Index <= 18) Then
                c.HeaderCell.ContextMenuStrip = cmsPlaylistColumns
                cmsPlaylistColumns.Items.Add(c.HeaderText, Nothing, AddressOf cmsPlaylistColumns_ItemClicked)
                With DirectCast(cmsPlaylistColumns.Items(cmsPlaylistColumns.Items.Count - 1), ToolStripMenuItem)
                    .Checked = c.Visible
                    .CheckOnClick = True
                    ' The column index is stored in Tag so that cmsPlaylistColumns_ItemClicked can
                    ' find the column again.
                    .Tag = c.Index
                End With
            End If

        Next

    End Sub

    ' Mono's DataGridView never opens a header cell's own menu: a right-click on a header opens it here.
    Private Sub Playlist_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Playlist.ColumnHeaderMouseClick
        If e.Button = MouseButtons.Right AndAlso Playlist.Columns(e.ColumnIndex).HeaderCell.ContextMenuStrip IsNot Nothing Then
            Playlist.Columns(e.ColumnIndex).HeaderCell.ContextMenuStrip.Show(Cursor.Position)
        End If
    End Sub

    Private Sub cmsPlaylistColumns_ItemClicked(sender As Object, e As EventArgs)

        ' Afin de ne pas tout invisibiliser, s'il ne reste qu'une seule colonne, je ne fais rien.

        Dim VisibleColumnsCount As Integer = 0
        For i As Integer = 0 To Playlist.Columns.Count - 1
            If Playlist.Columns(i).Visible = True Then VisibleColumnsCount += 1
        Next

        ' CheckOnClick has already toggled Checked before this runs, so False means the user is
        ' hiding a column. The count still includes that column. If only one column is visible,
        ' the count is 1, so the check is restored and nothing changes.
        If VisibleColumnsCount <= 1 AndAlso sender.Checked = False Then
            sender.Checked = True : Exit Sub
        End If

        Playlist.Columns.Item(sender.Tag).Visible = sender.Checked

    End Sub

#End Region

#Region "Volume pour la phase de test"

    Private Sub TbVol_Scroll(sender As Object, e As EventArgs) Handles TbVol.Scroll

        _VolumeGain.Gain = PourMax(TbVol.Value, 90, 1)

    End Sub

#End Region

    Private Sub Pb_Progress_MouseDown(sender As Object, e As MouseEventArgs) Handles pb_Progress.MouseDown

        ' The hover flag is only set by MouseEnter, so the rules checked there also block seeking.
        If ProgressBarMouseHover = False Then Exit Sub

        If clsAudio.isPlaying(-1) = False Then Exit Sub
        If e.Button <> MouseButtons.Left Then Exit Sub

        clsAudio.SetPosition(e.X, sender.Width)
        UpdatePlaytime_Playlist(False)

    End Sub

    Private Sub Pb_Progress_MouseEnter(sender As Object, e As EventArgs) Handles pb_Progress.MouseEnter

        If IsNothing(clsAudio) Then Exit Sub
        If clsAudio.isPlaying(-1) = False Then Exit Sub
        If clsAudio(clsAudio.CurrentChannel).Row.Cells(2).Value.ToString.ToLower.StartsWith("http://") Then Exit Sub
        ' Seeking is refused while rotation rules are active.
        If Not IsNothing(RotationEngine.CurrentRotationRules) Then Exit Sub

        ProgressBarMouseHover = True
        pb_Progress.Cursor = Cursors.Hand
        pb_Progress.BackColor = Color.FromArgb(130, 130, 130)

    End Sub
    Private Sub Pb_Progress_MouseLeave(sender As Object, e As EventArgs) Handles pb_Progress.MouseLeave

        ' The hover ends even when playback has stopped meanwhile.
        ProgressBarMouseHover = False
        If IsNothing(clsAudio) Then Exit Sub
        If clsAudio.isPlaying(-1) = False Then Exit Sub

        pb_Progress.Cursor = Cursors.Arrow
        pb_Progress.BackColor = Color.FromArgb(115, 115, 115)

    End Sub
    Private Sub Pb_Progress_MouseMove(sender As Object, e As MouseEventArgs) Handles pb_Progress.MouseMove

        If ProgressBarMouseHover = False Then Exit Sub

        If IsNothing(clsAudio) Then Exit Sub
        If clsAudio.isPlaying(-1) = False Then Exit Sub
        If clsAudio(clsAudio.CurrentChannel).Row.Cells(2).Value.ToString.ToLower.StartsWith("http://") Then Exit Sub
        ' Cells(14) holds the mix point in bytes. This shows a preview of the position under
        ' the cursor, and playback only moves on MouseDown.
        Lbl_Remain.Text = SetFormat(clsAudio(clsAudio.CurrentChannel).Row.Cells(14).Value - clsAudio.GetPosition(e.X, sender.Width), clsAudio(clsAudio.CurrentChannel).Channel, "MMSSF") ' secs - pos; restant.
        Lbl_Passed.Text = SetFormat(clsAudio.GetPosition(e.X, sender.Width), clsAudio(clsAudio.CurrentChannel).Channel, "MMSSF")

    End Sub

    ' Dans le cas d'un bouton, parent = crn lors du clic. 
    ''' <summary>
    ''' Active/desactive les boutons de navigation de l'interface utilisateur, et passe le parent du bouton en deconnexion sécurisée.
    ''' </summary>
    ''' <param name="Parent">Le conteneur du bouton de navigation sur lequel l'on a cliqué.</param>
    ''' <param name="Status"> </param>
    ''' <remarks></remarks>
    Sub FreezeTabs(ByVal Parent As Object, Optional ByVal Status As Boolean = False)

        ' Parent is late-bound, so any object passed in must expose an Enabled property. Calling
        ' with the default Status freezes the interface.
        BtTabPlaylist.Enabled = Status
        BtTabPlayed.Enabled = Status
        BtTabOptions.Enabled = Status
        BtTabModules.Enabled = Status

        If Parent IsNot Nothing Then
            Parent.Enabled = Status
        End If

    End Sub

    ''' <summary>
    ''' Comme FreezeTabs() mais pour deux panels.
    ''' </summary>
    ''' <param name="Parent1">Le conteneur du bouton de navigation sur lequel l'on a cliqué.</param>
    ''' <param name="Parent2">Le conteneur du bouton de navigation sur lequel l'on a cliqué.</param>
    ''' <param name="Status"> </param>
    ''' <remarks>Cette surcharge de méthode Sub existe, pour qu'il ne soit pas nécessaire de changer chaque appèl de FreezeTabs(objet, False) à FreezeTabs(objet, objet), seulement à rajouter l'objet. <b>Lorsque l'on utilisera FreezeTabs() pour un panel on appellera directement cette surcharge, juste avec un Nothing.</b></remarks>
    Sub FreezeTabs(ByVal Parent1 As Object, ByVal Parent2 As Object, Optional ByVal Status As Boolean = False)

        BtTabPlaylist.Enabled = Status
        BtTabPlayed.Enabled = Status
        BtTabOptions.Enabled = Status
        BtTabModules.Enabled = Status

        If Parent1 IsNot Nothing Then Parent1.Enabled = Status

        If Parent2 IsNot Nothing Then Parent2.Enabled = Status

    End Sub

    Private Sub BtPleaseWaitCancel_Click(sender As Object, e As EventArgs) Handles BtPleaseWaitCancel.Click

        ' CancelAsync only requests a stop, and each worker's DoWork has to check
        ' CancellationPending itself.
        mustStopLoopFlag = True
        If BgwAddToListFiles.IsBusy = True Then BgwAddToListFiles.CancelAsync()
        If BgwAddToListFlux.IsBusy = True Then BgwAddToListFlux.CancelAsync()

    End Sub

    'La récupération de métadonnées est notamment source de ralentissements divers.
    Private Sub BgwFirtMetaRetrieving_DoWork(sender As Object, e As DoWorkEventArgs) Handles BgwFirtMetaRetrieving.DoWork

        ' Invoke marshals the call to the UI thread because HTTPMetaTags writes Lbl_CurrentTitle,
        ' and the worker waits until it returns. The worker's argument is passed as the channel,
        ' and handle, data and user are zero.
        Me.Invoke(New MetaRetrievingDelegate(AddressOf HTTPMetaTags), 0, e.Argument, 0, IntPtr.Zero)

    End Sub

    ''' <summary>
    ''' The signature matches a BASS sync callback. The fields above are shared between calls, and
    ''' tagHash must already hold an instance because Clear is called on it.
    ''' </summary>
    Public Sub HTTPMetaTags(ByVal handle As Integer, ByVal channel As Integer, ByVal data As Integer, ByVal user As IntPtr)

        '### Récupération des métadonnées reçues
        tagHTTP = Bass.BASS_ChannelGetTagsMETA(channel)
        If IsNothing(tagHTTP) Then tagHTTP = New String() {} 'A stream without a metadata block
        tagHash.Clear()

        ' When all the metadata arrives as one string, it is split into pairs after each closing
        ' quote. For example, "StreamTitle='A;b';StreamUrl='x';" gives "StreamTitle='A;b'",
        ' "StreamUrl='x'" and an empty item, so a ';' inside a value stays in it.
        If tagHTTP.Length = 1 Then
            tagHTTP = System.Text.RegularExpressions.Regex.Split(tagHTTP(0), "(?<=');")
        End If
        For i = 0 To tagHTTP.Length - 1
            ' This skips the empty item left by a trailing ';'.
            If tagHTTP(i).Trim = vbNullString Then Continue For
            ' The value is taken from after the first quote, and the last character is then
            ' dropped. For example, "StreamTitle='Abc'" becomes "Abc'" and then "Abc".
            strTemp2 = tagHTTP(i).Substring(tagHTTP(i).IndexOf("'") + 1)
            strTemp2 = strTemp2.Substring(0, strTemp2.Length - 1)
            ' The key is the text before the first '='. Hashtable.Add throws ArgumentException if
            ' a key appears twice in one block.
            tagHash.Add(tagHTTP(i).Substring(0, tagHTTP(i).IndexOf("=")), strTemp2)
        Next

        ' Si c'est un webradio on affiche le titre
        If tagHash.ContainsKey("StreamTitle") Then
            Lbl_CurrentTitle.Text = tagHash.Item("StreamTitle") & "   (flux)"
        Else
            Lbl_CurrentTitle.Text = "Pas d'information (flux)"
        End If

        ' N'importe quel FLUX ayant fourni ça est considéré comme actif, donc à envoyer.

        If FLPStopped.Visible = True Then clsAudio.StoppedManualy = False

    End Sub

    ''' <summary>
    ''' This has no InvokeRequired check, so it must be called on the UI thread.
    ''' </summary>
    Public Sub StopIHM()

        Timer_Time.Stop()
        TimerStopped.Start()
        FLPIntro.Hide()
        FLPStopped.Show()

        pb_Progress.Value = 0
        Lbl_Remain.Text = "00:00.0"
        Lbl_Passed.Text = "00:00.0"
        Lbl_Total.Text = "00:00.0"
        Lbl_CurrentTitle.Text = "Aucun fichier."

    End Sub

    Public Sub BroadcastManager_Connected(ByVal BroadcasterID As String)

        ' Broadcast events are ignored while the broadcast module is not open.
        If IsNothing(Broadcaster) Then Exit Sub
        Call UpdateEncoderState(BroadcasterID, Diff_On)

    End Sub

    Public Sub BroadcastManager_Disconnected(ByVal BroadcasterID As String)

        If IsNothing(Broadcaster) Then Exit Sub
        If IsNothing(BroadcasterCollection(BroadcasterID)) = False Then
            ' With AutoReconnect on, the broadcaster is left running and shown in the error state.
            ' Otherwise it is marked off and stopped.
            If BroadcasterCollection(BroadcasterID).StreamInformations.AutoReconnect = True Then
                Call UpdateEncoderState(BroadcasterID, Diff_Error)
            Else
                Call UpdateEncoderState(BroadcasterID, Diff_Off)
                BroadcasterCollection(BroadcasterID).StopBroadcast()
            End If
        End If

    End Sub

    Public Sub BroadcastManager_TryToConnect(ByVal BroadcasterID As String)

        If IsNothing(Broadcaster) Then Exit Sub
        Call UpdateEncoderState(BroadcasterID, Diff_Error)

    End Sub

    Public Sub BroadcastManager_StatsUpdated(ByVal BroadcasterID As String, ByVal Status As String)

        If IsNothing(Broadcaster) Then Exit Sub
        Call UpdateEncoderStats(BroadcasterID, Status)

    End Sub

    Public Sub ChangeLabelValue(ByRef theLabel As Label, ByVal theValue As String)

        ' Invoke is synchronous, so the calling thread waits until the label is updated.
        If Me.InvokeRequired Then
            Me.Invoke(New ChangeLabelValueDelegate(AddressOf ChangeLabelValue), theLabel, theValue)
        Else
            theLabel.Text = theValue
        End If

    End Sub

    Public Sub ChangePlaylistCellValue(ByVal RowIndex As Integer, ByVal CellIndex As Integer, newValue As String)

        If Me.InvokeRequired Then

            Me.Invoke(New ChangePlaylistCellValueDelegate(AddressOf ChangePlaylistCellValue), RowIndex, CellIndex, newValue)

        Else

            Playlist.Rows(RowIndex).Cells(CellIndex).Value = newValue

        End If

    End Sub

#Region "Collection de playlist"

    Public Function CountPlaylistRows() As Integer

        If Me.InvokeRequired Then

            ' Invoke blocks the caller until the UI thread runs the delegate. The caller must not
            ' hold anything the UI thread is waiting for.
            Return Me.Invoke(New CountPlaylistRowsDelegate(AddressOf CountPlaylistRows))

        Else

            Return Playlist.Rows.Count

        End If

    End Function

    Public Function GetPlaylistRow(Index As Integer) As DataGridViewRow

        If Me.InvokeRequired Then

            Return Me.Invoke(New GetPlaylistRowDelegate(AddressOf GetPlaylistRow), Index)

        Else

            ' An index past the end returns Nothing, but a negative index throws
            ' ArgumentOutOfRangeException.
            If Playlist.Rows.Count > Index Then
                Return Playlist.Rows(Index)
            Else
                Return Nothing
            End If

        End If

    End Function

#End Region

    Private Sub Panel_Playlist_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Playlist.Paint

        ' Obligé de faire comme ça pour que g.DrawRectangle(red, 0, 0, Panel1.Width, Panel1.Height) marche..
        e.Graphics.DrawRectangle(Pens.Black, 0, -1, sender.Width - 1, sender.Height)

    End Sub

    Private Sub Panel_TopInfos_Paint(sender As Object, e As PaintEventArgs) Handles Panel_TopInfos.Paint

        ' Obligé de faire comme ça pour que g.DrawRectangle(red, 0, 0, Panel1.Width, Panel1.Height) marche..
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, sender.Width - 1, sender.Height)

    End Sub

End Class
End Namespace
