Imports System.Diagnostics
Imports System.Threading
Imports System.Threading.Tasks

''' <summary>
''' Issue 5: filling the playlist and the music database (files, folders, streams, editing), through
''' the program's buttons and dialogs as the user drives them.
''' </summary>
Public Class PlaylistDatabaseTests

    ''' <summary>Bytes per second of the 16-bit stereo 44.1 kHz test files.</summary>
    Private Const Bps As Long = 176400

    Public Sub New()
        Silence()
    End Sub

    ''' <summary>
    ''' A unique folder per test lets Waiting pick out this test's rows by path prefix, even if
    ''' other rows are in the playlist.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "mrm-h5-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>1 s of silence, 3 s of sine, 1 s of silence, with artist and title tags.</summary>
    Private Shared Function Tagged(ByVal folder As String, ByVal name As String) As String
        ' The arguments give 3 seconds of sine at amplitude 0.5 with 1 second of silence on each
        ' side. The file is therefore 5 s long, or 5 × Bps = 882000 bytes of audio.
        Dim path As String = MakeWav(IO.Path.Combine(folder, name & ".wav"), 3, 0.5, 1)
        ' TagLib writes the artist and title into the file, and the tests read them back from the
        ' grid columns.
        Using f As TagLib.File = TagLib.File.Create(path)
            f.Tag.Performers = {"Artiste " & name}
            f.Tag.Title = "Titre " & name
            f.Save()
        End Using
        Return path
    End Function

    ''' <summary>
    ''' Acts, on the UI thread, on each of the next modal windows the program opens, in order (a
    ''' dialog, an InputBox, a MessageBox). Start it before the click that opens them.
    ''' </summary>
    Friend Shared Function Answer(ByVal ParamArray acts As Action(Of Form)()) As Task
        ' A background task handles each action in turn. For each one it polls every 100 ms, for
        ' up to 20 seconds, for a visible modal form other than the last one handled. The action
        ' then runs on the UI thread. If no window appears in time, that action is skipped and the
        ' task goes on to the next one.
        Dim main As Frm_Main = Program()
        Return Task.Run(Sub()
                            Dim last As Form = Nothing
                            For Each act As Action(Of Form) In acts
                                Dim done As Boolean = False
                                Dim sw As Stopwatch = Stopwatch.StartNew()
                                Do Until done OrElse sw.ElapsedMilliseconds > 20000
                                    Thread.Sleep(100)
                                    Dim found As Form = Nothing
                                    ' Skipping last keeps the same window from being handled twice
                                    ' while it is still closing.
                                    main.Invoke(Sub() found = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot last AndAlso f.Modal AndAlso f.Visible))
                                    If found IsNot Nothing Then
                                        ' Let the window finish opening (Mono's file dialog fills its lists) before answering.
                                        Thread.Sleep(500)
                                        main.Invoke(Sub() act(found))
                                        last = found : done = True
                                    End If
                                Loop
                            Next
                        End Sub)
    End Function

    ''' <summary>Picks files in the open-file dialog: typed in its file name box, then "Open".</summary>
    Private Shared Sub PickFiles(ByVal f As Form, ByVal ParamArray files() As String)
        ' Only an editable box of exactly type ComboBox is used, not a subclass. The paths are
        ' quoted and joined with spaces, for example "a.wav" "b.wav".
        f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = String.Join(" ", files.Select(Function(p) """" & p & """"))
        Click(f, "Open")
    End Sub

    Private Shared Sub Click(ByVal f As Form, ByVal text As String)
        ' First throws when no button has this exact text, which fails the action.
        f.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub

    Private Shared Sub Drop(ByVal c As Control, ByVal ParamArray paths() As String)
        ' Raises the drop handler directly, with a FileDrop data object that carries the paths, as
        ' a drag from the file manager would.
        Raise(c, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    Private Shared Function Count(ByVal sql As String, ByVal ParamArray values() As Object) As Long
        Return CLng(Access.ParameterQuery(sql, values))
    End Function

    ''' <summary>The playlist's rows whose file is in the folder, in order.</summary>
    Private Shared Function Waiting(ByVal folder As String) As List(Of DataGridViewRow)
        ' Column 2 holds the file path. Rows are kept in playlist order.
        Return Program().Playlist.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(2).Value).StartsWith(folder)).ToList()
    End Function

    ''' <summary>Opens Modules > "Base de données" and adds a category through its InputBox.</summary>
    Private Shared Function OpenDatabaseWithNewCategory() As FormDatabase
        Dim main As Frm_Main = Program()
        ' The first 8 characters of a GUID give each run its own category name.
        Dim name As String = "Catégorie " & Guid.NewGuid.ToString("N").Substring(0, 8)
        ClickOn(main.PictureBox1)
        ' Answer starts before the click, because PerformClick inside OnUi does not return until
        ' the modal InputBox is closed.
        Dim answered As Task = Answer(Sub(f)
                                          f.Controls.OfType(Of TextBox).First().Text = name
                                          Click(f, "OK")
                                      End Sub)
        OnUi(Sub() BDD.BtAddCat.PerformClick())
        answered.Wait()
        OnUi(Sub()
                 ' The new category is selected, so files added afterwards go into it and the grid
                 ' starts empty.
                 Dim row As DataGridViewRow = BDD.dgv_categories.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = name)
                 BDD.dgv_categories.ClearSelection()
                 row.Selected = True
             End Sub)
        Return BDD
    End Function

    <Fact>
    Public Sub FilesPickedWithTheFileButtonBecomeRowsWithTheirTagsAndLength()
        Dim main As Frm_Main = Program()
        Dim folder As String = NewFolder()
        Dim a As String = Tagged(folder, "A"), b As String = Tagged(folder, "B")
        OnUi(Sub()
                 ShowTab(1)
                 main.Playlist.Rows.Clear()
             End Sub)
        ' The answer is waited for only after the click, which opens the file dialog.
        Dim answered As Task = Answer(Sub(f) PickFiles(f, a, b))
        OnUi(Sub() main.Button_AddFiles.PerformClick())
        answered.Wait()
        ' The button being enabled again is taken as the sign that adding has finished and every
        ' row is complete.
        Assert.True(WaitFor(Function() Waiting(folder).Count = 2 AndAlso main.Button_AddFiles.Enabled))
        OnUi(Sub()
                 For Each r As DataGridViewRow In Waiting(folder)
                     Dim name As String = IO.Path.GetFileNameWithoutExtension(CStr(r.Cells(2).Value))
                     Assert.Equal("Artiste " & name, r.Cells(3).Value)
                     Assert.Equal("Titre " & name, r.Cells(4).Value)
                     ' 5 × Bps = 882000 bytes is the full file with both seconds of silence.
                     Assert.Equal(5 * Bps, CLng(r.Cells(16).Value))
                     ' The second of silence on each side is trimmed: the cue in and the end fall on the sound.
                     Assert.InRange(CLng(r.Cells(12).Value), Bps - 20000, Bps)
                     ' The end must fall near the end of the sine at 4 s, which is 705600 bytes,
                     ' within 20000 bytes either way.
                     Assert.InRange(CLng(r.Cells(15).Value), 4 * Bps - 20000, 4 * Bps + 20000)
                 Next
                 ' MakeListDelegate fills the length, category and duration columns as the button does
                 MakeListDelegate(a)
                 Dim picked As DataGridViewRow = Waiting(folder)(0), made As DataGridViewRow = Waiting(folder).Last()
                 Assert.Equal({picked.Cells(16).Value, picked.Cells(17).Value, picked.Cells(18).Value}, {made.Cells(16).Value, made.Cells(17).Value, made.Cells(18).Value})
             End Sub)
    End Sub

    <Fact>
    Public Sub AStreamWithAnEmptyAddressIsRefusedAndOneWithAnAddressPlaysUntilCut()
        Dim main As Frm_Main = Program()
        Dim folder As String = NewFolder()
        ' The folder name makes the address unique to this run, so the row can be found by its
        ' path.
        Dim address As String = "http://127.0.0.1:9/" & IO.Path.GetFileName(folder)
        Dim refused As Boolean
        OnUi(Sub()
                 ShowTab(1)
                 main.Playlist.Rows.Clear()
                 ' A file analysed just before must leave no cue points on the stream.
                 Drop(main.Playlist, Tagged(folder, "A"))
             End Sub)
        Dim answered As Task = Answer(Sub(f)
                                          Dim flux As Frm_AddFlux = DirectCast(f, Frm_AddFlux)
                                          ' An address that is only a space must be refused, so
                                          ' the dialog stays open. A real address and a zero time
                                          ' of day are then entered and accepted.
                                          flux.TextBox1.Text = " "
                                          flux.BtOK.PerformClick()
                                          refused = flux.DialogResult <> Windows.Forms.DialogResult.OK
                                          flux.TextBox1.Text = address
                                          flux.DtpDurée.Value = Date.Today
                                          flux.BtOK.PerformClick()
                                      End Sub)
        OnUi(Sub() main.Button_AddFlux.PerformClick())
        answered.Wait()
        Assert.True(refused)
        Assert.True(WaitFor(Function() main.Playlist.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(2).Value) = address)))
        OnUi(Sub()
                 Dim row As DataGridViewRow = main.Playlist.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value) = address)
                 ' A zero duration gives the "until cut" label, a length of -1, a cue in of 0 and
                 ' a mix point of -1. These values show that nothing was carried over from the
                 ' file dropped earlier.
                 Assert.Equal("Jusqu'à coupure", row.Cells(18).Value)
                 Assert.Equal(-1L, CLng(row.Cells(16).Value))
                 Assert.Equal(0L, CLng(row.Cells(12).Value))
                 Assert.Equal(-1L, CLng(row.Cells(14).Value))
             End Sub)
    End Sub

    <Fact>
    Public Sub FilesDroppedOnThePlaylistAreAddedAndOthersLeftOut()
        Dim main As Frm_Main = Program()
        Dim folder As String = NewFolder()
        Dim text As String = IO.Path.Combine(folder, "notes.txt")
        IO.File.WriteAllText(text, "pas de l'audio")
        OnUi(Sub()
                 ShowTab(1)
                 main.Playlist.Rows.Clear()
                 ' One tagged WAV and one text file are dropped together, and only the WAV may
                 ' become a row.
                 Drop(main.Playlist, Tagged(folder, "A"), text)
             End Sub)
        Assert.True(WaitFor(Function() Waiting(folder).Count = 1))
        OnUi(Sub() Assert.Equal("Titre A", Waiting(folder)(0).Cells(4).Value))
    End Sub

    <Fact>
    Public Sub RowsMoveShowTheirStartTimesAndTheDeleteKeyRemovesThem()
        Dim main As Frm_Main = Program()
        Dim folder As String = NewFolder()
        OnUi(Sub()
                 ShowTab(1)
                 main.Playlist.Rows.Clear()
                 Drop(main.Playlist, Tagged(folder, "A"), Tagged(folder, "B"), Tagged(folder, "C"))
                 Dim rows As List(Of DataGridViewRow) = Waiting(folder)
                 ' last is moved up one place with the button, so it ends just before the row that
                 ' preceded it.
                 Dim last As DataGridViewRow = rows(rows.Count - 1), before As DataGridViewRow = rows(rows.Count - 2)
                 main.Playlist.ClearSelection()
                 last.Selected = True
                 main.Button_Upper.PerformClick()
                 rows = Waiting(folder)
                 ' After the move, before follows last, and it starts about 3 seconds later, at
                 ' last's mix point. The test accepts 2 to 4 seconds.
                 Assert.Same(last, rows(rows.Count - 2))
                 ' Each row starts when the one before it reaches its mix point (column 14, here 3 s).
                 Assert.InRange((TimeSpan.Parse(CStr(before.Cells(0).Value)) - TimeSpan.Parse(CStr(last.Cells(0).Value))).TotalSeconds, 2, 4)
                 ' last is still selected, so the Delete key removes that row.
                 Raise(main.Playlist, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                 Assert.DoesNotContain(last, Waiting(folder))
             End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickingARowPlaysItAtOnce()
        Dim main As Frm_Main = Program()
        Dim folder As String = NewFolder()
        OnUi(Sub()
                 ShowTab(1)
                 main.Playlist.Rows.Clear()
                 Drop(main.Playlist, Tagged(folder, "A"), Tagged(folder, "B"))
                 Dim row As DataGridViewRow = Waiting(folder).Last()
                 ' Play on double click is switched on only for this click and switched off again
                 ' before the asserts.
                 main.cbPlaylistLaunchOnDblClick.Checked = True
                 main.Playlist.ClearSelection()
                 row.Selected = True
                 ' A double click on column 3 of the row must start that row on the current
                 ' channel at once. The channel is then stopped.
                 Raise(main.Playlist, "OnCellDoubleClick", New DataGridViewCellEventArgs(3, row.Index))
                 main.cbPlaylistLaunchOnDblClick.Checked = False
                 Assert.Same(row, clsAudio.Track(clsAudio.CurrentChannel).Row)
                 clsAudio.Stopper(clsAudio.Track(clsAudio.CurrentChannel).Channel)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheColumnMenuHidesAndShowsAPlaylistColumn()
        Dim main As Frm_Main = Program()
        OnUi(Sub()
                 ' The menu item whose Tag is 5 toggles column 5. Two clicks must hide it and then
                 ' show it again.
                 Dim item As ToolStripMenuItem = main.cmsPlaylistColumns.Items.OfType(Of ToolStripMenuItem).First(Function(i) CInt(i.Tag) = 5)
                 item.PerformClick()
                 Assert.False(main.Playlist.Columns(5).Visible)
                 item.PerformClick()
                 Assert.True(main.Playlist.Columns(5).Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub AReservedCategoryNameIsRefused()
        Dim db As FormDatabase = OpenDatabaseWithNewCategory()
        Dim answered As Task = Answer(Sub(f)
                                          ' The name is one the program refuses. The second action
                                          ' closes the message that follows with OK.
                                          f.Controls.OfType(Of TextBox).First().Text = "JingleFromDatabase"
                                          Click(f, "OK")
                                      End Sub,
                                      Sub(f) f.DialogResult = Windows.Forms.DialogResult.OK)
        OnUi(Sub() db.BtAddCat.PerformClick())
        answered.Wait()
        ' No category with the refused name may exist in the table afterwards.
        Assert.Equal(0L, Count("SELECT COUNT(IDCat) FROM mrm_categories WHERE Nom = ?", "JingleFromDatabase"))
    End Sub

    <Fact>
    Public Sub FilesAddedToTheDatabaseGetARowEachWithTagsAndLength()
        Dim db As FormDatabase = OpenDatabaseWithNewCategory()
        Dim folder As String = NewFolder()
        Dim a As String = Tagged(folder, "A"), b As String = Tagged(folder, "B")
        ' A file that cannot be read is left out, and the files after it are still added.
        Dim broken As String = IO.Path.Combine(folder, "0 illisible.wav")
        IO.File.WriteAllText(broken, "pas de l'audio")
        Dim answered As Task = Answer(Sub(f) PickFiles(f, broken, a, b))
        OnUi(Sub() db.BtAddFile.PerformClick())
        answered.Wait()
        Assert.Equal(2L, Count("SELECT COUNT(IDMus) FROM mrm_musiques WHERE Fichier = ? OR Fichier = ?", a, b))
        OnUi(Sub()
                 ' The category is new, so the grid holds only the two files that were added.
                 Assert.Equal(2, db.dgv_musiques.Rows.Count)
                 For Each r As DataGridViewRow In db.dgv_musiques.Rows
                     ' Column 1 holds the path and column 2 the artist read from its tag.
                     Assert.Equal("Artiste " & IO.Path.GetFileNameWithoutExtension(CStr(r.Cells(1).Value)), r.Cells(2).Value)
                     Assert.Equal(5 * Bps, CLng(r.Cells(15).Value))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub AFolderScanAddsTheAudioFilesInItAndLeavesOtherFilesOut()
        Dim db As FormDatabase = OpenDatabaseWithNewCategory()
        Dim folder As String = NewFolder()
        Tagged(folder, "A")
        Tagged(folder, "B")
        IO.File.WriteAllText(IO.Path.Combine(folder, "notes.txt"), "pas de l'audio")
        IO.File.WriteAllText(IO.Path.Combine(folder, "LISEZMOI"), "pas de l'audio")
        ' D.Wav has an upper-case extension and must still be accepted. The expected 3 files are
        ' A, B and D.
        IO.File.Move(Tagged(folder, "D"), IO.Path.Combine(folder, "D.Wav"))
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "sous-dossier"))
        Tagged(IO.Path.Combine(folder, "sous-dossier"), "C")
        ' The dialog's path is set before the click, so OK only has to accept it.
        fbd.SelectedPath = folder
        ' The folder dialog, then "No" to the question about subfolders.
        Dim answered As Task = Answer(Sub(f) Click(f, "OK"),
                                      Sub(f) f.DialogResult = Windows.Forms.DialogResult.No)
        OnUi(Sub() db.BtAddDirectory.PerformClick())
        answered.Wait()
        ' The LIKE prefix would also match files in the subfolder, so a count of 3 shows that C
        ' was skipped after "No".
        Assert.Equal(3L, Count("SELECT COUNT(IDMus) FROM mrm_musiques WHERE Fichier LIKE ?", folder & "%"))
        Assert.Equal(0L, Count("SELECT COUNT(IDMus) FROM mrm_musiques WHERE Fichier LIKE ? OR Fichier LIKE ?", "%notes.txt", "%LISEZMOI"))
    End Sub

    <Fact>
    Public Sub CuePointsSetInTheFileEditorAreSavedToTheTrack()
        Dim db As FormDatabase = OpenDatabaseWithNewCategory()
        Dim a As String = Tagged(NewFolder(), "A")
        ' Dropping the file on the music grid adds it to the selected new category, so row 0 below
        ' is that file.
        OnUi(Sub() Drop(db.dgv_musiques, a))
        OnUi(Sub()
                 db.dgv_musiques.Rows(0).Selected = True
                 db.BtEditFiles.PerformClick()
             End Sub)
        ' The editor opens after the click, so the test waits until it exists and is visible.
        Assert.True(WaitFor(Function() FEditor IsNot Nothing AndAlso FEditor.Visible))
        OnUi(Sub()
                 FEditor.ListFiles.Rows(0).Selected = True
                 ' The values here give positions in the test's expected values: mix 2 with 50 is
                 ' stored as 2.5 × Bps = 441000, and end 3 with 0 as 3 × Bps = 529200.
                 FEditor.mix_seconde.Value = 2
                 FEditor.mix_milliseconde.Value = 50
                 FEditor.fin_seconde.Value = 3
                 FEditor.fin_milliseconde.Value = 0
                 FEditor.Button1.PerformClick()
             End Sub)
        ' The reader is late-bound through Object. It is read once and closed after the two
        ' positions are compared.
        Dim reader As Object = Access.ParameterQuery("SELECT MixPos, EndPos FROM mrm_musiques WHERE Fichier = ?", a)
        Assert.True(reader.Read())
        Assert.Equal(CLng(2.5 * Bps), CLng(reader(0)))
        Assert.Equal(3 * Bps, CLng(reader(1)))
        reader.Close()
    End Sub

End Class
