''' <summary>
''' The rotation rules editor and the scheduled events editor, opened as the program opens them,
''' and what the rotation engine and the events manager then do with what they saved.
''' </summary>
Public Class RotationEventsTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test here starts after Silence has
    ''' stopped playback and emptied the playlist.
    ''' </summary>
    Public Sub New()
        Silence()
    End Sub

    ''' <summary>
    ''' Counts the playlist rows whose third cell holds the path, so a file added twice counts 2 and
    ''' a missing one counts 0.
    ''' </summary>
    Private Shared Function RowsOf(ByVal main As Frm_Main, ByVal path As String) As Integer
        Return main.Playlist.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(2).Value) = path)
    End Function

    <Fact>
    Public Sub ListAndRuleMadeInTheEditorFillThePlaylist()
        Dim main As Frm_Main = Program()
        ' The GUID file name makes the category and list names derived from it unique, since every
        ' test shares one program and one database.
        Dim wav As String = MakeWav(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".wav"), 2)
        Dim cat As String = "Catégorie " & IO.Path.GetFileNameWithoutExtension(wav)
        Dim list As String = "Rotation " & IO.Path.GetFileNameWithoutExtension(wav)
        OnUi(Sub()
                 Access.ParameterQuery("INSERT INTO mrm_categories (Nom, Couleur) VALUES (?, -1)", cat)
                 ' No artist and no album (NULL): the track takes no repeat limit.
                 Access.ParameterQuery("INSERT INTO mrm_musiques (Fichier, Artiste, Titre, Album, IDCategorie, LastPlayed, EndPos) " &
                                       "SELECT ?, NULL, 'Titre', NULL, IDCat, '1899-12-30 00:00:00', 0 FROM mrm_categories WHERE Nom = ?", wav, cat)
                 ' The playlist starts empty, so the later count of 1 can only come from the rule.
                 main.Playlist.Rows.Clear()

                 ' The rules window is reached through the main window's click, as the program
                 ' reaches it, and not by opening it directly.
                 ClickOn(main.PictureBox2)
                 RRules.BtRotationEditor.PerformClick()
                 REditor.txtListName.Text = list
                 REditor.BtNewList.PerformClick()
                 REditor.cbInsert.SelectedItem = "Add(" & cat & ")"
                 REditor.BtInsert.PerformClick()
                 REditor.BtSave.PerformClick()
             End Sub)
        Try
            OnUi(Sub()
                     ' GetRules reads back what BtSave stored, which shows the editor saved the
                     ' inserted action under the new list's name.
                     Assert.Equal({"Add(" & cat & ")"}, RotationRule.GetRules(list))
                     ' "Appliquer" in the main window runs the list now.
                     main.cbRules.SelectedItem = list
                     main.Button1.PerformClick()
                 End Sub)
            ' The list runs after the click returns, so the count is polled, for up to 15 s.
            Assert.True(WaitFor(Function() RowsOf(main, wav) = 1, 15000), "The rule's track was not added to the playlist.")
        Finally
            ' Back to the grid's rotation (none), an empty playlist and the playlist tab.
            OnUi(Sub()
                     ' This runs in Finally, so a failed assertion still does not leave the list
                     ' running for the tests that come after it.
                     main.Button1.PerformClick()
                     main.Playlist.Rows.Clear()
                     ShowTab(1)
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub TheGridsComboSetsEverySelectedCell()
        Dim main As Frm_Main = Program()
        Dim list As String = "Grille " & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' Two hours far from now, so that the grid starts no rotation during the tests.
        Dim h As Integer = (Now.Hour + 12) Mod 23
        ' The Or keeps the flag set once any cell change has come from a thread other than the
        ' main window's.
        Dim offUi As Boolean = False
        OnUi(Sub()
                 RotationRule.AddList(list)
                 ClickOn(main.PictureBox2)
                 ' The day is loaded in the background: its cells must still go into the grid on the window's thread.
                 AddHandler RRules.DgvRules.RowsAdded, Sub(s, e) AddHandler RRules.DgvRules.Rows(e.RowIndex).Cells.CollectionChanged, Sub() offUi = offUi Or main.InvokeRequired
             End Sub)
        ' This waits until the background load has filled the four rows and shown lblMin45; only
        ' then can the thread check and the selection below be trusted.
        Assert.True(WaitFor(Function() RRules.DgvRules.Rows.Count = 4 AndAlso RRules.lblMin45.Visible))
        Assert.False(offUi, "The grid's cells were changed from the loading thread.")
        OnUi(Sub()
                 Dim grid As DataGridView = RRules.DgvRules
                 grid.ClearSelection()
                 For Each c As DataGridViewCell In {grid(h, 0), grid(h, 1), grid(h + 1, 0), grid(h + 1, 1)}
                     c.Selected = True
                 Next
                 ' Choosing the list in the combo is what must write each selected cell; no save
                 ' button is pressed.
                 RRules.cbRotations.SelectedItem = list
                 Assert.All(grid.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(24, r.Cells.Count))
                 ShowTab(1)
             End Sub)
        ' Four grid records for the list, one for each of the four cells selected above, show that
        ' every selected cell was set.
        Assert.Equal(4L, CLng(Access.ParameterQuery("SELECT COUNT(IDCell) FROM mrm_rotation_grid, mrm_rotations_lists WHERE mrm_rotation_grid.IDList = mrm_rotations_lists.IDList AND Nom = ?", list)))
        Assert.Empty(UiErrors)
    End Sub

    <Fact>
    Public Sub AfterADeleteTheRulesEditorSavesNoRulesForTheDeletedList()
        Dim main As Frm_Main = Program()
        Dim list As String = "Supprimée " & Guid.NewGuid.ToString("N").Substring(0, 8)
        OnUi(Sub()
                 ClickOn(main.PictureBox2)
                 RRules.BtRotationEditor.PerformClick()
                 REditor.txtListName.Text = list
                 REditor.BtNewList.PerformClick()
             End Sub)
        ' GetList returns the list's record, and its first item is the ID, read now because the
        ' name is gone after the delete.
        Dim id As Integer = CInt(RotationRule.GetList(list)(0))
        ' Answer is started before the click, because OnUi waits for the click's handler, and the
        ' dialog it opens would hold that handler up.
        Dim answered As Threading.Tasks.Task = PlaylistDatabaseTests.Answer(Sub(f) f.DialogResult = Windows.Forms.DialogResult.Yes)
        OnUi(Sub() REditor.BtDelList.PerformClick())
        answered.Wait()
        OnUi(Sub()
                 ' The editor stays open on the deleted list, so this insert and save must not
                 ' bring its rules back under the old ID.
                 REditor.BtInsert.PerformClick()
                 REditor.BtSave.PerformClick()
                 ShowTab(1)
             End Sub)
        Assert.Equal(0L, CLng(Access.ParameterQuery("SELECT COUNT(IDRule) FROM mrm_rotation_rules WHERE IDList = ?", id)))
    End Sub

    <Fact>
    Public Sub ListsLookedUpAndActionsAppendedOneByOne()
        ' Only the program has to be running here; the main form itself is not used.
        Program()
        Dim list As String = "Ajouts " & Guid.NewGuid.ToString("N").Substring(0, 8)
        OnUi(Sub()
                 Assert.Null(RotationRule.GetList(list))
                 RotationRule.AddList(list)
                 Dim id As Integer = CInt(RotationRule.GetList(list)(0))
                 ' No list has the ID just after the new one yet, so a lookup by ID gives Nothing
                 ' as a lookup by an unknown name does.
                 Assert.Null(RotationRule.GetList(id + 1))
                 ' By name while the list has no rule yet, then by ID, then by name: each goes after the others.
                 Assert.True(RotationRule.InsertIntoList(list, "Add(A)"))
                 Assert.True(RotationRule.InsertIntoList(id, "Add(B)"))
                 Assert.True(RotationRule.InsertIntoList(id, "Add(C)"))
                 Assert.True(RotationRule.InsertIntoList(list, "Add(D)"))
                 Assert.Equal({"Add(A)", "Add(B)", "Add(C)", "Add(D)"}, RotationRule.GetRules(list))
                 ' Four distinct action numbers show that each insert, by name or by ID, got its
                 ' own place instead of overwriting another.
                 Assert.Equal(4L, CLng(Access.ParameterQuery("SELECT COUNT(DISTINCT ActionNumber) FROM mrm_rotation_rules WHERE IDList = ?", id)))
             End Sub)
    End Sub

    <Fact>
    Public Sub EventSavedInTheEditorFiresOnceAtItsTime()
        Dim main As Frm_Main = Program()
        Dim wav As String = MakeWav(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".wav"), 2)
        ' Three seconds gives the editor time to save before the event's second comes.
        Dim fireAt As Date = Now.AddSeconds(3)
        OnUi(Sub()
                 main.Playlist.Rows.Clear()
                 ClickOn(main.PictureBox4)
                 With EventsMngr
                     .BtNewEvent.PerformClick()
                     .txtName.Text = "Evènement testé"
                     .dtpDay.Value = fireAt
                     .dtpHour.Value = fireAt
                     .lbFiles.Items.Add(wav)
                     .BtSave.PerformClick()
                 End With
             End Sub)
        ' The window is busy across the event's second, so no tick of the check falls in it.
        Dim second As Date = fireAt.AddTicks(-(fireAt.Ticks Mod TimeSpan.TicksPerSecond))
        ' The event's second is fireAt with its fraction cut off. For fireAt at 10:00:05.700, the
        ' test thread sleeps until 10:00:04.700, then keeps the UI thread busy until 10:00:06.300,
        ' so the event must still be caught after its second has passed.
        Threading.Thread.Sleep(Math.Max(0, CInt((second - Now).TotalMilliseconds) - 300))
        OnUi(Sub() Threading.Thread.Sleep(CInt((second.AddMilliseconds(1300) - Now).TotalMilliseconds)))
        Assert.True(WaitFor(Function() RowsOf(main, wav) = 1, 10000), "The event did not add its file.")
        ' After two more seconds the count must still be 1, so the late check fired the event once
        ' and not again.
        Threading.Thread.Sleep(2000)
        OnUi(Sub()
                 Assert.Equal(1, RowsOf(main, wav))
                 main.Playlist.Rows.Clear()
                 ShowTab(1)
             End Sub)
    End Sub

    <Fact>
    Public Sub AnEventThatFailsLeavesTheOthersOfItsSecondToRun()
        Dim main As Frm_Main = Program()
        Dim wav As String = MakeWav(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".wav"), 2)
        Dim fireAt As Date = Now.AddSeconds(5)
        OnUi(Sub()
                 main.Playlist.Rows.Clear()
                 ClickOn(main.PictureBox4)
                 ' First by priority: a file deleted since, to be played at once, which fails.
                 For Each f As String In {wav & ".absent.wav", wav}
                     With EventsMngr
                         .BtNewEvent.PerformClick()
                         .dtpDay.Value = fireAt
                         .dtpHour.Value = fireAt
                         .nudPriority.Value = If(f = wav, 0, 1)
                         .chkPlayNow.Checked = f <> wav
                         .lbFiles.Items.Add(f)
                         .BtSave.PerformClick()
                     End With
                 Next
             End Sub)
        ' The wait also requires that IsAnEventRuning is False, so a failure that left the event
        ' flag set fails the test as well.
        Assert.True(WaitFor(Function() RowsOf(main, wav) = 1 AndAlso Not EventsManager.IsAnEventRuning, 10000), "The event after the failed one did not run, or the events did not end.")
        OnUi(Sub()
                 main.Playlist.Rows.Clear()
                 ShowTab(1)
             End Sub)
    End Sub

    <Fact>
    Public Sub AnEventFromBeforePrioritiesIsLoaded()
        Program()
        Dim id As String = Guid.NewGuid.ToString("N")
        OnUi(Sub()
                 ' A database from before priorities gets the column at start, empty in its rows.
                 Access.ParameterQuery("INSERT INTO mrm_events (IDEvent, Nom, `Once`, `Day`, `Hour`, `Type`, `Data`, ShowInEditor, Priority) " &
                                       "VALUES (?, 'Ancien', ?, ?, '10:0:0', 'ADD_FILES', ?, ?, NULL)", id, True, Today.AddDays(-1), "0" & Chr(11) & "0" & Chr(11) & "0" & Chr(11) & "0" & Chr(11) & vbTab, False)
                 ' Add loads the event from the database by its ID, and its name is read back to
                 ' show the NULL priority did not stop the load.
                 EventsManager.Add(id)
                 Assert.Equal("Ancien", EventsManager(id).Nom)
                 ' The event is removed again so it does not stay in the events manager for later
                 ' tests.
                 EventsManager.Remove(id)
             End Sub)
    End Sub

End Class
