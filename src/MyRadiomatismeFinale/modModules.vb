' Holds one instance of each module control shown inside Frm_Main.PanelShowModule, and starts,
' hides and disposes them. Starting a module hides the others, replaces any previous instance with
' a new one docked to fill the panel, and calls ShowTab(5). Other modules read these fields;
' modBroadcast, for example, skips its grid updates while Broadcaster is Nothing.
Namespace MyRadiomatismeFinale
Module modModules

#Region "Delcaration des objets contenu dans le module principal"
    Public FEditor As FileEditor
    Public BDD As FormDatabase
    Public RRules As RotationGrille
    Public REditor As RulesEditor
    Public TraitementSon As AudioControler
    Public Broadcaster As BroadcastManager
    Public EventsMngr As EventManager
#End Region

    Public Sub Start_FileEditor(ByVal Rows As DataGridViewSelectedRowCollection, Optional ByVal formFrom As Integer = 0, Optional ByVal fromPlaylist As Boolean = False)
        ' The old editor is disposed and cleared before a new one is created, so the panel keeps a
        ' single FileEditor. Rows, formFrom and fromPlaylist are set before Show, so the new
        ' editor has them from the start.
        HideAllModules()
        If Not IsNothing(FEditor) Then
            FEditor.Dispose()
            FEditor = Nothing
        End If
        ShowTab(5)
        FEditor = New FileEditor
        FEditor.Rows = Rows
        FEditor.Dock = DockStyle.Fill
        FEditor.formFrom = formFrom
        FEditor.fromPlaylist = fromPlaylist
        Frm_Main.PanelShowModule.Controls.Add(FEditor)
        FEditor.Show()
    End Sub

    Public Sub Start_TraitementSon()
        HideAllModules()
        If Not IsNothing(TraitementSon) Then
            TraitementSon.Dispose()
        End If

        TraitementSon = New AudioControler
        TraitementSon.Dock = DockStyle.Fill
        Frm_Main.PanelShowModule.Controls.Add(TraitementSon)

        TraitementSon.Show()
        ShowTab(5)
    End Sub

#Region "Gestion des modules"
    ''' <summary>
    ''' Hides without disposing, so each module keeps its state and can be shown again.
    ''' </summary>
    Public Sub HideAllModules()
        If Not IsNothing(FEditor) Then FEditor.Hide()
        If Not IsNothing(BDD) Then BDD.Hide()
        If Not IsNothing(RRules) Then RRules.Hide()
        If Not IsNothing(REditor) Then REditor.Hide()
        If Not IsNothing(TraitementSon) Then TraitementSon.Hide()
        If Not IsNothing(Broadcaster) Then Broadcaster.Hide()
        If Not IsNothing(EventsMngr) Then EventsMngr.Hide()
    End Sub
    ''' <summary>
    ''' Disposes each created module but leaves the fields set, so IsNothing checks elsewhere still
    ''' see them afterwards.
    ''' </summary>
    Public Sub DisposeAllModules()
        If Not IsNothing(FEditor) Then FEditor.Dispose()
        If Not IsNothing(BDD) Then BDD.Dispose()
        If Not IsNothing(RRules) Then RRules.Dispose()
        If Not IsNothing(REditor) Then REditor.Dispose()
        If Not IsNothing(TraitementSon) Then TraitementSon.Dispose()
        If Not IsNothing(Broadcaster) Then Broadcaster.Dispose()
        If Not IsNothing(EventsMngr) Then EventsMngr.Dispose()
    End Sub
#End Region

End Module
End Namespace
