Namespace MyRadiomatismeFinale
''' <summary>
''' Editeur des listes de rotation (mrm_rotations_lists) et de leurs règles (mrm_rotation_rules),
''' une règle par ligne dans l'ordre de leur exécution.
''' </summary>
Public Class RulesEditor

    ''' <summary>
    ''' Rows from RotationRule.GetLists, kept in the same order as the lbLists items so a list index
    ''' maps to its row: column 0 is the list ID, column 1 its name and column 2 its ARGB colour.
    ''' </summary>
    Dim al As ArrayList
    ''' <summary>
    ''' ID of the list whose rules are shown in txtRules, or -1 when no list is selected; the
    ''' editing buttons do nothing on -1.
    ''' </summary>
    Dim currentID As Integer = -1

    ''' <summary>
    ''' Recharge les listes et les règles proposées à l'ajout, puis sélectionne la liste nommée.
    ''' </summary>
    Private Sub Load_Lists(Optional ByVal selected As String = Nothing)
        ' Reading the lists again keeps al in step with the lbLists items rebuilt below.
        al = RotationRule.GetLists()
        lbLists.Items.Clear()
        cbInsert.Items.Clear()
        ' The three fixed rules come first, so index 0, selected at the end, is always
        ' "Add(MusicFromDatabase)".
        cbInsert.Items.AddRange(New Object() {"Add(MusicFromDatabase)", "Add(JingleFromDatabase)", "StopRotation()"})

        ' Each category name becomes an Add(...) rule; a reader of Nothing adds no categories.
        Dim reader As OleDb.OleDbDataReader = Access.ComplexQuery("SELECT Nom FROM mrm_categories ORDER BY Nom")
        Do While Not IsNothing(reader) AndAlso reader.Read
            cbInsert.Items.Add("Add(" & reader(0) & ")")
        Loop

        ' A list named "Pop" adds "Pop" to lbLists and "ChangeRotation(Pop)" to cbInsert.
        For i = 0 To al.Count - 1
            lbLists.Items.Add(al(i)(1))
            cbInsert.Items.Add("ChangeRotation(" & al(i)(1) & ")")
        Next
        cbInsert.SelectedIndex = 0
        ' Setting the selection raises SelectedIndexChanged, which shows the list's name, rules
        ' and colour.
        lbLists.SelectedItem = selected
    End Sub

    ''' <summary>
    ''' Réécrit les règles de la liste affichée dans l'ordre des lignes non vides, puis recharge
    ''' la rotation en cours.
    ''' </summary>
    Private Sub SaveRules()
        ' With no list displayed there is nothing to write.
        If currentID = -1 Then Exit Sub

        ' Whitespace-only lines are dropped, so the lines " Add(x) ", "" and "StopRotation()" save
        ' two rules: "Add(x)" and "StopRotation()".
        Dim rules() As String = txtRules.Lines.Select(Function(r) r.Trim).Where(Function(r) r <> "").ToArray
        ' Rules are deleted, then reinserted in line order; AndAlso skips the insert when the
        ' delete fails, and Access.LastError holds the cause.
        If Not (RotationRule.RemoveAllRulesFromList(currentID) AndAlso RotationRule.InsertIntoList(currentID, rules)) Then
            MessageBox.Show("Erreur lors de l'enregistrement des règles :" & vbNewLine & vbNewLine & Access.LastError)
        End If
        ' Modified is cleared even after a failed save, so changing list or closing does not retry
        ' it.
        txtRules.Modified = False

        ' The running rotation is reloaded so it uses the rules just written.
        RotationEngine.ReloadCurrentRotation()
    End Sub

    ''' <summary>
    ''' Ajoute une règle sur une nouvelle ligne à la fin des règles affichées.
    ''' </summary>
    Private Sub AddRule(ByVal Rule As String)
        ' A line break is added only when the last line is unfinished, so the new rule never joins
        ' the previous one.
        If txtRules.Text <> "" AndAlso Not txtRules.Text.EndsWith(vbNewLine) Then txtRules.AppendText(vbNewLine)
        txtRules.AppendText(Rule & vbNewLine)
        ' Marking the text as modified lets a list change or closing save the added rules.
        txtRules.Modified = True
    End Sub

