' Lists categories from mrm_categories and, for the selected one, its rows from mrm_musiques, with
' a file count and total duration under the list. Selecting a category goes through
' MAJ_SelectedCategorie to MAJ_Musiques, which fills the music grid and then calls MAJ_TimeMusics;
' both re-read the search box on each call and build the same filter. Files come from the file
' dialog, a scanned folder or a drag and drop, and reach the per-file AddToMusicList. That method
' skips paths already in the category, reads tags and cue points through BASS and inserts one row.
' Rotation rules name a category as 'Add(name)', so renaming or deleting a category also rewrites
' or removes those rules. The reader field and the loop counters are fields reused across methods,
' and isAdding silences the selection handler while LoadCategories refills its grid.
Imports Un4seen.Bass
Imports MyRadiomatismeFinale.modPlaylist
Imports MyRadiomatismeFinale.modVars

Namespace MyRadiomatismeFinale
Public Class FormDatabase

    ''' <summary>
    ''' Ajoute la liste des catégories dans le panel prévu à cet effet.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadCategories()
        ' The grid is cleared first, so a reload never leaves stale rows beside fresh ones.
        dgv_categories.Rows.Clear()
        ' Rows.Add can raise SelectionChanged. With isAdding set, MAJ_SelectedCategorie returns at
        ' once for those events, and the music list is refreshed just once, after the loop.
        isAdding = True
        ' Access.ComplexQuery's result is used here as a data reader. Elsewhere in this form it
        ' serves as a success flag for INSERT, UPDATE and DELETE, and as a single value for COUNT
        ' and SUM.
        reader = Access.ComplexQuery("SELECT * FROM mrm_categories")
        If Not IsNothing(reader) Then
            While reader.Read
                dgv_categories.Rows.Add(reader.Item("IDCat"), _
                                    reader.Item("Nom"), _
                                    reader.Item("Couleur"))
                ' Couleur holds a packed ARGB integer. The -1 written by AddCategorie is
                ' 0xFFFFFFFF, which FromArgb turns into opaque white.
                dgv_categories.Rows(dgv_categories.Rows.Count - 1).DefaultCellStyle.BackColor = Color.FromArgb(CInt(reader.Item("Couleur")))
            End While
        End If
        isAdding = False
        ' With rows present, the current selection drives the music list. With none there is
        ' nothing to select, so the music grid is emptied by hand.
        If dgv_categories.Rows.Count > 0 Then
            MAJ_SelectedCategorie()
        Else
            dgv_musiques.Rows.Clear()
        End If
    End Sub


    ''' <summary>
    ''' Met à jour les musiques en fonction de la catégorie sélectionnée.
    ''' </summary>
    ''' <remarks></remarks>
    Dim al As ArrayList
    ''' <summary>
    ''' Set only while LoadCategories adds rows; see MAJ_SelectedCategorie.
    ''' </summary>
    Private isAdding As Boolean = False
    ''' <summary>
    ''' Reads the first selected category row: cell 0 is IDCat and cell 2 the ARGB colour. It
    ''' reloads that category's music with the wait display and paints the colour box to match.
    ''' </summary>
    Private Sub MAJ_SelectedCategorie()
        If isAdding Then Exit Sub
        ' Needs at least one selected row. Every caller either checks SelectedRows.Count or runs
        ' only after rows were loaded.
        Dim Row As DataGridViewRow = dgv_categories.SelectedRows.Item(0)
        MAJ_Musiques(CLng(Row.Cells(0).Value), True)
        Pb_CatBack.BackColor = Color.FromArgb(CInt(Row.Cells(2).Value))
        Row = Nothing
    End Sub

    Private Sub AddCategorie()
        Dim NewCat As String = InputBox("Entrez le nom de la catégorie à ajouter :")
        ' InputBox gives an empty string on Cancel. After Trim, an empty or blank entry equals
        ' Nothing in VB string comparison, so both cases leave the method.
        NewCat = NewCat.Trim
        If NewCat = Nothing Then Exit Sub

        ' These two names are refused before the database is touched.
        If NewCat = "MusicFromDatabase" Or NewCat = "JingleFromDatabase" Then
            MessageBox.Show("Ce nom est réservé pour le bon fonctionnement de My Radiomatisme." & vbCrLf & "Veuillez en choisir un autre.")
            Exit Sub
        End If

        If CategorieExists(NewCat) = False Then
            ' No IDCat is sent, and the colour starts at -1 (white).
            If Not Access.ComplexQuery("INSERT INTO mrm_categories (Nom, Couleur) VALUES ('" & Access.EscapeCharacters(NewCat) & "', -1)") Then
                MessageBox.Show("Une erreur est survenue lors de l'insertion de la catégorie." + vbCrLf + vbCrLf + Access.LastError)
            Else
                ' A full reload fetches the new row with the ID the database gave it.
                LoadCategories()
            End If
        Else
            MessageBox.Show("La catégorie """ + NewCat + """ existe déjà." + vbCrLf + "Veuillez choisir un autre nom.")
        End If
    End Sub

    ''' <summary>
    ''' Steps run in this order: confirm, delete the category's music, delete its rotation rules,
    ''' then delete the category itself. idRow is the grid index, and cell 0 (ID) and cell 1 (name)
    ''' are read from it at each step.
    ''' </summary>
    Private Sub RemoveCategorie(ByVal idRow As Integer)
        If MessageBox.Show("Etes-vous sûr de vouloir supprimer la catégorie """ & dgv_categories.Rows(idRow).Cells(1).Value & """ ?", _
                           "Avertissement", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then : Exit Sub : End If

        'Suppression de toutes les musiques de la catégorie
        Access.ComplexQuery("DELETE FROM mrm_musiques WHERE IDCategorie=" & dgv_categories.Rows(idRow).Cells(0).Value)
        ' The wait label text is reset here, once the music rows are gone.
        ShowPleaseWait(False, False)
        frm_main.LblPleaseWait.Text = "Veuillez patienter..."

        'Suppression des règles de rotations utilisant la catégorie.
        If Not Access.ComplexQuery("DELETE FROM mrm_rotation_rules WHERE Action = 'Add(" & Access.EscapeCharacters(dgv_categories.Rows(idRow).Cells(1).Value) & ")'") Then
            'Affichage de l'erreur et fin du script.
            MessageBox.Show("Erreur lors de la suppression des règles de rotation liées à la catégorie """ & dgv_categories.Rows(idRow).Cells(1).Value & """ :" & vbCrLf & Access.LastError)
            ' Leaving here keeps the category row in mrm_categories, but the music deleted just
            ' above stays deleted.
            Exit Sub
        Else
            'Affichage d'un message de réussite, la suppression finira quand même par s'exécuter.
            MessageBox.Show("Une ou plusieurs règles de rotations contenant la catégorie """ & dgv_categories.Rows(idRow).Cells(1).Value & """ ont été supprimées." & vbCrLf & "Pensez à vérifier l'intégrité de vos règles de rotation.")
        End If

        'Suppression de la catégorie
        If Not Access.ComplexQuery("DELETE FROM mrm_categories WHERE IDCat=" & dgv_categories.Rows(idRow).Cells(0).Value) Then
            ' On success the grid is rebuilt, so another row becomes selected and its music is
            ' loaded.
            MessageBox.Show("Une erreur est survenue lors de la suppression." + vbCrLf + vbCrLf + Access.LastError)
        Else
            LoadCategories()
        End If
    End Sub

    ''' <summary>
    ''' The rotation rules are renamed first, then the category, because rules refer to a category
    ''' by name, not by IDCat. For example, renaming "Pop" to "Hits" turns Action 'Add(Pop)' into
    ''' 'Add(Hits)'.
    ''' </summary>
    Private Sub RenameCategorie(ByVal idRow As Integer)
        Dim NewCat As String = InputBox("Entrez le nouveau nom pour cette catégorie :")
        NewCat = NewCat.Trim
        If NewCat = Nothing Then Exit Sub

        ' Entering the current name again counts as an existing category and is refused.
        If Not CategorieExists(NewCat) = True Then
            'Mise à jour des règles de rotation utilisant la catégorie.
            If Not Access.ComplexQuery("UPDATE mrm_rotation_rules SET `Action` = 'Add(" & Access.EscapeCharacters(NewCat) & ")' WHERE `Action` = 'Add(" & Access.EscapeCharacters(dgv_categories.Rows(idRow).Cells(1).Value) & ")'") Then
                'Affichage de l'erreur et fin du script.
                MessageBox.Show("Erreur lors de la mise à jour des règles de rotation liées à la catégorie """ & dgv_categories.Rows(idRow).Cells(1).Value & """ :" & vbCrLf & Access.LastError)
                ' The category name is left as it was when the rule update fails.
                Exit Sub
            End If

            If Not Access.ComplexQuery("UPDATE mrm_categories SET Nom='" & Access.EscapeCharacters(NewCat) & "' " & _
                                       "WHERE IDCat=" & dgv_categories.Rows(idRow).Cells(0).Value) Then
                MessageBox.Show("Une erreur est survenue lors du changement de nom." + vbCrLf + vbCrLf + Access.LastError)
            Else
                ' Only the grid cell is changed, without a reload, so the current selection and
                ' music list stay in place.
                dgv_categories.Rows(idRow).Cells(1).Value = NewCat
            End If
        Else
            MessageBox.Show("La catégorie existe déjà." + vbCrLf + "Veuillez choisir un autre nom.")
        End If
    End Sub

    ''' <summary>
    ''' The chosen colour is stored as its ToArgb integer. The category row, the colour box and the
    ''' matching rows of the main form's two lists are then repainted in place.
    ''' </summary>
    Private Sub ChangeColor(ByVal idRow As Integer)
        Dim cd As New ColorDialog
        cd.FullOpen = True
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not Access.ComplexQuery("UPDATE mrm_categories SET Couleur='" & cd.Color.ToArgb & "' " & _
                                       "WHERE IDCat=" & dgv_categories.Rows(idRow).Cells(0).Value) Then
                MessageBox.Show("Une erreur est survenue lors du changement de couleur." + vbCrLf + vbCrLf + Access.LastError)
            Else
                With dgv_categories.Rows(idRow)
                    .Cells(2).Value = cd.Color.ToArgb
                    .DefaultCellStyle.BackColor = cd.Color
                End With
                Pb_CatBack.BackColor = cd.Color


                ' Cell 17 of Playlist and PlayedFiles rows is compared with the category name, so
                ' rows of this category take the new colour without being reloaded.
                For i_mtm = 0 To frm_main.Playlist.Rows.Count - 1
                    If frm_main.Playlist.Rows(i_mtm).Cells(17).Value = dgv_categories.Rows(idRow).Cells(1).Value Then
                        frm_main.Playlist.Rows(i_mtm).DefaultCellStyle.BackColor = cd.Color
                    End If
                Next

                For i_mtm = 0 To frm_main.PlayedFiles.Rows.Count - 1
                    If frm_main.PlayedFiles.Rows(i_mtm).Cells(17).Value = dgv_categories.Rows(idRow).Cells(1).Value Then
                        frm_main.PlayedFiles.Rows(i_mtm).DefaultCellStyle.BackColor = cd.Color
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' True when the query finds at least one row with exactly this name. A Nothing reader counts
    ''' as not found.
    ''' </summary>
    Private Function CategorieExists(ByVal Categorie As String) As Boolean
        reader = Access.ComplexQuery("SELECT IDCat FROM mrm_categories WHERE Nom = '" + Access.EscapeCharacters(Categorie) + "'")
        If Not IsNothing(reader) Then
            If reader.HasRows = True Then
                Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' Met à jour les musiques en fonction de la catégorie sélectionnée.
    ''' </summary>
    ''' <remarks></remarks>
    Private reader As System.Data.OleDb.OleDbDataReader
    ''' <summary>
    ''' Clears the music grid, filters by idCat and the search box, and fills one grid row per
    ''' record. The 17 selected columns land in grid cells 0 to 16 in the same order, so cell 0 is
    ''' IDMus. Totals are refreshed at the end.
    ''' </summary>
    Private Sub MAJ_Musiques(ByVal idCat As Long, Optional ByVal showPWait As Boolean = True)
        dgv_musiques.Rows.Clear()
        If showPWait = True Then
            frm_main.LblPleaseWait.Text = "Veuillez patienter..."
            ShowPleaseWait(True, False)
        End If

        ' The search text is trimmed and lowercased. For "rock" the suffix becomes " AND(artiste
        ' LIKE '%rock%' OR titre LIKE ... OR genre LIKE '%rock%')".
        Dim ClauseWhere As String = txtSearch.Text.Trim.ToLower
        Dim ClauseSQL As String = Nothing
        If ClauseWhere <> Nothing Then
            ClauseWhere = Access.EscapeCharacters(ClauseWhere)
            ClauseSQL = " AND(" & _
                        "artiste LIKE '%" & ClauseWhere & "%' OR " & _
                        "titre LIKE '%" & ClauseWhere & "%' OR " & _
                        "album LIKE '%" & ClauseWhere & "%' OR " & _
                        "genre LIKE '%" & ClauseWhere & "%'" & _
                        ")"
        End If
        reader = Access.ComplexQuery("SELECT IDMus, Fichier, Artiste, Titre, Album, Année, Genre, Commentaire, isJingle, isLiner, ListLiner, StartTime, IntroEnd, MixPos, FadePos, EndPos, IDCategorie FROM mrm_musiques WHERE IDCategorie=" & idCat & ClauseSQL)
        If Not IsNothing(reader) Then
            If reader.HasRows = True Then
                With reader
                    While .Read
                        dgv_musiques.Rows.Add(.Item(0), _
                                             .Item(1), _
                                             .Item(2), _
                                             .Item(3), _
                                             .Item(4), _
                                             .Item(5), _
                                             .Item(6), _
                                             .Item(7), _
                                             .Item(8), _
                                             .Item(9), _
                                             .Item(10), _
                                             .Item(11), _
                                             .Item(12), _
                                             .Item(13), _
                                             .Item(14), _
                                             .Item(15), _
                                             .Item(16))
                    End While
                End With
            End If
        End If
        ShowPleaseWait(False, False)
        ' The totals use the same category and search filter as the grid, so the label matches the
        ' visible rows.
        MAJ_TimeMusics(idCat)
    End Sub
    ''' <summary>
    ''' Loop counters and scratch values kept as form fields. i_mtm is used both by MAJ_TimeMusics
    ''' and by the loops in ChangeColor.
    ''' </summary>
    Dim i_atml As Integer
    Dim i_tatml As Integer
    Dim i_dm As Integer
    Dim i_mtm As Integer
    Dim chan_mtm As Integer
    Dim i_mm As Integer
    Dim i_sch As Integer
    Dim temp As Long
    Dim i_mtm2 As Long
    Dim outKey As Long
    Dim o_mtm2 As Object
    Dim sec As Single
    Private Checked As Boolean = False
    Private thr As System.Threading.Thread
    Private ClickedRow As Integer
    Private ClickedCell As Integer
    ''' <summary>
    ''' Writes "n fichier(s), duration" for the category and search filter that MAJ_Musiques also
    ''' uses.
    ''' </summary>
    Private Sub MAJ_TimeMusics(ByVal idCat As Long)
        temp = 0
        Dim ClauseWhere As String = txtSearch.Text.Trim.ToLower
        Dim ClauseSQL As String = Nothing
        If ClauseWhere <> Nothing Then
            ClauseWhere = Access.EscapeCharacters(ClauseWhere)
            ClauseSQL = " AND(" & _
                        "artiste LIKE '%" & ClauseWhere & "%' OR " & _
                        "titre LIKE '%" & ClauseWhere & "%' OR " & _
                        "album LIKE '%" & ClauseWhere & "%' OR " & _
                        "genre LIKE '%" & ClauseWhere & "%'" & _
                        ")"
        End If
        ' The COUNT result is used directly as the number of files.
        i_mtm = Access.ComplexQuery("SELECT COUNT(idMus) AS nbFiles FROM mrm_musiques WHERE IDCategorie=" & idCat & ClauseSQL)

        ' Positions are byte offsets (see AddToMusicList), so this sums EndPos minus StartTime in
        ' bytes. With no matching rows SUM yields DBNull, which becomes 0.
        o_mtm2 = Access.ComplexQuery("SELECT SUM(endPos - startTime) AS avgTime FROM mrm_musiques WHERE IDCategorie=" & idCat & ClauseSQL)
        If IsDBNull(o_mtm2) = True Then
            i_mtm2 = 0
        Else
            i_mtm2 = CLng(o_mtm2)
        End If

        ' A stream of 44100 Hz, 2 channels and default flags (16-bit) exists only to turn bytes
        ' into seconds and is freed at once. In that format 176400 bytes make one second, so
        ' 1764000 bytes give 10 s.
        chan_mtm = Bass.BASS_StreamCreate(44100, 2, BASSFlag.BASS_DEFAULT, Nothing, IntPtr.Zero)
        sec = Bass.BASS_ChannelBytes2Seconds(chan_mtm, i_mtm2)
        Bass.BASS_StreamFree(chan_mtm)
        ' The plural "s" is added only above one, so 0 and 1 read "fichier".
        Lbl_InfosMusics.Text = i_mtm & " fichier" & IIf(i_mtm > 1, "s", "") & _
                               ", " & modPlaylist.SetFormat(sec, "HHMMSS")
    End Sub


    ''' <summary>
    ''' Goes through the paths and passes those with a supported extension to the per-file overload.
    ''' It then refreshes the music list once if asked, and reports how many files that overload
    ''' refused.
    ''' </summary>
    Private Sub AddToMusicList(ByVal Fichiers() As String, Optional ByVal MAJMusics As Boolean = True)
        ' Static, so clsAudio.GetFilter is read once, on the first call.
        Static Filter As String = clsAudio.GetFilter
        ' This static temp hides the field of the same name. It counts the files for which the
        ' per-file overload returned False.
        Static temp As Long
        ' LaunchScan passes Nothing when listing the folder failed, and that ends the method
        ' before the wait display is shown.
        If IsNothing(Fichiers) Then Exit Sub
        temp = 0
        i_tatml = Fichiers.Length
        frm_main.LblPleaseWait.Text = "Initialisation..."
        ShowPleaseWait(True, True)
        For i_atml = 0 To i_tatml - 1
            ' The flag is checked before each file. Once it is set, the remaining files are
            ' skipped, but the refresh and the report below still run.
            If mustStopLoopFlag = True Then
                Exit For
            End If
            Try
                frm_main.LblPleaseWait.Text = "Fichier " & i_atml + 1 & " sur " & i_tatml & "..."
                ' The extension, in any case, must be one of the filter's "*.ext" entries, so
                ' files without an extension do not pass.
                If (Filter & ";").ToUpper.Contains("*" & IO.Path.GetExtension(Fichiers(i_atml)).ToUpper & ";") = True Then
                    If AddToMusicList(Fichiers(i_atml), MAJMusics) = False Then
                        temp = temp + 1
                    End If
                End If
            Catch ex As Exception
                ' A file that raises an exception is logged and left out; the next files are
                ' still added.
                Logger.LogMessage("Erreur d'ajout d'un fichier (" & Fichiers(i_atml) & ") : " & vbCrLf & vbTab & ex.Message)
            End Try
        Next
        ' When MAJMusics is False (folder scan), the caller refreshes the list itself.
        If MAJMusics = True Then
            If dgv_categories.SelectedRows.Count > 0 Then MAJ_Musiques(dgv_categories.SelectedRows.Item(0).Cells(0).Value, True)
        End If
        If temp > 0 Then
            If temp = 1 Then
                MessageBox.Show("Un fichier est déjà présent dans la catégorie et n'a pas été ajouté.")
            Else
                MessageBox.Show(temp & " fichiers sont déjà présents dans la catégorie et n'ont pas été ajoutés.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds one file to the selected category. It returns False when that path is already there or
    ''' when the INSERT fails.
    ''' </summary>
    Private Function AddToMusicList(ByVal Fichier As String, Optional ByVal MAJMusics As Boolean = True) As Boolean
        Static channel As Integer
        Static tags As clsTags
        ' The duplicate check matches the exact path within the selected category only, so the
        ' same file may sit in several categories.
        If IIf(Access.ComplexQuery("SELECT COUNT(IDMus) FROM mrm_musiques WHERE IDCategorie = " & dgv_categories.SelectedRows.Item(0).Cells(0).Value & " AND Fichier = '" + Access.EscapeCharacters(Fichier) + "'") >= 1, True, False) = True Then
            Return False
        End If
        ' A decode-only channel is enough to read tags, cue points and length without playing the
        ' file.
        channel = clsAudio.LoadFile(Fichier, 0, 0, BASSFlag.BASS_STREAM_DECODE)
        tags = New clsTags(Fichier, channel)
        If MAJMusics = True Then frm_main.LblPleaseWait.Text = "Coupure des blancs..."
        ' Lets the form repaint the label before cue detection, which may take a while.
        Application.DoEvents()
        ' startP and endP are passed in here and then used as the start and end positions in the
        ' INSERT below.
        clsAudio.DetectCuePoints(channel, startP, endP)
        ' The total length in bytes, stored as EndPos.
        totP = Bass.BASS_ChannelGetLength(channel)
        ' Values set by the code: isJingle is True when the file lasts 10 s or less, StartTime is
        ' startP, IntroEnd is 0, MixPos is endP minus 0.8 s of bytes, FadePos is endP, EndPos is
        ' the full length, and FadeOut is 0.5. For 44.1 kHz 16-bit stereo, 0.8 s is 141120 bytes,
        ' so endP = 5000000 gives MixPos = 4858880.
        Dim added As Boolean = Access.ComplexQuery("INSERT INTO mrm_musiques (Fichier, Artiste, Titre, Album, Année, Genre, Commentaire, isJingle, isLiner, ListLiner, StartTime, IntroEnd, MixPos, FadePos, EndPos, FadeOut, IDCategorie, LastPlayed, inPlaylist) VALUES (" & _
                                   "'" + Access.EscapeCharacters(Fichier) + "', " & _
                                   "'" + Access.EscapeCharacters(tags.Artiste) + "', " & _
                                   "'" + Access.EscapeCharacters(tags.Titre) + "', " & _
                                   "'" + Access.EscapeCharacters(tags.Album) + "', " & _
                                   "'" + Access.EscapeCharacters(tags.Année) + "', " & _
                                   "'" + Access.EscapeCharacters(tags.Genre) + "', " & _
                                   "'', " & _
                                   IIf(Bass.BASS_ChannelBytes2Seconds(channel, totP) <= 10, True, False) & ", " & _
                                   False & ", " & _
                                   "'', " & _
                                   startP & ", " & _
                                   "0, " & _
                                   endP - Bass.BASS_ChannelSeconds2Bytes(channel, 0.8) & ", " & _
                                   endP & ", " & _
                                   totP & ", " & _
                                   "0.5, " & _
                                   dgv_categories.SelectedRows.Item(0).Cells(0).Value & ", " & _
                                   "0, " & _
                                   "" & False & _
                                   ")")
        If Not added Then
            Logger.LogMessage("Erreur d'ajout d'un fichier (" & Fichier & ") : " & vbCrLf & vbTab & Access.LastError)
        End If
        tags.Close(True)
        Return added
    End Function
    ''' <summary>
    ''' Adds an internet stream as one row. The address fills both Fichier and Artiste, all cue
    ''' positions are 0, and EndPos takes infStream.length. No duplicate check is made.
    ''' </summary>
    Private Function AddToMusicList(ByVal infStream As InternetStreamInformations, Optional ByVal MAJMusics As Boolean = True) As Boolean
        frm_main.LblPleaseWait.Text = "Initialisation..."
        ShowPleaseWait(True, True)
        ' The wait display shown above stays up. The button handler hides it after this returns.
        Dim added As Boolean = Access.ComplexQuery("INSERT INTO mrm_musiques (Fichier, Artiste, Titre, Album, Année, Genre, Commentaire, isJingle, isLiner, ListLiner, StartTime, IntroEnd, MixPos, FadePos, EndPos, FadeOut, IDCategorie, LastPlayed, inPlaylist) VALUES (" & _
                                   "'" + Access.EscapeCharacters(infStream.address) + "', " & _
                                   "'" + Access.EscapeCharacters(infStream.address) + "', " & _
                                   "'', " & _
                                   "'', " & _
                                   "'', " & _
                                   "'', " & _
                                   "'', " & _
                                   False & ", " & _
                                   False & ", " & _
                                   "'', " & _
                                   "0, " & _
                                   "0, " & _
                                   "0, " & _
                                   "0, " & _
                                   "" & infStream.length & ", " & _
                                   "0.5, " & _
                                   dgv_categories.SelectedRows.Item(0).Cells(0).Value & ", " & _
                                   "0, " & _
                                   "" & False & _
                                   ")")
        If Not added Then
            Logger.LogMessage("Erreur d'ajout d'un fichier (" & infStream.address & ") : " & vbCrLf & vbTab & Access.LastError)
        End If

        If MAJMusics = True Then
            If dgv_categories.SelectedRows.Count > 0 Then MAJ_Musiques(dgv_categories.SelectedRows.Item(0).Cells(0).Value, True)
        End If
        Return added
    End Function
    ''' <summary>
    ''' Each selected row is deleted from mrm_musiques by IDMus (cell 0), then removed from the
    ''' grid. Only the totals are recomputed; the grid is not reloaded.
    ''' </summary>
    Private Sub Delete_Musics(ByVal List As DataGridViewSelectedRowCollection)
        For i_dm = 0 To List.Count - 1
            Access.ComplexQuery("DELETE FROM mrm_musiques WHERE IDMus=" & List.Item(i_dm).Cells(0).Value)
            dgv_musiques.Rows.Remove(List.Item(i_dm))
        Next

        MAJ_TimeMusics(dgv_categories.SelectedRows.Item(0).Cells(0).Value)
    End Sub
    ''' <summary>
    ''' Asks whether to include subfolders: Yes scans recursively, No scans only the top folder,
    ''' Cancel does nothing. It then adds the files with no per-file refresh and reloads the list
    ''' once at the end.
    ''' </summary>
    Private Sub LaunchScan(ByVal directory As String)

        Dim rep As Windows.Forms.DialogResult = MessageBox.Show("Voulez-vous scanner les sous-dossiers du répertoire sélectionné ?", "Scan d'un dossier", MessageBoxButtons.YesNoCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        If rep = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Cleared before the loop so that a stop request from an earlier run does not cut this
        ' scan short.
        mustStopLoopFlag = False
        frm_main.FreezeTabs(BDD, False)
        frm_main.LblPleaseWait.Text = "Récupération des fichiers..."
        ShowPleaseWait(True, True)
        Application.DoEvents()

        ' The "*" pattern takes every file, and AddToMusicList filters by extension. When GetFiles
        ' fails (a protected subfolder), the error is shown and no file is added.
        Dim Fichiers As String() = Nothing
        Try
            Fichiers = IO.Directory.GetFiles(directory, "*", IIf(rep = Windows.Forms.DialogResult.Yes, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly))
        Catch ex As Exception
            MessageBox.Show("Impossible de parcourir le dossier :" & vbCrLf & ex.Message)
        End Try
        ' MAJMusics False avoids a grid reload after every file. The single reload happens below.
        AddToMusicList(Fichiers, False)

        ' The wait display is removed, the tabs unfrozen and the list reloaded only while the main
        ' form is visible.
        If frm_main.Visible = True Then
            ShowPleaseWait(False, False)
            frm_main.FreezeTabs(BDD, True)

            MAJ_Musiques(dgv_categories.SelectedRows.Item(0).Cells(0).Value, True)
            GC.Collect()
        End If
    End Sub


    ''' <summary>
    ''' The parameter is not read. MAJ_Musiques takes the search text from the form's own text box.
    ''' Errors, such as having no selected category, are ignored, and no wait display is shown while
    ''' typing.
    ''' </summary>
    Private Sub SearchForFiles(ByVal txtSearch As Object)
        Try
            MAJ_Musiques(dgv_categories.SelectedRows.Item(0).Cells(0).Value, False)
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Draws a two-pixel black border along the panel's right edge.
    ''' </summary>
    Private Sub PanelCategories_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelCategories.Paint
        e.Graphics.DrawLine(Pens.Black, sender.Width - 1, 0, sender.Width - 1, sender.Height - 1)
        e.Graphics.DrawLine(Pens.Black, sender.Width - 2, 0, sender.Width - 2, sender.Height - 1)
    End Sub


    Private Sub FormDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCategories()
        PanelMusiques.Focus()
        ' This shared property turns off the WinForms check on control access from other threads
        ' for the whole application.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    Private Sub BtAddCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAddCat.Click
        AddCategorie()
    End Sub

    Private Sub BtDelCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDelCat.Click
        ' The delete, rename and colour buttons all act on the first selected category and do
        ' nothing when none is selected.
        If dgv_categories.SelectedRows.Count = 0 Then : Exit Sub : End If
        RemoveCategorie(dgv_categories.SelectedRows.Item(0).Index)
    End Sub

    Private Sub BtRenCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRenCat.Click
        If dgv_categories.SelectedRows.Count = 0 Then : Exit Sub : End If
        RenameCategorie(dgv_categories.SelectedRows.Item(0).Index)
    End Sub

    Private Sub Pb_CatBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pb_CatBack.Click
        If dgv_categories.SelectedRows.Count = 0 Then : Exit Sub : End If
        ChangeColor(dgv_categories.SelectedRows.Item(0).Index)
    End Sub

    Private Sub CategorieSelected_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_categories.SelectionChanged
        If dgv_categories.SelectedRows.Count = 0 Then : Exit Sub : End If
        ' A selected row with a negative index is not a real row, so it is ignored.
        If dgv_categories.SelectedRows.Item(0).Index < 0 Then Exit Sub
        MAJ_SelectedCategorie()
    End Sub


    Private Sub BtAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAddFile.Click
        If dgv_categories.SelectedRows.Count = 0 Then
            MessageBox.Show("Vous devez sélectionner une catégorie dans" & vbCrLf & "la liste de gauche avant d'ajouter des titres.")
            Exit Sub
        End If

        ' The dialog's filter uses the same extension list that AddToMusicList checks.
        ofd.Filter = "Fichiers audios supportés|" & clsAudio.GetFilter()
        ofd.Multiselect = True
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AddToMusicList(ofd.FileNames, True)
        End If
    End Sub

    Private Sub BtDelMusic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDelMusic.Click
        If dgv_musiques.SelectedRows.Count = 0 Then Exit Sub

        Delete_Musics(dgv_musiques.SelectedRows)
    End Sub

    Private Sub BtAddDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAddDirectory.Click
        If dgv_categories.SelectedRows.Count = 0 Then
            MessageBox.Show("Vous devez sélectionner une catégorie dans" & vbCrLf & "la liste de gauche avant d'ajouter des titres.")
            Exit Sub
        End If

        fbd.Description = "Sélectionnez le dossier à scanner"
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LaunchScan(fbd.SelectedPath)
        End If
    End Sub

    Private Sub BtAddFlux_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAddFlux.Click
        If dgv_categories.SelectedRows.Count = 0 Then
            MessageBox.Show("Vous devez sélectionner une catégorie dans" & vbCrLf & "la liste de gauche avant d'ajouter des titres.")
            Exit Sub
        End If

        ' Cancelling the dialog adds nothing, but the wait display is still hidden below.
        If frm_AddFlux.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim Infos As InternetStreamInformations
            Infos = Nothing
            Infos.address = frm_AddFlux.TextBox1.Text.Trim
            ' When no duration is set, -1 is stored as the stream's EndPos.
            Infos.length = IIf(frm_AddFlux.Durée = Nothing, -1, frm_AddFlux.Durée)

            AddToMusicList(Infos, True)
        End If
        ' Hides the wait display that the stream overload of AddToMusicList left shown.
        ShowPleaseWait(False, False)
    End Sub

    Private Sub BtEditFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtEditFiles.Click
        If dgv_musiques.SelectedRows.Count = 0 Then
            MessageBox.Show("Vous devez sélectionner au moins un titre dans la liste" & vbCrLf & "ci-dessous avant de pouvoir lancer l'editeur de fichiers.")
            Exit Sub
        End If
        ' The form and the other modules are hidden before the file editor opens on the selected
        ' rows.
        Me.Hide()
        HideAllModules()
        Start_FileEditor(dgv_musiques.SelectedRows, 1, False)
    End Sub
    Private Sub dgv_musiques_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_musiques.CellDoubleClick
        If dgv_musiques.SelectedRows.Count = 0 Then
            MessageBox.Show("Vous devez sélectionner au moins un titre dans la liste" & vbCrLf & "ci-dessous avant de pouvoir lancer l'editeur de fichiers.")
            Exit Sub
        End If
        Me.Hide()
        HideAllModules()
        Start_FileEditor(dgv_musiques.SelectedRows, 1, False)
    End Sub


    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            ' sender.Text is passed, but the filtering reads the text box directly. Any error is
            ' dropped so that typing is never interrupted.
            SearchForFiles(sender.Text)
        Catch
        End Try
    End Sub

    Private Sub dgv_musiques_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv_musiques.DragOver
        ' Drops are accepted only while a category is selected, because every insert reads its
        ' IDCat from that selection.
        If dgv_categories.SelectedRows.Count >= 1 Then e.Effect = DragDropEffects.Copy Else e.Effect = DragDropEffects.None
    End Sub
    ''' <summary>
    ''' Dropped folders go through LaunchScan, which asks about subfolders for each folder. Dropped
    ''' files are added one at a time after the extension check, and the list is reloaded once at
    ''' the end.
    ''' </summary>
    Private Sub dgv_musiques_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv_musiques.DragDrop
        Dim Files_D() As String = e.Data.GetData(DataFormats.FileDrop)
        For i As Integer = 0 To Files_D.GetUpperBound(0)
            If IO.Directory.Exists(Files_D(i)) = True Then
                LaunchScan(Files_D(i))
            ElseIf IO.File.Exists(Files_D(i)) = True Then
                If clsAudio.VerifyExtension(Files_D(i)) = True Then
                    ' The returned flag is not counted here, so duplicates dropped this way are
                    ' skipped without a message.
                    AddToMusicList(Files_D(i), True)
                End If
            End If
        Next
        MAJ_Musiques(dgv_categories.SelectedRows.Item(0).Cells(0).Value, True)
        Files_D = Nothing
    End Sub
End Class
End Namespace
