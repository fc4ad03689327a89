' Keeps the in-memory broadcasters in step with the MRM_BROADCAST table and with the
' dgv_diffuseurs grid of the Broadcaster form. Rows read from the table become clsBroadcast
' instances, stored in BroadcasterCollection under their IDBroadcaster value, and each stored
' instance has its events wired to Frm_Main handlers. Adding and removing work on the table first,
' then the collection, then the grid. Grid work is skipped whenever the Broadcaster form is
' Nothing. Grid rows carry the ID in cell 0, a state image in cell 1, the name in cell 2 and stats
' text in cell 3, and the update routines find rows by that ID.
Imports System.Data.OleDb

Namespace MyRadiomatismeFinale
Module modBroadcast
    ''' <summary>
    ''' Both fields are shared by the loading loops here; AddBroadcasterToList, which they call,
    ''' reads through its own reader.
    ''' </summary>
    Private reader As OleDbDataReader, BroadcasterID As String
#Region "Variables"
    Private NewID As String
    ''' <summary>
    ''' Holds one clsBroadcast per IDBroadcaster string; values come back as Object, so their
    ''' members are reached late-bound or through CType.
    ''' </summary>
    Public BroadcasterCollection As New Hashtable
#End Region
#Region "Storage temporaire"
    ''' <summary>
    ''' Scratch values overwritten on every AddBroadcasterToList call; afterwards they hold the last
    ''' broadcaster read, whether or not it was stored in the collection.
    ''' </summary>
    Public temp_BrInfos As clsBroadcast._Broadcaster
    Public temp_BrBroadcast As clsBroadcast
#End Region