#Region "Events"

    Private Sub RulesEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_Lists()
    End Sub

    Private Sub lbLists_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbLists.SelectedIndexChanged
        ' Les règles modifiées de la liste quittée sont enregistrées avant d'afficher la suivante.
        If txtRules.Modified Then SaveRules()

        ' No selection happens after a deletion or when Load_Lists is given no name.
        If lbLists.SelectedIndex = -1 Then
            currentID = -1
            txtListName.Clear()
            txtRules.Clear()
            BtColor.BackColor = SystemColors.Control
        Else
            ' The lbLists index is also the al index, since Load_Lists fills both in the same
            ' order.
            currentID = CInt(al(lbLists.SelectedIndex)(0))
            txtListName.Text = lbLists.SelectedItem
            txtRules.Lines = RotationRule.GetRules(currentID)
            ' Column 2 holds the colour as an ARGB integer, as stored by BtColor_Click.
            BtColor.BackColor = Color.FromArgb(CInt(al(lbLists.SelectedIndex)(2)))
        End If
        ' Filling Lines is not an edit; clearing Modified keeps the loaded rules from being saved
        ' back unchanged.
        txtRules.Modified = False
    End Sub

    Private Sub BtNewList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtNewList.Click
        Dim NewList As String = txtListName.Text.Trim
        ' In VB an empty string equals Nothing, so a blank or space-only name exits here.
        If NewList = Nothing Then Exit Sub

        ' The name is checked before adding, so a duplicate gives a clear message instead of a
        ' database error.
        If RotationRule.ListExists(NewList) Then
            MessageBox.Show("La liste """ & NewList & """ existe déjà." & vbNewLine & "Veuillez choisir un autre nom.")
        ElseIf Not RotationRule.AddList(NewList) Then
            MessageBox.Show("Une erreur est survenue lors de l'ajout de la liste." & vbNewLine & vbNewLine & Access.LastError)
        Else
            ' The new list is reloaded and selected; RotationEngine.MajRules follows every add,
            ' rename and deletion.
            Load_Lists(NewList)
            RotationEngine.MajRules()
        End If
    End Sub

    Private Sub BtRenameList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtRenameList.Click
        Dim NewName As String = txtListName.Text.Trim
        ' Renaming needs both a selected list and a non-empty name.
        If currentID = -1 OrElse NewName = Nothing Then Exit Sub

        If RotationRule.ListExists(NewName) Then
            MessageBox.Show("La liste """ & NewName & """ existe déjà." & vbNewLine & "Veuillez choisir un autre nom.")
        ElseIf Not RotationRule.RenameList(currentID, NewName) Then
            MessageBox.Show("Une erreur est survenue lors du changement de nom." & vbNewLine & vbNewLine & Access.LastError)
        Else
            Load_Lists(NewName)
            RotationEngine.MajRules()
        End If
    End Sub

    Private Sub BtDelList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtDelList.Click
        If currentID = -1 Then Exit Sub
        If MessageBox.Show("Etes-vous sûr de vouloir supprimer la liste """ & lbLists.SelectedItem & """ et ses règles ?", _
                           "Avertissement", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Rules are removed before the list itself; if removing the rules fails, RemoveList is not
        ' called.
        If Not (RotationRule.RemoveAllRulesFromList(currentID) AndAlso RotationRule.RemoveList(currentID)) Then
            MessageBox.Show("Une erreur est survenue lors de la suppression." & vbNewLine & vbNewLine & Access.LastError)
        End If
        ' Les règles de la liste supprimée ne sont pas réenregistrées, et l'éditeur ne garde aucune
        ' liste (Mono ne signale pas la sélection perdue au rechargement).
        txtRules.Modified = False
        lbLists.SelectedIndex = -1
        Load_Lists()
        RotationEngine.MajRules()
    End Sub

    Private Sub BtColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtColor.Click
        If currentID = -1 Then Exit Sub

        Dim cd As New ColorDialog
        cd.FullOpen = True
        ' The dialog opens on the list's current colour.
        cd.Color = BtColor.BackColor
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' ListColor is keyed by the list name, not by currentID.
            If Not RotationRule.ListColor(lbLists.SelectedItem, cd.Color.ToArgb) Then
                MessageBox.Show("Une erreur est survenue lors du changement de couleur." & vbNewLine & vbNewLine & Access.LastError)
            Else
                ' Updating al keeps the new colour when the list is selected again without a
                ' reload.
                al(lbLists.SelectedIndex)(2) = cd.Color.ToArgb
                BtColor.BackColor = cd.Color
            End If
        End If
    End Sub

    Private Sub BtInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtInsert.Click
        If currentID = -1 Then Exit Sub
        AddRule(cbInsert.SelectedItem)
    End Sub

    Private Sub BtAddFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtAddFile.Click
        If currentID = -1 Then Exit Sub

        ofd.Filter = "Fichiers audios supportés|" & clsAudio.GetFilter()
        ofd.Multiselect = True
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each Fichier As String In ofd.FileNames
                ' Each chosen file becomes its own Add(path) rule, in the order the dialog returns
                ' them.
                AddRule("Add(" & Fichier & ")")
            Next
        End If
    End Sub

    Private Sub BtSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtSave.Click
        SaveRules()
    End Sub

    ''' <summary>
    ''' Revient à une grille neuve, qui affiche donc les listes ajoutées, renommées ou supprimées.
    ''' </summary>
    Private Sub BtClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtClose.Click
        ' Unsaved rules are written before the editor hides.
        If txtRules.Modified Then SaveRules()
        Hide()

        ' The previous grid is disposed, so only the new one is added to PanelShowModule.
        If Not IsNothing(RRules) Then RRules.Dispose()
        RRules = New RotationGrille
        RRules.Dock = DockStyle.Fill
        Frm_Main.PanelShowModule.Controls.Add(RRules)
        RRules.Show()
    End Sub

#End Region

End Class
End Namespace
