Imports System.Threading
Imports Un4seen.Bass
Imports System.Data.OleDb

Namespace MyRadiomatismeFinale
Module modPlaylist

    ''' <summary>
    ''' Pairs a stream address with a length held as a Long.
    ''' </summary>
    Public Structure InternetStreamInformations

        Public address As String
        Public length As Long

    End Structure
    ''' <summary>
    ''' Its signature matches the first four parameters of the single-file Add_To_List, so that
    ''' routine can be called through it.
    ''' </summary>
    Public Delegate Sub AddFluxToPlaylistDelegate(ByVal Fichier As String, ByVal ShowStatus As Boolean, ByVal List As DataGridView, ByVal Durée As Long)
    Dim Thr As Thread
    Dim al As ArrayList
    Dim reader As OleDbDataReader
    'Utilisés pour… (Ne se rapppellent plus)
    Private i, j As Integer
    ''' <summary>
    ''' Tag reader for the local file being added; Add_To_List creates it, reads it and closes it
    ''' within the same call.
    ''' </summary>
    Private tags As clsTags
    ''' <summary>
    ''' BASS handle of the channel under inspection; for a stream it is clsAudio.ChanForOperations,
    ''' which the adding code does not free.
    ''' </summary>
    Private Chan As Integer
    ''' <summary>
    ''' Byte value; it is not read anywhere in this module.
    ''' </summary>
    Private d As Long

    '-------------------------------------------------
    '------- Variables auxiliaires déclarées à -------
    '------- la suite de plus gros débuts de code ---
    Private strForSetFormat As String
    ''' <summary>
    ''' Written by MajDiffInfos from cell 16 of the current track's row.
    ''' </summary>
    Private strCategorie As String
    '-------------------------------------------------
    Public startP, endP, totP As Long
    ''' <summary>
    ''' -1 means no tab has been highlighted yet; MakeNotHover matches no tab for it and changes
    ''' nothing.
    ''' </summary>
    Public lastSelectedTab As Short = -1

    ''' <summary>
    ''' Signatures for calling the single-file add routines through a delegate.
    ''' </summary>
    Public Delegate Sub AddToPlaylistDelegate(ByVal Fichier As String, ByVal ShowStatus As Boolean)
    Public Delegate Sub AddToMusicListDelegate(ByVal Fichier As String, ByVal MAJMusics As Boolean)
    '------------------------------------------------------------------------------------------------------------------------------------
    '---------------------------------------------------------- SUBS ET FONCTIONS -------------------------------------------------------
    '------------------------------------------------------------------------------------------------------------------------------------

    Sub MakeListDelegate(ByVal Fichier As String)

        ' Builds one row for Fichier and appends it to the main playlist without any status
        ' handling. Unlike Add_To_List, cell 14 gets endP itself, and both cells 15 and 16 get the
        ' full channel length. Any exception is swallowed, so a failing file simply adds no row.
        Try

            Chan = clsAudio.LoadFile(Fichier, 0, 0, BASSFlag.BASS_STREAM_DECODE)
            tags = New clsTags(Fichier, Chan)
            Frm_Main.LblPleaseWait.Text = "Coupure des blancs..."
            Application.DoEvents()
            If Not Fichier.StartsWith("http://") Then clsAudio.DetectCuePoints(Chan, startP, endP)
            cells(0) = "00:00:00" 'Initialisation du paramètre durée
            cells(1) = -1
            cells(2) = Fichier
            cells(3) = tags.Artiste
            cells(4) = tags.Titre
            cells(5) = tags.Album
            cells(6) = tags.Année
            cells(7) = tags.Genre
            cells(8) = ""
            cells(9) = False
            cells(10) = False
            cells(11) = ""
            cells(12) = startP
            cells(13) = 0
            cells(14) = endP
            ' Cells 15 and 16 both receive the channel's full length in bytes.
            cells(15) = Bass.BASS_ChannelGetLength(Chan)
            cells(16) = Bass.BASS_ChannelGetLength(Chan)
            cells(17) = "<Aucune>"
            ' The shown duration is endP converted through this channel's own rate, so it ends at
            ' the detected end point rather than the file end.
            cells(18) = SetFormat(endP, Chan)
            ' The tag reader and the decode stream are released before the row is added; the row
            ' keeps only the copied values.
            tags.Close(True)
            Bass.BASS_StreamFree(Chan)
            Frm_Main.Playlist.Rows.Add(cells)

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Permet d'ajouter un fichier local à la playlist, en intégrant toutes les
    ''' informations des tags du fichier, en ayant au préalable coupé les blancs
    ''' </summary>
    ''' <param name="Fichier">Fichier à ajouter</param>
    ''' <param name="ShowStatus">Afficher ou non le message de traitement à l'utilisateur</param>
    ''' <param name="List">Liste dans laquelle ajouter le fichier. Laisser vide si c'est la playlist</param>
    ''' <param name="Durée">La durée pour laquelle doit jouer le fichier. Ignorer ce paramètre si on veut accepter la durée par défaut.</param>
    Sub Add_To_List(ByVal Fichier As String, ByVal ShowStatus As Boolean, Optional ByVal List As DataGridView = Nothing, _
                    Optional ByVal Durée As Long = -1, Optional ByVal Position As Integer = -1, Optional ByVal CategoryName As String = Nothing)
        ' True when Fichier is treated as a stream address instead of a file.
        Dim bFlux As Boolean

        '------------------------------------------------------------------------------------------------------
        '-------------------- Isolation des variables pour le fichier à charger -------------------------------
        '------------------------------------------------------------------------------------------------------

        Try

            bFlux = Fichier.StartsWith("http://")
            ' A Nothing list means the main playlist.
            If IsNothing(List) Then List = Frm_Main.Playlist
            If bFlux = False Then
                Chan = clsAudio.LoadFile(Fichier, 0, 0, BASSFlag.BASS_STREAM_DECODE)
                tags = New clsTags(Fichier, Chan)
            Else
                ' Streams open no channel of their own; the shared operations channel only serves
                ' to format a given duration below.
                Chan = clsAudio.ChanForOperations
            End If
            ' DoEvents lets the label repaint before the blocking cue detection starts.
            If ShowStatus = True Then
                Frm_Main.LblPleaseWait.Text = "Coupure des blancs..."
                Application.DoEvents()
            End If
            ' In this single-line If both assignments after Else belong to the Else branch, so a
            ' stream gets 0 for both cue points.
            If bFlux = False Then clsAudio.DetectCuePoints(Chan, startP, endP) Else startP = 0 : endP = 0

            ' Placeholder start time; UpdatePlaytime_Playlist rewrites it once the row is in the
            ' grid.
            cells(0) = "00:00:00" 'Initialisation du paramètre durée
            ' -1 stands where rows loaded from the database carry their IDMus (Values(0) in the
            ' ArrayList overload).
            cells(1) = -1
            cells(2) = Fichier
            If bFlux = False Then
                cells(3) = tags.Artiste
                cells(4) = tags.Titre
                cells(5) = tags.Album
                cells(6) = tags.Année
                cells(7) = tags.Genre
            Else
                ' A stream shows its address in the artist column and leaves the other tag columns
                ' empty.
                cells(3) = Fichier
                cells(4) = ""
                cells(5) = ""
                cells(6) = ""
                cells(7) = ""
            End If
            cells(8) = ""
            cells(9) = False
            cells(10) = False
            cells(11) = ""
            cells(12) = startP
            cells(13) = 0
            ' Durée -1 means the length comes from the detected cue points. Cell 14 is one second
            ' before endP: with endP = 10,000,000 on a channel where one second is 176,400 bytes,
            ' cell 14 is 9,823,600 and cell 15 is 10,000,000.
            If Durée = -1 Then
                If endP > 0 Then
                    cells(14) = endP - Bass.BASS_ChannelSeconds2Bytes(Chan, 1)
                    cells(15) = endP
                Else
                    cells(14) = -1
                    cells(15) = -1
                End If
                If bFlux = False Then
                    cells(16) = Bass.BASS_ChannelGetLength(Chan)
                    cells(18) = SetFormat(endP, Chan)
                Else
                    ' A -1 in cell 16 on a stream row is what makes UpdatePlaytime_Playlist stop
                    ' adding times after that row.
                    cells(16) = -1
                    cells(18) = "Jusqu'à coupure"
                End If
            Else
                ' An explicit duration in bytes fills cells 14, 15 and 16 alike and sets the shown
                ' length, also for streams.
                cells(14) = Durée
                cells(15) = Durée
                cells(16) = Durée
                cells(18) = SetFormat(Durée, Chan)
            End If
            ' Only local files own a stream and a tag reader here; the stream's operations channel
            ' is left open.
            If bFlux = False Then
                tags.Close(True)
                tags = Nothing
                Bass.BASS_StreamFree(Chan)
            End If
            ' The category is shown between angle brackets; with no category the text is <Aucune>.
            If CategoryName Is Nothing Then
                cells(17) = "<Aucune>"
            Else
                cells(17) = "<" & CategoryName & ">"
            End If
            If ShowStatus = True Then
                Frm_Main.LblPleaseWait.Text = "Ajout du fichier..."
                Application.DoEvents()
            End If
            'Ajout du fichier à la liste
            If Position = -1 Then
                List.Rows.Add(cells)
            Else
                List.Rows.Insert(Position, cells)
            End If
            ' The new row is the last one when appending and the row at Position otherwise; fonts
            ' are sized in pixels from the PlaylistFontSize setting.
            List.Rows(IIf(Position = -1, List.RowCount - 1, Position)).DefaultCellStyle.Font = New System.Drawing.Font(FontFamily.GenericSerif, CType(Config("PlaylistFontSize"), Single), FontStyle.Regular, GraphicsUnit.Pixel)
            ' The row height is the font size plus 10 pixels (Mono draws no text in a lower row); a
            ' size of 14 gives 24.
            List.Rows(IIf(Position = -1, List.RowCount - 1, Position)).Height = CInt(Config("PlaylistFontSize") + 10)
            ' cells(9) was set to False above, so in this routine artist and title are always
            ' bold.
            If Not cells(9) Then  'RO à False par défaut
                List.Rows(IIf(Position = -1, List.RowCount - 1, Position)).Cells(3).Style.Font = New System.Drawing.Font(FontFamily.GenericSerif, CType(Config("PlaylistFontSize"), Single), FontStyle.Bold, GraphicsUnit.Pixel)
                List.Rows(IIf(Position = -1, List.RowCount - 1, Position)).Cells(4).Style.Font = New System.Drawing.Font(FontFamily.GenericSerif, CType(Config("PlaylistFontSize"), Single), FontStyle.Bold, GraphicsUnit.Pixel)
            End If
            ' The labels are refreshed before the start times are rewritten for every row.
            MajDiffInfos()
            UpdatePlaytime_Playlist()
        Catch ex As Exception
            ' The failure is logged with the file name, and the autoplay check below still runs.
            Logger.LogMessage("Erreur lors de l'ajout du fichier " & Fichier & " :" & vbNewLine & vbTab & ex.Message)
        End Try
        'Lancement de la lecture auto (s'il y a lieu)
        If clsAudio.isPlaying(-1) = False Then 'S'il n'y a aucune lecture
            If Frm_Main.Playlist.Rows.Count > 1 Then 'S'il y a plus d'un struc dans la playlist
                If Not IO.Path.IsPathRooted(Frm_Main.Playlist.Rows(0).Cells(2).Value) Then 'Si c'est un fichier audio
                    clsAudio.PlayNext(Nothing, -1, False, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the files in array order, passing each FileInfo length as its duration and EventName as
    ''' the category. The progress text is set for every file, but the label is only shown and
    ''' hidden when ShowStatus is True.
    ''' </summary>
    Sub Add_To_List(ByVal Fichiers() As Audio.FileInfo, ByVal ShowStatus As Boolean, Optional ByVal List As DataGridView = Nothing, _
                    Optional ByVal Position As Integer = -1, Optional ByVal EventName As String = Nothing, _
                    Optional ByVal FirstFileMustPlayNow As Boolean = False)
        If ShowStatus = True Then
            Frm_Main.LblPleaseWait.Text = "Préparation des fichiers..."
            Frm_Main.LblPleaseWait.Show()
            Application.DoEvents()
        End If
        For i As Integer = 0 To Fichiers.Length - 1
            Frm_Main.LblPleaseWait.Text = "Ajout du fichier " & (i + 1).ToString & " sur " & Fichiers.Length.ToString & "..."
            ' When appending with FirstFileMustPlayNow, the last row of the main playlist is
            ' played right after the first file is added; it is the new row only when List is the
            ' main playlist.
            If Position = -1 Then : MyRadiomatismeFinale.Add_To_List(Fichiers(i).path, False, List, Fichiers(i).length, CategoryName:=EventName)
                If i = 0 Then
                    If FirstFileMustPlayNow Then clsAudio.PlayNext(Frm_Main.Playlist.Rows(Frm_Main.Playlist.Rows.Count - 1), Frm_Main.Playlist.Rows.Count - 1, True, False)
                End If
            Else : MyRadiomatismeFinale.Add_To_List(Fichiers(i).path, False, List, Fichiers(i).length, Position, EventName)
                ' Position moves past each inserted row, so three files inserted at 2 first land
                ' at indexes 2, 3 and 4.
                Position += 1
                If i = 0 Then
                    ' Both statements after Then belong to that If, so the first inserted row is
                    ' played and Position goes back to it; the second file is then inserted at the
                    ' first file's index, e.g. both at 2.
                    If FirstFileMustPlayNow Then Position -= 1 : clsAudio.PlayNext(Frm_Main.Playlist.Rows(Position), Position, True, False)
                End If
            End If
        Next
        If ShowStatus = True Then
            Frm_Main.LblPleaseWait.Hide()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the FileInfo overload, but passes no duration, so each file's length comes from
    ''' cue detection.
    ''' </summary>
    Sub Add_To_List(ByVal Fichiers() As String, ByVal ShowStatus As Boolean, Optional ByVal List As DataGridView = Nothing, _
                    Optional ByVal Position As Integer = -1, Optional ByVal EventName As String = Nothing, _
                    Optional ByVal FirstFileMustPlayNow As Boolean = False)
        If ShowStatus = True Then
            Frm_Main.LblPleaseWait.Text = "Préparation des fichiers..."
            Frm_Main.LblPleaseWait.Show()
            Application.DoEvents()
        End If
        ' One progress message per file, e.g. "Ajout du fichier 2 sur 5..." for the second of
        ' five.
        For i As Integer = 0 To Fichiers.Length - 1
            Frm_Main.LblPleaseWait.Text = "Ajout du fichier " & (i + 1).ToString & " sur " & Fichiers.Length.ToString & "..."
            If Position = -1 Then : MyRadiomatismeFinale.Add_To_List(Fichiers(i), False, List, CategoryName:=EventName)
                If i = 0 Then
                    If FirstFileMustPlayNow Then clsAudio.PlayNext(Frm_Main.Playlist.Rows(Frm_Main.Playlist.Rows.Count - 1), Frm_Main.Playlist.Rows.Count - 1, True, False)
                End If
            Else : MyRadiomatismeFinale.Add_To_List(Fichiers(i), False, List, Position:=Position, CategoryName:=EventName)
                Position += 1
                If i = 0 Then
                    If FirstFileMustPlayNow Then Position -= 1 : clsAudio.PlayNext(Frm_Main.Playlist.Rows(Position), Position, True, False)
                End If
            End If
        Next
        If ShowStatus = True Then
            Frm_Main.LblPleaseWait.Hide()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Sert à ajouter un fichier reçu d'un autre endroit que le disque dur (Flux...) ou d'un fichier
    ''' précédemment ajouté à la BDD (Audio comme vidéo)
    ''' </summary>
    ''' <param name="List">Playlist ou BDD dans laquelle on veut ajouter le fichier</param>
    ''' <param name="Values">Valeurs à ajouter au fichier (dehors IDCat et IDMus pour BDD)</param>
    ''' <param name="idRow">Spécifie s'il faut entrer le fichier dans la Playlist</param>
    Sub Add_To_List(ByRef List As DataGridView, ByVal Values As ArrayList, Optional ByVal idRow As Object = -1, _
                    Optional ByVal Position As Integer = -1, Optional ByVal Durée As Integer = -1)
        ' Builds a row from an ArrayList of stored values and adds it to List, then marks the
        ' entry as in the playlist in the database. Values(0) to Values(12) go to cells 1 to 13,
        ' Values(13), Values(14) and Values(19) feed cells 15, 16 and 14, and Values(16) is the
        ' category ID, so a file entry needs at least twenty values.
        Dim tempChan As Integer
        Dim rowColor As Color
        ' Nothing is done without a grid, a database connection held in Access, and values.
        If List Is Nothing Then Exit Sub
        If Access Is Nothing Then Exit Sub
        If Values Is Nothing Then Exit Sub
        Try
            'Initialisation du paramètre durée

            cells(0) = "00:00:00"
            cells(1) = Values(0)
            cells(2) = Values(1)
            cells(3) = Values(2)
            cells(4) = Values(3)
            cells(5) = Values(4)
            cells(6) = Values(5)
            cells(7) = Values(6)
            cells(8) = Values(7)
            cells(9) = Values(8)
            cells(10) = Values(9)
            cells(11) = Values(10)
            cells(12) = Values(11)
            cells(13) = Values(12)
            If Durée = -1 Then
                ' A stored stream of length 0 plays until cut, marked by -1 in cells 14 to 16; any
                ' other stored length fills all three and is formatted through the operations
                ' channel.
                If cells(2).ToString.StartsWith("http://") Then

                    If Values(14) = 0 Then
                        cells(14) = -1
                        cells(15) = -1
                        cells(16) = -1
                        cells(18) = "Jusqu'à coupure"
                    Else
                        cells(14) = Values(14)
                        cells(15) = Values(14)
                        cells(16) = Values(14)
                        cells(18) = SetFormat(CLng(Values(14)), clsAudio.ChanForOperations)
                        Bass.BASS_StreamFree(tempChan)
                        tempChan = 0
                    End If
                Else
                    ' A decode stream is opened only so SetFormat can turn bytes into seconds at
                    ' the file's own rate, then freed; if it cannot be opened the handle is 0 and
                    ' the text becomes "00:00.0".
                    cells(14) = Values(19)
                    cells(15) = Values(13)
                    cells(16) = Values(14)
                    tempChan = Bass.BASS_StreamCreateFile(cells(2), 0, 0, BASSFlag.BASS_STREAM_DECODE)
                    cells(18) = SetFormat(CLng(Values(14)), tempChan)
                    Bass.BASS_StreamFree(tempChan)
                    tempChan = 0
                End If
            Else
                ' With an explicit duration, cells 14 to 16 still come from Values, and cell 18
                ' receives the raw number rather than formatted text.
                cells(14) = Values(19)
                cells(15) = Values(13)
                cells(16) = Values(14)
                cells(18) = Durée
            End If
            ' The category is fetched by the ID in Values(16), joined into the SQL text; only the
            ' first returned row is read.
            reader = CType(Access.ComplexQuery("SELECT Nom, Couleur FROM mrm_categories WHERE IDCat=" & Values(16), 0), OleDbDataReader)
            If Not reader Is Nothing AndAlso reader.HasRows Then
                reader.Read()
                cells(17) = reader.Item("Nom")
                ' Couleur is stored as an ARGB integer.
                rowColor = Color.FromArgb(CType(reader.Item("Couleur"), Integer))
            Else
                ' With no category row, the name is <Inconnue> and Color.FromArgb(-1), all bits
                ' set, gives opaque white.
                cells(17) = "<Inconnue>"
                rowColor = Color.FromArgb(-1)
            End If
            ' The category colour is applied to the row just appended or inserted.
            If Position = -1 Then
                List.Rows.Add(cells)
                List.Rows(List.Rows.Count - 1).DefaultCellStyle.BackColor = rowColor
            Else
                List.Rows.Insert(Position, cells)
                List.Rows(Position).DefaultCellStyle.BackColor = rowColor
            End If
            List.Rows(IIf(Position = -1, List.RowCount - 1, Position)).DefaultCellStyle.Font = New System.Drawing.Font(FontFamily.GenericSerif, CType(Config("PlaylistFontSize"), Single), FontStyle.Regular, GraphicsUnit.Pixel)
            List.Rows(IIf(Position = -1, List.RowCount - 1, Position)).Height = CInt(Config("PlaylistFontSize") + 10)
            ' Artist and title are bold only when cell 9, taken from Values(8), is False.
            If Not cells(9) Then  'RO à False par défaut
                List.Rows(IIf(Position = -1, List.RowCount - 1, Position)).Cells(3).Style.Font = New System.Drawing.Font(FontFamily.GenericSerif, CType(Config("PlaylistFontSize"), Single), FontStyle.Bold, GraphicsUnit.Pixel)
                List.Rows(IIf(Position = -1, List.RowCount - 1, Position)).Cells(4).Style.Font = New System.Drawing.Font(FontFamily.GenericSerif, CType(Config("PlaylistFontSize"), Single), FontStyle.Bold, GraphicsUnit.Pixel)
            End If
            MajDiffInfos()
            UpdatePlaytime_Playlist()
        Catch
            ' Any exception leaves here, before the database update and the autoplay check.
            Exit Sub
        End Try
        ' A failure in the Try block leaves before this, so the flag is set only once the row was added.
        Access.ComplexQuery("UPDATE mrm_musiques SET inPlaylist = True WHERE IDMus = " & Values(0), 0)
        ' Unlike the file overload, this autoplay check looks at the List that was passed.
        If clsAudio.isPlaying(-1) = False Then 'S'il n'y a aucune lecture
            If List.Rows.Count > 1 Then 'S'il y a plus d'un struc dans la playlist
                If Not IO.Path.IsPathRooted(List.Rows(0).Cells(2).Value) Then 'Si c'est un fichier audio
                    clsAudio.PlayNext(Nothing, -1, False, False)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Copies a row that has been played to the top of the played-files grid, so the newest entry
    ''' comes first, with its style and height; errors are swallowed.
    ''' </summary>
    Sub Add_To_PlayedList(ByRef Fichier As DataGridViewRow)
        Try
            ' Cell 0 receives the current time in the long time format.
            cellsPlayed(0) = String.Format("{0:T}", Date.Now)

            ' Uses the module field i and copies cells 2 to 17 of the source into the same
            ' positions.
            For i = 1 To 16
                cellsPlayed(i + 1) = Fichier.Cells(i + 1).Value
            Next
            Frm_Main.PlayedFiles.Rows.Insert(0, cellsPlayed)
            Frm_Main.PlayedFiles.Rows(0).DefaultCellStyle = Fichier.DefaultCellStyle
            Frm_Main.PlayedFiles.Rows(0).Height = Fichier.Height
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Removes rows Start to Fin of the main playlist; Fin 0 means the single row Start.
    ''' </summary>
    Sub RemoveFromPlaylist(ByVal Start As Integer, Optional ByVal Fin As Integer = 0)

        If Fin = 0 Then Fin = Start

        Dim n As Int16

        Dim listRef As DataGridView = Frm_Main.Playlist
        Dim theIndex As Short
        'Boucle me permettant de supprimer n'importe quelle quantité de structures dans la playlist
        For n = CShort(Fin) To CShort(Start) Step -1
            Try
                ' Clears the inPlaylist flag for the row's ID in cell 1 before removing the row; a
                ' failing row is skipped and the loop goes on.
                theIndex = CShort(listRef.Rows.Item(n).Index)
                'Suppression des structures
                Access.ComplexQuery("UPDATE mrm_musiques SET inPlaylist = 0 WHERE IDMus = " & listRef.Rows(n).Cells(1).Value, 0)
                Frm_Main.Playlist.Rows.RemoveAt(n)
                ' When the top row goes, the coming title is refreshed at once.
                If theIndex = 0 Then MajDiffInfos()
            Catch

            End Try
        Next
        listRef = Nothing
        UpdatePlaytime_Playlist()
        MajDiffInfos()

    End Sub

    ''' <summary>
    ''' Each pass removes the first selected row, so the next selected row moves to the front; the
    ''' count is read once, when the loop starts. The removal is done on the main playlist's rows.
    ''' </summary>
    Sub RemoveSelectedFromList(ByVal list As DataGridView)
        Dim theIndex As Short
        Dim listRef As DataGridView = list
        'Boucle me permettant de supprimer n'importe quelle quantité de structures dans la playlist
        For n As Int16 = 0 To CShort(listRef.SelectedRows.Count - 1)
            theIndex = CShort(listRef.SelectedRows.Item(0).Index)
            'Suppression des structures
            Access.ComplexQuery("UPDATE mrm_musiques SET inPlaylist = False WHERE IDMus = " & listRef.SelectedRows(0).Cells(1).Value, 0)
            Frm_Main.Playlist.Rows.Remove(listRef.SelectedRows(0))
            If theIndex = 0 Then MajDiffInfos()
        Next
        listRef = Nothing
        UpdatePlaytime_Playlist()
        MajDiffInfos()

    End Sub

    ''' <summary>
    ''' Moves a row up one place by removing the same row object and inserting it one index higher,
    ''' e.g. from 3 to 2, then leaves only that row selected. Uses the module field i.
    ''' </summary>
    Sub UpRowFromList(ByVal Row As DataGridViewRow, ByVal List As DataGridView)

        If Row.Index = 0 Then Exit Sub

        i = Row.Index
        List.Rows.Remove(Row)

        List.Rows.Insert(i - 1, Row)
        DeselectAllBut(List, i - 1)
        ' A row moving from index 1 becomes the new top, so the coming title changes.
        If i = 1 Then
            MajDiffInfos()
        End If
        UpdatePlaytime_Playlist()

    End Sub

    ''' <summary>
    ''' The mirror of UpRowFromList; the last row cannot move down.
    ''' </summary>
    Sub DownRowFromList(ByVal Row As DataGridViewRow, ByVal List As DataGridView)

        If Row.Index = List.Rows.Count - 1 Then Exit Sub

        i = Row.Index
        List.Rows.Remove(Row)
        List.Rows.Insert(i + 1, Row)
        DeselectAllBut(List, i + 1)
        ' When the top row moves down, another row becomes the top, so the labels are refreshed.
        If i = 0 Then
            MajDiffInfos()
        End If
        UpdatePlaytime_Playlist()

    End Sub

    ''' <summary>
    ''' Selects only the row at index but and clears every other row, using the module field j.
    ''' </summary>
    Private Sub DeselectAllBut(ByVal List As DataGridView, ByVal but As Integer)
        For j = 0 To List.Rows.Count - 1
            If j = but Then
                List.Rows(j).Selected = True
            Else
                List.Rows(j).Selected = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows one of five panels for TabNum 1 to 5 and moves the tab highlight to it. Open edits in
    ''' the event manager (the selected event, keyed by its cell 0) and in the file editor are saved
    ''' first, because HideAllModules disposes those forms.
    ''' </summary>
    Sub ShowTab(ByVal TabNum As Short)

        If Not EventsMngr Is Nothing Then
            If EventsMngr.Visible AndAlso EventsMngr.dgvListEvents.SelectedRows.Count > 0 Then EventsMngr.SaveEvent(CStr(EventsMngr.dgvListEvents.SelectedRows(0).Cells(0).Value))
        End If
        If Not FEditor Is Nothing Then
            If FEditor.Visible AndAlso FEditor.ListFiles.SelectedRows.Count > 0 Then FEditor.SaveModifs()
        End If
        With Frm_Main
            If TabNum = 1 Then
                .PlayedFiles.Hide()
                .Options.Hide()
                .Modules.Hide()
                .PanelShowModule.Hide()
                HideAllModules()
                .Playlist.Show()
                .Panel_Playlist.Show()
                .Playlist.Focus()


            ElseIf TabNum = 2 Then
                .Playlist.Hide()
                .Panel_Playlist.Hide()
                .Options.Hide()
                .Modules.Hide()
                .PanelShowModule.Hide()
                HideAllModules()
                .PlayedFiles.Show()
                .PlayedFiles.Focus()

            ElseIf TabNum = 3 Then
                .Playlist.Hide()
                .Panel_Playlist.Hide()
                .PlayedFiles.Hide()
                .Modules.Hide()
                .PanelShowModule.Hide()
                HideAllModules()
                .Options.Show()
                .Options.Focus()

            ElseIf TabNum = 4 Then
                .Playlist.Hide()
                .Panel_Playlist.Hide()
                .PlayedFiles.Hide()
                .Options.Hide()
                .PanelShowModule.Hide()
                HideAllModules()
                .Modules.Show()
                .Modules.Focus()

            ElseIf TabNum = 5 Then

                .Playlist.Hide()
                .Panel_Playlist.Hide()
                .PlayedFiles.Hide()
                .Options.Hide()
                .Modules.Hide()
                .PanelShowModule.Show()
                .PanelShowModule.Focus()

            End If

            ' Any other TabNum changes no panel, but the highlight and lastSelectedTab are still
            ' updated.
            MakeNotHover(lastSelectedTab)
            MakeHover(TabNum)
            lastSelectedTab = TabNum
        End With
        ' The broadcaster messages form is disposed whenever a tab is chosen while it is visible.
        If Frm_BroadcasterMessages.Visible = True Then Frm_BroadcasterMessages.Dispose() : Frm_BroadcasterMessages.Hide()

    End Sub

    ''' <summary>
    ''' Disposes each open module form and sets its reference to Nothing, so checks like those in
    ''' ShowTab then see it as closed.
    ''' </summary>
    Private Sub HideAllModules()

        If Not FEditor Is Nothing Then
            FEditor.Dispose()
            FEditor = Nothing
        End If
        If Not BDD Is Nothing Then
            BDD.Dispose()
            BDD = Nothing
        End If
        If Not RRules Is Nothing Then
            RRules.Dispose()
            RRules = Nothing
        End If
        If Not REditor Is Nothing Then
            REditor.Dispose()
            REditor = Nothing
        End If
        If Not TraitementSon Is Nothing Then
            TraitementSon.Dispose()
            TraitementSon = Nothing
        End If
        If Not Broadcaster Is Nothing Then
            Broadcaster.Dispose()
            Broadcaster = Nothing
        End If
        If Not EventsMngr Is Nothing Then
            EventsMngr.Dispose()
            EventsMngr = Nothing
        End If

    End Sub

    Private Sub MakeHover(ByVal Tab As Short)

        If Tab = 1 Then
            Frm_Main.BtTabPlaylist.Image = My.Resources.TabPlaylistUp
        ElseIf Tab = 2 Then
            Frm_Main.BtTabPlayed.Image = My.Resources.TabPlayedUp
        ElseIf Tab = 3 Then
            Frm_Main.BtTabOptions.Image = My.Resources.TabOptionsUp
        ElseIf Tab = 4 Then
            Frm_Main.BtTabModules.Image = My.Resources.TabModulesUp
        ElseIf Tab = 5 Then
            ' Tabs 4 and 5 both highlight the Modules button.
            Frm_Main.BtTabModules.Image = My.Resources.TabModulesUp
        End If

    End Sub

    Private Sub MakeNotHover(ByVal tab As Short)

        If tab = 1 Then
            Frm_Main.BtTabPlaylist.Image = My.Resources.TabPlaylist
        ElseIf tab = 2 Then
            Frm_Main.BtTabPlayed.Image = My.Resources.TabPlayed
        ElseIf tab = 3 Then
            Frm_Main.BtTabOptions.Image = My.Resources.TabOptions
        ElseIf tab = 4 Then
            Frm_Main.BtTabModules.Image = My.Resources.TabModules
        ElseIf tab = 5 Then
            Frm_Main.BtTabModules.Image = My.Resources.TabModules
        End If

    End Sub

    ''' <summary>
    ''' Chains the start times of the playlist rows from now. Start from Now plus what remains of
    ''' the current track (cell 16 minus position), then each row receives the running time in cell
    ''' 0 and adds its cell 14 bytes as seconds. At 10:00:00 with 30 seconds left and rows of 180
    ''' and 240 seconds, the rows start at 10:00:30 and 10:03:30 and the label shows about 00:07:30.
    ''' Errors are swallowed.
    ''' </summary>
    Sub UpdatePlaytime_Playlist(Optional ByVal recalcPlaytime As Boolean = False)

        Try

            If clsAudio Is Nothing Then Exit Sub

            Dim fic As String
            Dim dtPlaytime As TimeSpan
            Dim last_musique_date As Date = Now
            Dim loopFinished As Boolean = False
            Dim isFlux As Boolean
            Dim theLength As Long

            If (clsAudio.isPlaying) Then
                last_musique_date = last_musique_date.AddSeconds(Audio.Bytes2Seconds(clsAudio.Track(clsAudio.CurrentChannel).Row.Cells(16).Value - clsAudio.Track(clsAudio.CurrentChannel).Position))
            End If

            For i As Integer = 0 To Frm_Main.Playlist.Rows.Count - 1
                If loopFinished = False Then
                    fic = Frm_Main.Playlist.Rows(i).Cells(2).Value
                    isFlux = fic.StartsWith("http://")
                    theLength = CType(Frm_Main.Playlist.Rows(i).Cells(16).Value, Long)
                    Frm_Main.Playlist.Rows(i).Cells(0).Value = Format(last_musique_date.Hour, "00") & ":" & Format(last_musique_date.Minute, "00") & ":" & Format(last_musique_date.Second, "00")
                    ' A stream with -1 length has no known end, so every later row is shown as
                    ' "Après le flux".
                    If isFlux Then
                        If theLength = -1 Then
                            loopFinished = True
                        End If
                    End If
                    last_musique_date = last_musique_date.AddSeconds(Audio.Bytes2Seconds(CLng(Frm_Main.Playlist.Rows(i).Cells(14).Value)))
                Else
                    Frm_Main.Playlist.Rows(i).Cells(0).Value = "Après le flux"
                End If
                ' DoEvents on each row keeps the form responsive while long lists are rewritten.
                Application.DoEvents()
            Next

            dtPlaytime = last_musique_date.Subtract(Now)

            ' The total is the final running time minus the current time.
            Frm_Main.Lbl_PlaylistTime.Text = Format(dtPlaytime.Hours, "00") & ":" & Format(dtPlaytime.Minutes, "00") & ":" & Format(dtPlaytime.Seconds, "00") & "." & Format(dtPlaytime.Milliseconds, "000")

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Takes seconds; from 3600 on, the hours format is used and one leading zero is trimmed, so
    ''' "01:02:05" becomes "1:02:05".
    ''' </summary>
    Public Function SetFormat(ByVal time As Single, Optional ByVal Format As String = "MMSSF") As String

        If time >= 3600 Then Format = "HHMMSS"
        strForSetFormat = Utils.FixTimespan(time, Format)
        If Format = "HHMMSS" AndAlso strForSetFormat.StartsWith("0") Then
            Return strForSetFormat.Substring(1)
        Else
            Return (strForSetFormat)
        End If

    End Function

    ''' <summary>
    ''' Takes bytes and converts them through the given channel's rate. The switch to the hours
    ''' format depends on a fixed byte count rather than the channel's rate, and only when MMSSF was
    ''' asked for.
    ''' </summary>
    Public Function SetFormat(ByVal time As Long, ByRef theChannel As Integer, Optional ByVal Format As String = "MMSSF") As String

        If time >= 635040000 AndAlso Format = "MMSSF" Then Format = "HHMMSS"

        'Conversion des bytes en secondes au format choisi
        If theChannel <> 0 Then
            strForSetFormat = Utils.FixTimespan(Bass.BASS_ChannelBytes2Seconds(theChannel, time), Format)
        Else
            ' A 0 channel cannot convert bytes, so the result is a zero time.
            strForSetFormat = "00:00.0"
        End If
        If Format = "HHMMSS" AndAlso strForSetFormat.StartsWith("0") Then
            Return strForSetFormat.Substring(1)
        Else
            Return (strForSetFormat)
        End If

    End Function

    Sub MajDiffInfos()
        With Frm_Main
            If Not IsNothing(clsAudio.Track(clsAudio.CurrentChannel)) AndAlso Not IsNothing(clsAudio.Track(clsAudio.CurrentChannel).Row) Then
                strCategorie = clsAudio.Track(clsAudio.CurrentChannel).Row.Cells(16).Value
                .Lbl_CurrentTitle.Text = clsAudio.Track(clsAudio.CurrentChannel).Row.Cells(3).Value & " - " & clsAudio.Track(clsAudio.CurrentChannel).Row.Cells(4).Value
                If clsAudio.Track(clsAudio.CurrentChannel).Row.Cells(2).Value.StartsWith("http://") Then
                    .Lbl_CurrentTitle.Text &= " (flux)"
                End If
                .Label9.Text = "Titre en diffusion"
            Else
                .Lbl_CurrentTitle.Text = "Aucun fichier."
            End If
            If .Playlist.Rows.Count > 0 Then
                .Lbl_ComingTitle.Text = .Playlist.Rows(0).Cells(3).Value & " - " & .Playlist.Rows(0).Cells(4).Value
                If .Playlist.Rows(0).Cells(2).Value.StartsWith("http://") Then
                    .Lbl_ComingTitle.Text &= " (flux)"
                End If
                If clsAudio.isPlaying Then
                    Enable_ButtonNext(True)
                Else
                    Enable_ButtonPlay(True)
                End If
            Else
                .Lbl_ComingTitle.Text = "Aucun fichier."
                If clsAudio.isPlaying Then
                    Enable_ButtonNext(False)
                Else
                    Enable_ButtonPlay(False)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Scales Pos within Tot onto 0 to Max: Pos 30, Tot 120 and Max 200 give 50. A Tot of 0 returns
    ''' 0 instead of dividing.
    ''' </summary>
    Public Function PourMax(ByVal Pos As Long, ByVal Tot As Long, ByVal Max As Integer) As Single

        If Tot = 0 Then Return 0 Else Return CSng(((Pos / Tot) * Max))

    End Function

    Public Sub AddToDataGridView_From_Another(ByRef Target As DataGridView, ByVal Row As DataGridViewRow)

        ' VB arrays take an upper bound, so this holds one more element than there are cells, and
        ' the last one stays Nothing.
        Dim ArrOne(Row.Cells.Count) As Object

        For i = 0 To Row.Cells.Count - 1
            ArrOne(i) = Row.Cells(i).Value
        Next

        ' Only the cell values are carried over; the row's style is not.
        Target.Rows.Add(ArrOne)

    End Sub

#Region "Gestion portes composant"
    'Gestion des boutons
    Public Sub Enable_ButtonStop(ByRef active As Boolean)

        ' The image and the Enabled state always change together.
        If active = True Then
            Frm_Main.BtStop.Image = My.Resources._Stop
        Else
            Frm_Main.BtStop.Image = My.Resources.Stop_Disabled
        End If
        Frm_Main.BtStop.Enabled = active

    End Sub

    Public Sub Enable_ButtonPlay(ByRef active As Boolean)

        If active = True Then
            Frm_Main.Btn_Play.Image = My.Resources.Play
        Else
            Frm_Main.Btn_Play.Image = My.Resources.Play_Disabled
        End If
        Frm_Main.Btn_Play.Enabled = active

    End Sub

    ''' <summary>
    ''' Drives the same Btn_Play control as Enable_ButtonPlay, so whichever of the two is called
    ''' last sets its image and state.
    ''' </summary>
    Public Sub Enable_ButtonNext(ByRef active As Boolean)

        If active = True Then
            Frm_Main.Btn_Play.Image = My.Resources.Suivant
        Else
            Frm_Main.Btn_Play.Image = My.Resources.Suivant_Disabled
        End If
        Frm_Main.Btn_Play.Enabled = active

    End Sub

    Public Sub ShowPleaseWait(ByVal Status As Boolean, Optional ByVal ShowCancelButton As Boolean = False)

        ' The panel is 73 pixels high with the cancel button and 46 without; the height is set
        ' even when the panel is hidden.
        If Status Then
            Frm_Main.PanelPleaseWait.Show()
        Else
            Frm_Main.PanelPleaseWait.Hide()
        End If
        If ShowCancelButton Then
            ' Showing the cancel button resets mustStopLoopFlag, so an earlier cancel does not
            ' carry over.
            mustStopLoopFlag = False
            Frm_Main.PanelPleaseWait.Height = 73
        Else
            Frm_Main.PanelPleaseWait.Height = 46
        End If

    End Sub

#End Region

End Module
End Namespace
