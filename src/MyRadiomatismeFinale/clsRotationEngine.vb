' Fills the main playlist automatically from a rotation list of rule strings, and switches that
' list as the clock crosses quarter-hour boundaries. A named list is resolved into
' CurrentRotationRules, and TimerRotate hands one rule per tick to MakeRotation, which may add a
' path or URL, a random database track or jingle, or a category pick, or may stop or switch
' rotation. TimerChangeGrid checks each second for the next quarter-hour, reloads the list the
' grid gives for that slot, and can clear the playlist and restart playback. Random candidates
' pass artist and album repeat checks before their full row is loaded. Both timers start in the
' constructor before any list is loaded, and scratch fields such as strTemp, reader and i are
' shared by all methods.
Namespace MyRadiomatismeFinale
Public Class clsRotationEngine
    Property MustLockRotation As Boolean = False

    Private RotationRules As clsRotationRules
    Public CurrentGridRotation As String
    ''' <summary>
    ''' Each entry has the form Operation(argument), and the argument may carry Chr(5)-separated
    ''' fields; this is Nothing while no rotation is active.
    ''' </summary>
    Public CurrentRotationRules() As String
    ''' <summary>
    ''' Index of the next rule that MakeRotation runs; it wraps to 0 at the end of the array.
    ''' </summary>
    Public indexRule As Integer = 0

    Dim count As Integer = 0

    Dim i, j, k As Integer
    Dim ReturnedID As Integer
    Dim CounterTestRotation As Integer
    Dim l As Int64
    Dim fileLength As Int64
    Dim tempObject As Object

    Dim Randomizer As Random = New Random
    Dim Days() As String = {"dimanche", "lundi", "mardi", "mercredi", "jeudi", "vendredi", "samedi"}

    ''' <summary>
    ''' Minute that starts the current quarter-hour slot (0, 15, 30 or 45); TimerChangeGrid acts
    ''' when the clock reaches the following slot.
    ''' </summary>
    Dim CurrentDivision As Integer
    Dim tempDiv As Integer
    Dim strTemp, strOperation, strPrefix, strFile As String
    Dim tempTab() As String

    Dim al As ArrayList

    ''' <summary>
    ''' A StopRotation rule sets this, and MakeRotation then leaves TimerRotate stopped; only a
    ''' non-forced ChangeRotation clears it.
    ''' </summary>
    Public mustLaunchRotationAtChange As Boolean = False

    ''' <summary>
    ''' Its interval is 1000 at start, 250 after each MakeRotation call, and 60000 after a failed
    ''' pick; the next tick puts it back to 1000.
    ''' </summary>
    Public WithEvents TimerRotate As New Timer
    Public WithEvents TimerChangeGrid As New Timer
    Dim reader As OleDb.OleDbDataReader
    Public Sub New(ByVal RotationRules As clsRotationRules)
        ' Création des timers
        TimerRotate.Interval = 1000
        TimerChangeGrid.Interval = 1000
        TimerChangeGrid.Start()
        TimerRotate.Start()

        ' Mise à jour des règles de rotation (avec effets sur l'interface)
        MajRules()

        ' Without a list for the current time slot, the engine starts with no rotation.
        strTemp = RotationGrid.GetCurrentList
        If strTemp = Nothing Then strTemp = "<Pas de rotation>"
        ChangeRotation(strTemp, False)

        ' Rounds down to the current slot: at 10:37 CurrentDivision becomes 30, so the grid next
        ' changes at 10:45.
        Dim dt As DateTime = DateTime.Now
        If dt.Minute >= 45 Then
            CurrentDivision = 45
        ElseIf dt.Minute >= 30 Then
            CurrentDivision = 30
        ElseIf dt.Minute >= 15 Then
            CurrentDivision = 15
        Else
            CurrentDivision = 0
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both rule combo boxes from RotationRule.GetLists, using element 1 of each entry as
    ''' the name, so item 0 is always "&lt;Pas de rotation&gt;". An in-range index is selected
    ''' directly. Otherwise the grid's current list is selected, falling back to no rotation, and a
    ''' forced ChangeRotation reloads its rules while keeping indexRule.
    ''' </summary>
    Public Sub MajRules(Optional ByRef index As Integer = -1)
        Frm_Main.cbRules.Items.Clear()
        Frm_Main.cbRules.Items.Add("<Pas de rotation>")

        If Not RRules Is Nothing Then
            RRules.cbRotations.Items.Clear()
            RRules.cbRotations.Items.Add("<Pas de rotation>")
        End If

        al = RotationRule.GetLists()

        If Not IsNothing(al) Then
            For i = 0 To al.Count - 1
                Frm_Main.cbRules.Items.Add(al(i)(1))
                If Not RRules Is Nothing Then RRules.cbRotations.Items.Add(al(i)(1))
            Next
        End If

        If (index >= 0 AndAlso index < Frm_Main.cbRules.Items.Count) Then
            Frm_Main.cbRules.SelectedIndex = index
        Else
            Frm_Main.cbRules.SelectedItem = RotationGrid.GetCurrentList

            ' Falls back to no rotation when the grid's list name ends up with nothing selected.
            Frm_Main.cbRules.SelectedItem = IIf(Frm_Main.cbRules.SelectedItem = Nothing,
                                        "<Pas de rotation>",
                                        Frm_Main.cbRules.SelectedItem)

            If Not IsNothing(RotationEngine) Then
                RotationEngine.ChangeRotation(Frm_Main.cbRules.SelectedItem, True)
                Frm_Main.Button1.Text = "Appliquer"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Without Forced, asking for the active list does nothing, and a new list restarts at rule 0.
    ''' Forced reloads the rules but keeps indexRule, which is how MajRules and the ChangeRotation
    ''' rule use it. Empty, Nothing or "&lt;Pas de rotation&gt;" stops rotation completely.
    ''' </summary>
    Public Sub ChangeRotation(ByVal NewRule As String, Optional ByVal Forced As Boolean = False)
        If Not Forced AndAlso NewRule = CurrentGridRotation Then Exit Sub

        If NewRule = "<Pas de rotation>" Or NewRule Is Nothing Or NewRule = Nothing Then
            TimerRotate.Stop()
            CurrentGridRotation = "<Pas de rotation>"
            CurrentRotationRules = Nothing
            indexRule = 0
            Frm_Main.cbRules.SelectedItem = CurrentGridRotation
            Frm_Main.selectedRuleIndex = 0
            Exit Sub
        End If

        CurrentGridRotation = NewRule

        If Not Forced Then indexRule = 0
        If NewRule <> Nothing Then CurrentRotationRules = RotationRule.GetRules(CurrentGridRotation)
        If Not Forced AndAlso mustLaunchRotationAtChange Then mustLaunchRotationAtChange = False

        Frm_Main.cbRules.SelectedItem = CurrentGridRotation
        Frm_Main.selectedRuleIndex = Frm_Main.cbRules.SelectedIndex

        TimerRotate.Start()
    End Sub

    ''' <summary>
    ''' Refreshes the rule array in place; if the new array is shorter, MakeRotation wraps indexRule
    ''' back to 0.
    ''' </summary>
    Public Sub ReloadCurrentRotation()
        If CurrentGridRotation Is Nothing Then Exit Sub
        CurrentRotationRules = RotationRule.GetRules(CurrentGridRotation)
    End Sub

    ''' <summary>
    ''' Gets the category ID from the first music row of the named category, so a category with no
    ''' music rows returns Nothing. Candidates exclude tracks already in the playlist and include
    ''' every jingle, but only non-jingles not played within ConstraintRepeatTitle hours. Candidates
    ''' are drawn at random without replacement until one passes RespectsConstraints, and its full
    ''' row comes back as field values in column order.
    ''' </summary>
    Private Function SelectFileFromCat(ByVal Categorie As String) As ArrayList
        'Requête pour obtenir l'ID de la catégorie
        reader = Access.ComplexQuery("SELECT IDCategorie, isJingle FROM mrm_musiques WHERE IDCategorie = " + _
                                         "(SELECT IDCat FROM mrm_categories WHERE Nom='" + _
                                         clsAccess.EscapeCharacters(Categorie) + "')", 0)

        If IsNothing(reader) Then
            Return Nothing
        End If

        If Not reader.Read Then
            Return Nothing
        End If

        Dim idCat As Int64 = reader("IDCategorie")
        Dim isJingle As String = Nothing

        Dim req As String = "SELECT IDMus FROM mrm_musiques WHERE (" &
            "(isJingle = True) OR " &
            "(isJingle = False AND DateDiff('h', LastPlayed, NOW()) > " & Config("ConstraintRepeatTitle") &
            " " & ") " & ") " & "AND " &
            "inPlaylist = False " &
            "AND " &
            "IDCategorie = " & idCat
        reader = Access.ComplexQuery(req, 0)

        Dim tempCol As Collection
        Dim collectionReturn As ArrayList

        If IsNothing(reader) Then
            Return Nothing
        End If

        tempCol = New Collection
        While (reader.Read())
            tempCol.Add(reader(0), Nothing, Nothing, Nothing)
        End While

        If tempCol.Count <= 0 Then
            Return Nothing
        End If

        Dim tempVar As Integer

        While tempCol.Count > 0
            ' Collection indexes start at 1, so with 3 candidates the draw is 1 to 3; a rejected
            ' candidate is removed and the next draw is 1 to 2.
            tempVar = Randomizer.Next(1, tempCol.Count + 1)

            If RespectsConstraints(CLng(tempCol(tempVar))) Then
                reader = Access.ComplexQuery("SELECT * FROM mrm_musiques WHERE IDMus = " & tempCol(tempVar), 0)

                If Not reader Is Nothing AndAlso reader.Read() Then
                    collectionReturn = New ArrayList

                    For i = 0 To reader.FieldCount - 1
                        collectionReturn.Add(reader(i))
                    Next

                    Return collectionReturn
                Else
                    Logger.LogMessage("Erreur requête : " + Access.LastError)
                    tempCol.Remove(tempVar)
                End If
            Else
                tempCol.Remove(tempVar)
            End If

            ' Keeps the UI responsive during long loops; TimerRotate is stopped by MakeRotation,
            ' so its tick cannot start this work a second time.
            Application.DoEvents()
        End While

        Return Nothing
    End Function
    ''' <summary>
    ''' Uses the same random draw as SelectFileFromCat, over the whole table. onlyJingles picks
    ''' jingles not in the playlist; otherwise it picks non-jingles not in the playlist and not
    ''' played within ConstraintRepeatTitle hours.
    ''' </summary>
    Private Function SelectRandomFile(ByVal onlyJingles As Boolean) As ArrayList
        Dim req As String = Nothing
        Dim subreq() As Object = New Object(3) {}

        If Not onlyJingles Then
            req = "SELECT IDMus FROM mrm_musiques WHERE isJingle = False AND DateDiff('h', LastPlayed, NOW()) > " & Config("ConstraintRepeatTitle") & " " &
                 "AND " &
                 "inPlaylist = False"
        Else
            req = "SELECT IDMus FROM mrm_musiques WHERE (isJingle = True) AND inPlaylist = False"
        End If

        reader = Access.ComplexQuery(req, 0)

        If IsNothing(reader) Then
            MsgBox(Access.LastError)
            Return Nothing
        End If

        Dim col As New Collection
        While (reader.Read())
            col.Add(reader(0))
        End While

        If col.Count <= 0 Then
            Return Nothing
        End If

        Dim tempVar As Integer

        While col.Count > 0
            tempVar = Randomizer.Next(1, col.Count + 1)

            If RespectsConstraints(CLng(col(tempVar))) Then
                reader = Access.ComplexQuery("SELECT * FROM mrm_musiques WHERE IDMus = " & col(tempVar), 0)

                If Not reader Is Nothing AndAlso reader.Read() Then
                    Dim col2 As ArrayList = New ArrayList
                    For i = 0 To reader.FieldCount - 1
                        col2.Add(reader(i))
                    Next

                    Return col2
                Else
                    If Logger Is Nothing Then
                        MessageBox.Show("Impossible de logguer l'erreur :" + vbCrLf + Access.LastError)
                    Else
                        Logger.LogMessage("Erreur requête : " + Access.LastError)
                    End If

                    col.Remove(tempVar)
                End If
            Else
                col.Remove(tempVar)
            End If

            Application.DoEvents()
        End While

        Return Nothing
    End Function
    ''' <summary>
    ''' A track that cannot be read is rejected, and a jingle is always accepted. Artist and album
    ''' checks run only when the value is non-empty and its config limit is above 0, so a limit of 0
    ''' turns that check off.
    ''' </summary>
    Private Function RespectsConstraints(ByVal IDMus As Long) As Boolean
        ' Si le fichier passé est un jingle ou si la vérification constraint est à 0 => bypass.
        Dim Artist As String = Nothing
        Dim Album As String = Nothing
        Dim isJingle As Boolean
        Dim musicReader As OleDb.OleDbDataReader

        musicReader = Access.ComplexQuery("SELECT Artiste, Album, isJingle FROM mrm_musiques WHERE IDMus = " + CStr(IDMus), 0)

        If Not musicReader Is Nothing AndAlso musicReader.HasRows Then
            musicReader.Read()
            Artist = Access.VerifyValue(musicReader(0))
            Album = Access.VerifyValue(musicReader(1))
            isJingle = musicReader.GetBoolean(2)
        Else
            Return False
        End If

        If isJingle Then
            Return True
        Else
            Dim resultSet = Nothing
            Dim lastPlay As Date

            If Not Artist = "" AndAlso Config("ConstraintRepeatArtist") > 0 Then
                ' While any track by this artist is in the playlist, the COUNT condition makes the
                ' WHERE false and MAX returns NULL. The code treats the result as a single value,
                ' and DBNull rejects the track.
                resultSet = Access.ComplexQuery("SELECT MAX(LastPlayed) FROM mrm_musiques WHERE Artiste = '" & clsAccess.EscapeCharacters(Artist) & _
                                                "' AND (SELECT COUNT(IDMus) FROM mrm_musiques WHERE inPlaylist=" & True & " AND Artiste = '" & clsAccess.EscapeCharacters(Artist) & "') < 1", 0)

                If IsDBNull(resultSet) Then
                    Return False
                Else
                    lastPlay = CDate(resultSet)
                    ' Example: with a limit of 4, an artist last played 3 hours ago gives 3 < 4,
                    ' so the track is rejected.
                    If DateDiff(DateInterval.Hour, lastPlay, Now) < Config("ConstraintRepeatArtist") Then
                        Return False
                    End If
                End If
            End If

            If Not Album = "" AndAlso Config("ConstraintRepeatAlbum") > 0 Then
                resultSet = Access.ComplexQuery("SELECT MAX(LastPlayed) FROM mrm_musiques WHERE Album = '" & clsAccess.EscapeCharacters(Album) & _
                                                "' AND (SELECT COUNT(IDMus) FROM mrm_musiques WHERE inPlaylist=" & True & " AND Album = '" & clsAccess.EscapeCharacters(Album) & "') < 1", 0)

                If IsDBNull(resultSet) Then
                    Return False
                Else
                    lastPlay = CDate(resultSet)
                    If DateDiff(DateInterval.Hour, lastPlay, Now) < Config("ConstraintRepeatAlbum") Then
                        Return False
                    End If
                End If
            End If

            Return True
        End If
    End Function

    Private Sub TimerRotate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRotate.Tick
        ' Ends the one-minute back-off after a failed pick by returning to the normal interval.
        If TimerRotate.Interval = 60000 Then TimerRotate.Interval = 1000

        ' No rule runs while an event is in progress; the timer keeps ticking and resumes them
        ' afterwards.
        If EventsManager Is Nothing OrElse Not EventsManager.IsAnEventRuning Then
            MakeRotation(Nothing)
        End If
    End Sub
    Private Sub TimerChangeGrid_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerChangeGrid.Tick
        If clsAudio Is Nothing Then Exit Sub

        ' Slot 45 rolls over to 0, so the change fires at the top of the hour.
        tempDiv = CurrentDivision + 15
        If tempDiv = 60 Then tempDiv = 0


        If DateTime.Now.Minute = tempDiv Then
            strTemp = RotationGrid.GetCurrentList
            If strTemp = Nothing Then strTemp = "<Pas de rotation>"

            ' Computed before ChangeRotation replaces CurrentGridRotation: it is true only for a
            ' real list that differs from the active one.
            Dim mustClearList As Boolean = IIf(Not (strTemp = "<Pas de rotation>" OrElse strTemp = CurrentGridRotation), True, False)

            ChangeRotation(strTemp, False)
            ' Moving to the new slot makes this run once per boundary, not on every tick of that
            ' minute.
            CurrentDivision = tempDiv

            If mustClearList AndAlso CBool(Config("MustClearOnRotationChange")) Then
                Frm_Main.Playlist.Rows.Clear()
                MajDiffInfos()
                UpdatePlaytime_Playlist(False)
            End If

            ' Restarts playback only when nothing is playing and the config asks for it.
            If Not (clsAudio.isPlaying(-1)) AndAlso Config("MustRestartOnRotationChange") = True Then
                clsAudio.PlayNext(Nothing, -1, False, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs one rule per call. It returns early, without advancing, when there are no rules, when
    ''' the current rule is blank, or when the playlist has reached NUDMaxFilesInPlaylist rows.
    ''' </summary>
    Private Sub MakeRotation(ByVal obj As Object)
        If TimerRotate.Interval <> 250 Then TimerRotate.Interval = 250

        If IsNothing(CurrentRotationRules) Then
            Exit Sub
        End If

        If CurrentRotationRules.Length = 0 Then
            Exit Sub

        End If

        If indexRule >= CurrentRotationRules.Length Then
            indexRule = 0
        End If

        If IsNothing(CurrentRotationRules(indexRule)) Then
            Exit Sub
        Else
            strTemp = CurrentRotationRules(indexRule).Trim()
        End If

        If strTemp = Nothing Then
            Exit Sub
        End If

        If Frm_Main.Playlist.Rows.Count >= Frm_Main.NUDMaxFilesInPlaylist.Value Then
            Exit Sub
        End If

        ' Stopped while the rule runs, so DoEvents inside the database picks cannot start a second
        ' MakeRotation.
        TimerRotate.Stop()

        ' "Add(C:\a.mp3)" gives "Add" here; the next two lines take "(C:\a.mp3)" and strip the
        ' brackets, leaving "C:\a.mp3".
        strOperation = strTemp.Substring(0, strTemp.IndexOf("("))
        strFile = strTemp.Substring(strOperation.Length)
        strFile = strFile.Substring(1, strFile.Length - 2)

        l = -1
        ' Splits only when Chr(5) appears after the first character. With exactly three fields,
        ' the third is parsed into l and passed on for http adds, and the first field becomes the
        ' file.
        If Not strFile.IndexOf(Chr(5)) <= 0 Then
            tempTab = strFile.Split(Chr(5))

            If tempTab.Length = 3 Then
                l = CLng(tempTab(2))
            Else
                l = -1
            End If

            strFile = tempTab(0).Trim()
        End If


        Select Case strOperation

            Case "Add"

                ' "X:\" marks a drive-letter path, "\\" a network path and "/" a Linux path.
                If strFile.Length >= 3 AndAlso strFile.Substring(1, 2) = ":\" Then

                    Add_To_List(strFile, False, Nothing, -1, -1, Nothing)

                ElseIf strFile.StartsWith("\\") OrElse strFile.StartsWith("/") Then
                    Add_To_List(strFile, False, Nothing, -1, -1, Nothing)

                ElseIf strFile.StartsWith("http://") Then
                    Add_To_List(strFile, False, Frm_Main.Playlist, l, -1, Nothing)

                ElseIf strFile = "MusicFromDatabase" Then
                    tempObject = Nothing
                    CounterTestRotation = 0

                    Try
                        tempObject = SelectRandomFile(False)
                    Catch ex As Exception
                        Logger.LogMessage("Erreur de rotation : " & ex.Message)
                        tempObject = Nothing
                    End Try

                    If IsNothing(tempObject) Then
                        TimerRotate.Interval = 60000
                    Else
                        Add_To_List(Frm_Main.Playlist, CType(tempObject, ArrayList), ReturnedID, -1, -1)
                    End If

                ElseIf strFile = "JingleFromDatabase" Then
                    tempObject = Nothing
                    CounterTestRotation = 0

                    Try
                        tempObject = SelectRandomFile(True)
                    Catch ex As Exception
                        Logger.LogMessage("Erreur de rotation : " & ex.Message)
                        tempObject = Nothing
                    End Try

                    If IsNothing(tempObject) Then
                        TimerRotate.Interval = 60000
                    Else
                        Dim col As ArrayList = CType(tempObject, ArrayList)

                        If tempObject.ToString.StartsWith("http://") AndAlso col.Count > 0 Then
                            Add_To_List(col(0), False, Frm_Main.Playlist, l, -1, Nothing)
                        Else
                            Add_To_List(Frm_Main.Playlist, col, ReturnedID, -1, -1)
                        End If
                    End If
                ElseIf Not IsNothing(strFile) Then
                    tempObject = Nothing
                    CounterTestRotation = 0

                    Try
                        tempObject = SelectFileFromCat(strFile)
                    Catch ex As Exception
                        Logger.LogMessage("Erreur de rotation : " & ex.Message)
                        tempObject = Nothing
                    End Try

                    If IsNothing(tempObject) Then
                        TimerRotate.Interval = 60000
                    Else
                        Add_To_List(Frm_Main.Playlist, CType(tempObject, ArrayList), ReturnedID, -1, -1)
                    End If

                End If

            Case "StopRotation"
                ' Leaves the timer stopped after this call, so rotation halts until a non-forced
                ' ChangeRotation to another list, or TimerRotateState(True), restarts it.
                mustLaunchRotationAtChange = True

            Case "ChangeRotation"
                ' Forced keeps indexRule, so the next rule runs from the same position in the new
                ' list. Switching to "<Pas de rotation>" leaves the rules Nothing, and the block
                ' below is skipped.
                RotationEngine.ChangeRotation(strFile, True)
        End Select

        ' Advances and wraps indexRule, then restarts the timer unless StopRotation has run.
        If Not CurrentRotationRules Is Nothing Then
            indexRule += 1

            If indexRule >= CurrentRotationRules.Length Then
                indexRule = 0
            End If

            If Not mustLaunchRotationAtChange Then
                TimerRotate.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets callers pause or resume the quarter-hour grid check.
    ''' </summary>
    Public Sub TimerGridState(ByVal active As Boolean)
        If active Then TimerChangeGrid.Start() Else TimerChangeGrid.Stop()
    End Sub
    ''' <summary>
    ''' Starting the timer here ignores a pending StopRotation, because only MakeRotation checks
    ''' that flag.
    ''' </summary>
    Public Sub TimerRotateState(ByVal active As Boolean)
        If active Then TimerRotate.Start() Else TimerRotate.Stop()
    End Sub
End Class
End Namespace
