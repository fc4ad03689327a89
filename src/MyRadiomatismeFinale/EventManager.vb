Namespace MyRadiomatismeFinale
''' <summary>
''' Editeur des évènements horaires (mrm_events). Un évènement hebdomadaire a une ligne par jour
''' coché, toutes avec le même IDEvent ; chaque enregistrement recharge l'évènement dans
''' EventsManager, qui l'exécute sans redémarrage.
''' </summary>
Public Class EventManager

    Dim currentID As String = Nothing
    Dim isLoading As Boolean

    ''' <summary>
    ''' Affiche l'évènement tel que clsEvent l'a lu. Un évènement hebdomadaire prend l'heure de son
    ''' premier jour.
    ''' </summary>
    Private Sub ShowEvent(ByVal ev As clsEvent)
        txtName.Text = ev.Nom
        rbOnce.Checked = ev.Once
        rbWeekly.Checked = Not ev.Once
        ' Les jours de clsEvent comptent du lundi (1) au dimanche (7), comme clbDays.
        For i = 0 To 6
            clbDays.SetItemChecked(i, ev.Hours.ContainsKey(i + 1))
        Next
        If ev.Once Then
            dtpDay.Value = ev.DateOnce
            dtpHour.Value = ev.DateOnce
        ElseIf ev.Hours.Count > 0 Then
            dtpHour.Value = Today.Add(TimeSpan.Parse(ev.Hours.First.Value(0)))
        End If
        nudPriority.Value = ev.Priority

        cbType.SelectedIndex = ev.Type
        Dim tab() As String = ev.Data.Split(Chr(11))
        lbFiles.Items.Clear()
        If ev.Type = clsEvent.EVENT_TYPE.ADD_FILES Then
            chkPlayNow.Checked = tab(0) = "1"
            chkTop.Checked = tab(1) = "1"
            chkClear.Checked = tab(3) = "1"
            If tab(4) <> vbTab Then lbFiles.Items.AddRange(tab.Skip(4).ToArray)
        Else
            cbRotation.SelectedItem = IIf(tab(0).StartsWith(Chr(8)), "<Pas de rotation>", tab(0))
            chkClear.Checked = tab(1) = "1"
        End If
    End Sub

    ''' <summary>
    ''' Réécrit les lignes de l'évènement avec les valeurs affichées, dans la forme que
    ''' clsEvent.LoadEvent lit, puis le recharge dans EventsManager.
    ''' </summary>
    Public Sub SaveEvent(ByVal ID As String)
        Dim Data As String
        If cbType.SelectedIndex = clsEvent.EVENT_TYPE.ADD_FILES Then
            ' Lecture immédiate, insertion en tête, champ inutilisé, vidage, puis les fichiers ; une
            ' tabulation seule tient lieu de fichiers quand il n'y en a aucun.
            Data = String.Join(Chr(11), IIf(chkPlayNow.Checked, "1", "0"), IIf(chkTop.Checked, "1", "0"), "0", IIf(chkClear.Checked, "1", "0"), _
                               IIf(lbFiles.Items.Count = 0, vbTab, String.Join(Chr(11), lbFiles.Items.Cast(Of String))))
        Else
            ' Chr(8) & vbCrLf demande l'arrêt de la rotation.
            Data = IIf(cbRotation.SelectedIndex <= 0, Chr(8) & vbCrLf, cbRotation.SelectedItem) & Chr(11) & IIf(chkClear.Checked, "1", "0")
        End If

        Dim Jours As New List(Of Object)
        If rbOnce.Checked Then
            Jours.Add(dtpDay.Value.Date)
        Else
            ' Seul le jour de la semaine compte : la semaine du lundi 1er janvier 2001 sert de
            ' référence.
            For Each i As Integer In clbDays.CheckedIndices
                Jours.Add(New Date(2001, 1, 1).AddDays(i))
            Next
            ' Sans jour coché, une ligne sans jour garde l'évènement sans le déclencher.
            If Jours.Count = 0 Then Jours.Add(DBNull.Value)
        End If

        ' Heure sans zéros de tête, comme clsEvent la garde et LoopCheck la lit.
        Dim Heure As String = dtpHour.Value.Hour & ":" & dtpHour.Value.Minute & ":" & dtpHour.Value.Second
        Access.ParameterQuery("DELETE FROM mrm_events WHERE IDEvent = ?", ID)
        For Each Jour As Object In Jours
            If Not Access.ParameterQuery("INSERT INTO mrm_events (IDEvent, Nom, `Once`, `Day`, `Hour`, `Type`, `Data`, ShowInEditor, Priority) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)", _
                                         ID, txtName.Text, rbOnce.Checked, Jour, Heure, CType(cbType.SelectedIndex, clsEvent.EVENT_TYPE).ToString, Data, True, CInt(nudPriority.Value)) Then
                MessageBox.Show("Erreur lors de l'enregistrement de l'évènement :" & vbNewLine & vbNewLine & Access.LastError)
                Exit Sub
            End If
        Next

        EventsManager.Remove(ID)
        EventsManager.Add(ID)

        For Each r As DataGridViewRow In dgvListEvents.Rows
            If r.Cells(0).Value = ID Then r.Cells(1).Value = txtName.Text
        Next
    End Sub

#Region "Events"

    Private Sub EventManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbRotation.Items.Add("<Pas de rotation>")
        For Each l In RotationRule.GetLists
            cbRotation.Items.Add(l(1))
        Next

        ' Une ligne est sélectionnée avant d'être remplie : l'évènement affiché n'est choisi qu'une
        ' fois toutes les lignes ajoutées.
        isLoading = True
        Dim reader As OleDb.OleDbDataReader = Access.ParameterQuery("SELECT DISTINCT IDEvent, Nom FROM mrm_events WHERE ShowInEditor = ?", True)
        Do While Not IsNothing(reader) AndAlso reader.Read
            dgvListEvents.Rows.Add(reader(0), reader(1))
        Loop
        isLoading = False
        dgvListEvents_SelectionChanged(Nothing, Nothing)
    End Sub

    Private Sub dgvListEvents_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvListEvents.SelectionChanged
        If isLoading Then Exit Sub
        ' L'évènement quitté est enregistré avant d'afficher le suivant.
        If currentID <> Nothing Then SaveEvent(currentID)
        currentID = Nothing

        If dgvListEvents.SelectedRows.Count = 0 Then Exit Sub
        ShowEvent(EventsManager(dgvListEvents.SelectedRows(0).Cells(0).Value))
        currentID = dgvListEvents.SelectedRows(0).Cells(0).Value
    End Sub

    Private Sub BtNewEvent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtNewEvent.Click
        If currentID <> Nothing Then SaveEvent(currentID)
        currentID = Nothing

        ' Un nouvel évènement ajoute des fichiers, une seule fois, aujourd'hui à l'heure actuelle.
        txtName.Text = "Nouvel évènement"
        rbOnce.Checked = True
        dtpDay.Value = Now
        dtpHour.Value = Now
        nudPriority.Value = 0
        cbType.SelectedIndex = clsEvent.EVENT_TYPE.ADD_FILES
        lbFiles.Items.Clear()
        chkPlayNow.Checked = False
        chkTop.Checked = False
        chkClear.Checked = False

        Dim ID As String = Hex(Now.Ticks)
        SaveEvent(ID)
        isLoading = True
        dgvListEvents.Rows.Add(ID, txtName.Text)
        isLoading = False
        dgvListEvents.CurrentCell = dgvListEvents.Rows(dgvListEvents.Rows.Count - 1).Cells(1)
        currentID = ID
    End Sub

    Private Sub BtDelEvent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtDelEvent.Click
        If currentID = Nothing Then Exit Sub
        If MessageBox.Show("Etes-vous sûr de vouloir supprimer l'évènement """ & txtName.Text & """ ?", _
                           "Avertissement", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim ID As String = currentID
        ' L'évènement supprimé ne doit pas être réenregistré au changement de sélection.
        currentID = Nothing
        If Not Access.ParameterQuery("DELETE FROM mrm_events WHERE IDEvent = ?", ID) Then
            MessageBox.Show("Une erreur est survenue lors de la suppression." & vbNewLine & vbNewLine & Access.LastError)
            Exit Sub
        End If
        EventsManager.Remove(ID)
        dgvListEvents.Rows.Remove(dgvListEvents.SelectedRows(0))
    End Sub

    Private Sub BtSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtSave.Click
        If currentID <> Nothing Then SaveEvent(currentID)
    End Sub

    Private Sub rbOnce_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOnce.CheckedChanged
        dtpDay.Enabled = rbOnce.Checked
        clbDays.Enabled = Not rbOnce.Checked
    End Sub

    Private Sub cbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbType.SelectedIndexChanged
        pnlFiles.Visible = cbType.SelectedIndex = clsEvent.EVENT_TYPE.ADD_FILES
        pnlRotation.Visible = Not pnlFiles.Visible
    End Sub

    Private Sub BtAddFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtAddFiles.Click
        ofd.Filter = "Fichiers audios supportés|" & clsAudio.GetFilter()
        ofd.Multiselect = True
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then lbFiles.Items.AddRange(ofd.FileNames)
    End Sub

    Private Sub BtDelFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtDelFile.Click
        If lbFiles.SelectedIndex <> -1 Then lbFiles.Items.RemoveAt(lbFiles.SelectedIndex)
    End Sub

#End Region

End Class
End Namespace