#Region "Instanciation de la collection de diffuseurs et ajout à la liste"
    Public Sub LoadBroadcasters()
        ' Two slots while the query returns one column: GetValues fills only as many slots as the
        ' row has fields, so inf(0) gets the ID and inf(1) stays Nothing.
        Dim inf(1) As Object

        reader = Access.ComplexQuery("SELECT IDBroadcaster FROM MRM_BROADCAST")
        If Not IsNothing(reader) Then
            While reader.Read()
                reader.GetValues(inf)
                ' False builds the instance without adding a grid row, so this can run before the
                ' Broadcaster form exists.
                AddBroadcasterToList(inf(0), False)
                ' Lets the UI repaint between rows, since each ID costs a further query inside
                ' AddBroadcasterToList.
                Application.DoEvents()
            End While
            reader.Close()
        Else
            MessageBox.Show("Erreur de chargement de la liste des diffuseurs :" & ControlChars.CrLf & Access.LastError)
            Logger.LogMessage("Erreur lors de la requête d'instanciation des diffuseurs dans ""modBroadcast"" (" & Access.LastError & ")")
        End If
    End Sub
    Public Sub LoadBroadcasterList()
        If IsNothing(Broadcaster) Then Exit Sub
        ' The grid is rebuilt from scratch on each call, so its rows follow the table and not
        ' earlier grid contents.
        Broadcaster.dgv_diffuseurs.Rows.Clear()

        reader = Access.ComplexQuery("SELECT DISTINCT * FROM MRM_BROADCAST")
        If Not IsNothing(reader) Then
            If Not IsNothing(Broadcaster) Then
                While reader.Read()
                    BroadcasterID = reader("IDBroadcaster")
                    ' Status per row: an active instance with an enabled stats timer shows Diff_On
                    ' and "0/0" until UpdateEncoderStats writes real figures. Active without a
                    ' running timer shows Diff_On and "Inactif", and inactive shows Diff_Off and
                    ' "Inactif".
                    If (Not IsNothing(BroadcasterCollection(BroadcasterID))) Then
                        If (BroadcasterCollection(BroadcasterID).isActive) Then
                            ' The timer is tested for Nothing first; AndAlso keeps Enabled from
                            ' being read on a missing timer.
                            If (Not CType(BroadcasterCollection(BroadcasterID), clsBroadcast)._timerRecupStats Is Nothing AndAlso CType(BroadcasterCollection(BroadcasterID), clsBroadcast)._timerRecupStats.Enabled) Then
                                AddRow(BroadcasterID, My.Resources.Diff_On, reader("Nom"), "0/0")
                            Else
                                AddRow(BroadcasterID, My.Resources.Diff_On, reader("Nom"), "Inactif")
                            End If
                        Else
                            AddRow(BroadcasterID, My.Resources.Diff_Off, reader("Nom"), "Inactif")
                        End If
                    Else
                        AddRow(BroadcasterID, My.Resources.Diff_Off, reader("Nom"), "Inactif")
                        ' A table row with no instance yet gets an Off row here, then an instance
                        ' built with AddToList False, so no second row is added for it.
                        AddBroadcasterToList(BroadcasterID, False)
                    End If
                    Application.DoEvents()
                End While
                reader.Close()
            End If
        Else
            MessageBox.Show("Erreur de chargement de la liste des diffuseurs :" & ControlChars.CrLf & Access.LastError)
            Logger.LogMessage("Erreur lors de la requête de chargement des diffuseurs dans ""modBroadcast"" (" & Access.LastError & ")")
        End If
    End Sub

    ''' <summary>
    ''' Inserts a row of default settings under a new ID made from the current tick count in
    ''' hexadecimal (a tick value of 255 would give "FF"). On success, it loads that row back
    ''' through AddBroadcasterToList with a grid row. On failure, nothing enters the collection and
    ''' the error is shown and logged.
    ''' </summary>
    Public Sub AddBroadcaster(Optional ByVal AddToList As Boolean = True)
        'Création de l'ID du diffuseur
        NewID = Hex(Now.Ticks)

        'Insertion du schéma du diffuseur 
        If Not Access.ComplexQuery("INSERT INTO MRM_BROADCAST " & _
                               "(IDBroadcaster, Nom, ServerAddress, ServerPort, ServerPassword, ServerType, ServerMountPoint, ServerIsPublic, StationName, AudioFormat, AudioBitrate, AudioFrequency, AudioMode, AutoConnection, AutoReconnection, AutoReconnectDelay, RecupStats, ServerStatsPseudo, ServerStatsPassword, AudioSource, AudioSourceLineIn) " & _
                                "VALUES" & _
                                " (""" & NewID & """, ""Mon serveur SHOUTcast"", ""localhost"", 8000, ""changeme"", 0,""/"", False,""Ma webradio"", 0, 128, 44100, 0, False, True, 5, True, ""admin"", ""changeme"", 0, -1)") Then
            MsgBox("Erreur lors de l'ajout d'un diffuseur sur Internet :" & ControlChars.CrLf & Access.LastError)
            Logger.LogMessage("Erreur lors d'une requête d'ajout de diffuseur (" & Access.LastError & ")")
        Else
            'Ajout à la liste pour la gestion
            AddBroadcasterToList(NewID, True)
        End If
    End Sub
    Public Sub AddBroadcasterToList(ByVal ID As String, Optional ByVal AddToList As Boolean = True)
        ' Single quotes in the ID are doubled before it is embedded in the SQL text, so an ID of
        ' O'K is sent as 'O''K'.
        Dim reader As OleDbDataReader = Access.ComplexQuery("SELECT TOP 1 * FROM MRM_BROADCAST WHERE IDBroadcaster = '" & Replace(ID, "'", "''") & "'")
        If Not IsNothing(reader) Then
            reader.Read()

            temp_BrInfos = New clsBroadcast._Broadcaster
            ' Every column passes through Access.VerifyValue before being stored. Structure
            ' members and table columns do not always share names: AutoConnection feeds
            ' AutomaticConnection, AudioMode feeds StereoMode and StationIRC feeds IRC.
            temp_BrInfos.ID = Access.VerifyValue(reader("IDBroadcaster"))
            temp_BrInfos.Nom = Access.VerifyValue(reader("Nom"))
            temp_BrInfos.AutomaticConnection = Access.VerifyValue(reader("AutoConnection"))
            temp_BrInfos.AutoReconnect = Access.VerifyValue(reader("AutoReconnection"))
            temp_BrInfos.AutoReconnectDelay = Access.VerifyValue(reader("AutoReconnectDelay"))
            temp_BrInfos.Bitrate = Access.VerifyValue(reader("AudioBitrate"))
            temp_BrInfos.Format = Access.VerifyValue(reader("AudioFormat"))
            temp_BrInfos.Frequency = Access.VerifyValue(reader("AudioFrequency"))
            temp_BrInfos.StereoMode = Access.VerifyValue(reader("AudioMode"))
            temp_BrInfos.isPublic = Access.VerifyValue(reader("ServerIsPublic"))
            temp_BrInfos.Type = Access.VerifyValue(reader("ServerType"))
            temp_BrInfos.Server = Access.VerifyValue(reader("ServerAddress"))
            temp_BrInfos.Port = Access.VerifyValue(reader("ServerPort"))
            temp_BrInfos.Password = Access.VerifyValue(reader("ServerPassword"))
            temp_BrInfos.MountPoint = Access.VerifyValue(reader("ServerMountPoint"))
            temp_BrInfos.StationName = Access.VerifyValue(reader("StationName"))
            temp_BrInfos.StationWebsite = Access.VerifyValue(reader("StationWebsite"))
            temp_BrInfos.StationGenre = Access.VerifyValue(reader("StationGenre"))
            temp_BrInfos.IRC = Access.VerifyValue(reader("StationIRC"))
            temp_BrInfos.ICQ = Access.VerifyValue(reader("StationICQ"))
            temp_BrInfos.AIM = Access.VerifyValue(reader("StationAIM"))
            temp_BrInfos.RecupStats = Access.VerifyValue(reader("RecupStats"))
            temp_BrInfos.StatsPseudo = Access.VerifyValue(reader("ServerStatsPseudo"))
            temp_BrInfos.StatsPassword = Access.VerifyValue(reader("ServerStatsPassword"))
            temp_BrInfos.Source = Access.VerifyValue(reader("AudioSource"))
            temp_BrInfos.SourceLineIn = Access.VerifyValue(reader("AudioSourceLineIn"))
            temp_BrInfos.ActiveMessages = Access.VerifyValue(reader("ActiveMessages"))

            temp_BrBroadcast = New clsBroadcast(temp_BrInfos, 0)
            ' A new instance is built on each call, but the collection keeps the first one stored
            ' for an ID. Events are then wired on the instance the collection holds, which for an
            ' ID already present is not the one just built.
            If BroadcasterCollection.ContainsKey(ID) = False Then
                BroadcasterCollection.Add(ID, temp_BrBroadcast)
            End If

            ConnectEvents(BroadcasterCollection(ID))

            If AddToList Then
                If Not IsNothing(Broadcaster) Then
                    ' New rows start with Diff_Off and "0/0"; a row is added only when AddToList
                    ' is True and the Broadcaster form exists.
                    AddRow(ID, My.Resources.Diff_Off, reader("Nom"), "0/0")
                End If
            End If
            reader.Close()
        End If

    End Sub
#End Region
#Region "Suprression du diffuseur"
    ''' <summary>
    ''' The broadcast is stopped before the table row is deleted, so a failed delete leaves the
    ''' instance stopped but still present in the collection and the grid.
    ''' </summary>
    Public Sub RemoveBroadcaster(ByVal ID As String)        'Supprimer un diffuseur de la base + collection + liste
        'Attente de la destruction du diffuseur s'il est actif
        If Not IsNothing(BroadcasterCollection(ID)) Then
            BroadcasterCollection(ID).StopBroadcast(True) 'On force l'arrêt
        End If

        'Suppression de l'information de la table
        If Not Access.ComplexQuery("DELETE FROM MRM_BROADCAST WHERE IDBroadcaster = '" & Replace(ID, "'", "''") & "'") Then
            'Erreur
            MessageBox.Show("Impossible de supprimer le diffuseur :" & ControlChars.CrLf & Access.LastError)
            Logger.LogMessage("Erreur de requête Access dans ""modBroadcast"" (" & Access.LastError & ")")
        Else
            'Suppression de la collection
            If Not IsNothing(BroadcasterCollection(ID)) Then
                ' Handlers are detached before Dispose, so Frm_Main's methods no longer hang off
                ' the disposed instance; the key is dropped last.
                RemoveEvents(BroadcasterCollection(ID))
                BroadcasterCollection(ID).Dispose()

                BroadcasterCollection.Remove(ID)
            End If

            'Suppression de la liste
            If Not IsNothing(Broadcaster) Then
                Dim i As Integer
                ' The For bound is computed once, so the Exit For after Remove keeps the loop from
                ' reading past the shortened row list. Only the first row with a matching ID is
                ' removed.
                For i = 0 To Broadcaster.dgv_diffuseurs.Rows.Count - 1
                    If Broadcaster.dgv_diffuseurs.Rows(i).Cells(0).Value.ToString = ID Then
                        Broadcaster.dgv_diffuseurs.Rows.Remove(Broadcaster.dgv_diffuseurs.Rows(i))
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub
#End Region

#Region "Mises à jour des interfaces graphiques"
    ''' <summary>
    ''' Adds a grid row whose cells are filled before it is added, so the selection that the first
    ''' row brings already reads its ID (Mono's Rows.Add(values) fills them afterwards).
    ''' </summary>
    Private Sub AddRow(ByVal ParamArray Values() As Object)
        ' CreateCells takes the grid as its template, so Values must follow its column order: ID,
        ' state image, name, stats text.
        Dim Row As New DataGridViewRow
        Row.CreateCells(Broadcaster.dgv_diffuseurs, Values)
        Broadcaster.dgv_diffuseurs.Rows.Add(Row)
    End Sub
    ''' <summary>
    ''' Linear search on cell 0: an unknown ID changes nothing, and only the first matching row gets
    ''' the new image in cell 1.
    ''' </summary>
    Public Sub UpdateEncoderState(ByVal ID As String, ByVal State As Image)
        If IsNothing(Broadcaster) Then Exit Sub
        Dim i As Integer
        For i = 0 To Broadcaster.dgv_diffuseurs.Rows.Count - 1
            If Broadcaster.dgv_diffuseurs.Rows(i).Cells(0).Value.ToString = ID Then
                Broadcaster.dgv_diffuseurs.Rows(i).Cells(1).Value = State
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Same search as UpdateEncoderState, writing text such as "0/0" or "Inactif" into cell 3.
    ''' </summary>
    Public Sub UpdateEncoderStats(ByVal ID As String, ByVal Status As String)
        If IsNothing(Broadcaster) Then Exit Sub
        Dim i As Integer
        For i = 0 To Broadcaster.dgv_diffuseurs.Rows.Count - 1
            If Broadcaster.dgv_diffuseurs.Rows(i).Cells(0).Value.ToString = ID Then
                Broadcaster.dgv_diffuseurs.Rows(i).Cells(3).Value = Status
                Exit For
            End If
        Next
    End Sub
#End Region

#Region "Evènements des diffuseurs"
    ''' <summary>
    ''' Relie les évènements du diffuseur aux gestionnaires de la fenêtre principale.
    ''' </summary>
    Public Sub ConnectEvents(ByVal TheBroadcaster As clsBroadcast)
        AddHandler TheBroadcaster.Connected, AddressOf Frm_Main.BroadcastManager_Connected
        AddHandler TheBroadcaster.Disconnected, AddressOf Frm_Main.BroadcastManager_Disconnected
        AddHandler TheBroadcaster.TryToConnect, AddressOf Frm_Main.BroadcastManager_TryToConnect
        AddHandler TheBroadcaster.StatsUpdated, AddressOf Frm_Main.BroadcastManager_StatsUpdated
    End Sub

    Public Sub RemoveEvents(ByVal TheBroadcaster As clsBroadcast)
        ' RemoveHandler detaches only the same event and method pairs that ConnectEvents attached;
        ' a pair left out here would stay attached after RemoveBroadcaster disposes the instance.
        RemoveHandler TheBroadcaster.Connected, AddressOf Frm_Main.BroadcastManager_Connected
        RemoveHandler TheBroadcaster.Disconnected, AddressOf Frm_Main.BroadcastManager_Disconnected
        RemoveHandler TheBroadcaster.TryToConnect, AddressOf Frm_Main.BroadcastManager_TryToConnect
        RemoveHandler TheBroadcaster.StatsUpdated, AddressOf Frm_Main.BroadcastManager_StatsUpdated
    End Sub
#End Region

End Module
End Namespace
