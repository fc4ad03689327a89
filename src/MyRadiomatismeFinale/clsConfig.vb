' Loads the key/value rows of the mrm_config table into an in-memory Hashtable and keeps that
' cache and the table in step when values are written through the default Item property. The
' constructor reads the table first. If it is empty, it inserts a set of default values in one
' transaction. It then adds any missing newer keys, deletes obsolete ones and reloads the whole
' table into a fresh Hashtable. Usable reports whether that final load produced rows. Callers
' should check it before using Item or ConfigValueExists, because both rely on the Hashtable
' having been created.
Imports System.Data.OleDb

Namespace MyRadiomatismeFinale
Public Class clsConfig

    ''' <summary>
    ''' Reused for every SELECT the constructor runs; each new query replaces the previous reader.
    ''' </summary>
    Private reader As OleDbDataReader
    ''' <summary>
    ''' Keyed by the first column (IDConfig) and valued by the second (Valeur), as read by the
    ''' loading loops.
    ''' </summary>
    Private hashConfigValues As Hashtable
    Private _usable As Boolean = False

    ' Propriétés en lecture seule
    Public ReadOnly Property Usable() As Boolean
        Get
            Return _usable
        End Get
    End Property

    ''' <summary>
    ''' Reading a key that is not loaded returns Nothing, since the Hashtable indexer does not throw
    ''' on a missing key.
    ''' </summary>
    Default Public Property Item(ByVal Key As String) As Object
        Get
            Return hashConfigValues(Key)
        End Get
        Set(ByVal value As Object)
            ' An existing key is updated in the table, and a new key is inserted, so a single
            ' assignment works for both cases.
            If Me.ConfigValueExists(Key) Then
                ' The cache is changed before the UPDATE runs, so if the write fails the in-memory
                ' value and the stored value differ until the next load.
                Me.hashConfigValues.Item(Key) = value

                ' The value is stored as text through CStr, while the cache keeps the object that
                ' was assigned.
                If Not Access.ComplexQuery("UPDATE mrm_config SET Valeur = '" & MyRadiomatismeFinale.clsAccess.EscapeCharacters(CStr(value)) & "' WHERE IDConfig = '" & MyRadiomatismeFinale.clsAccess.EscapeCharacters(Key) & "'") Then
                    System.Windows.Forms.MessageBox.Show("Impossible de sauver la valeur de l'option """ & Key & """." & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Access.LastError)
                End If
            Else
                If Not Access.ComplexQuery("INSERT INTO mrm_config VALUES ('" & MyRadiomatismeFinale.clsAccess.EscapeCharacters(Key) & "', '" & MyRadiomatismeFinale.clsAccess.EscapeCharacters(CStr(value)) & "')") Then
                    MessageBox.Show("Erreur lors de l'insertion de la valeur """ & Key & """.")
                    ' Leaving here means a key whose INSERT failed is not added to the cache.
                    Exit Property
                End If

                Me.hashConfigValues.Add(Key, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Example on an empty table: the first SELECT has no rows, so _usable stays False. The
    ''' transaction inserts 13 defaults, and the later checks add 4 more keys. The reload then fills
    ''' 17 entries and sets _usable to True.
    ''' </summary>
    Public Sub New()

        ' Sélection des valeurs
        reader = CType(Access.ComplexQuery("SELECT * FROM mrm_config"), OleDbDataReader)

        ' Si OK, tables utilisables
        If Not IsNothing(reader) AndAlso reader.HasRows Then

            Me.hashConfigValues = New Hashtable()

            ' On affecte les valeurs au tableau
            While reader.Read()
                ' Hashtable.Add throws on a duplicate key, so IDConfig values are expected to be
                ' unique.
                Me.hashConfigValues.Add(reader.Item(0), reader.Item(1))
            End While

            ' Set only to decide whether the defaults are skipped; the final reload sets the flag
            ' again.
            Me._usable = True

        End If

            ' Pas de configuration, on insère les valeurs par défaut
            Dim queries() As String = {"INSERT INTO mrm_config VALUES ('DefaultFadeOutTime', '0.5')", _
                                       "INSERT INTO mrm_config VALUES ('DetectCueInLevel', '-30')", _
                                       "INSERT INTO mrm_config VALUES ('DetectCueOutLevel', '-20')", _
                                       "INSERT INTO mrm_config VALUES ('RestartPlayAtRotationChange', 'True')", _
                                       "INSERT INTO mrm_config VALUES ('MaxFilesInPlaylist', '5')", _
                                       "INSERT INTO mrm_config VALUES ('DatabaseSave', '30')", _
                                       "INSERT INTO mrm_config VALUES ('MustRestartOnRotationChange', 'True')", _
                                       "INSERT INTO mrm_config VALUES ('MustClearOnRotationChange', 'True')", _
                                       "INSERT INTO mrm_config VALUES ('AudioProtection', 'True')", _
                                       "INSERT INTO mrm_config VALUES ('PlaylistLaunchOnDoubleClick', 'True')", _
                                       "INSERT INTO mrm_config VALUES ('SoundCardNumber', '-1')", _
                                       "INSERT INTO mrm_config VALUES ('SoundCardBuffer', '25')", _
                                       "INSERT INTO mrm_config VALUES ('SoundCardUpdateInterval', '25')"}

            ' Erreur
            If Not Me._usable AndAlso Not Access.MakeTransaction(queries) Then
                ' Reached only when the table was empty and the default transaction failed.
                ' AndAlso means MakeTransaction is never called when rows were already loaded.
                MessageBox.Show("Impossible d'insérer la configuration par défaut du logiciel." & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Access.LastError)
                Me._usable = False
            Else
                ' PlaylistFontSize
                reader = CType(Access.ComplexQuery("SELECT IDConfig FROM mrm_config WHERE IDConfig = 'PlaylistFontSize'"), OleDbDataReader)
                ' A failed query (Nothing) is treated like a missing key, so the insert is
                ' attempted in both cases.
                If IsNothing(reader) OrElse Not reader.HasRows() Then
                    If Not Access.ComplexQuery("INSERT INTO mrm_config VALUES ('PlaylistFontSize', '22')") Then
                        MessageBox.Show("Création ligne 'PlaylistFontSize' dans 'mrm_config' : " & Access.LastError, "Erreur")
                    End If
                End If

                ' ConstraintRepeatTitle
                reader = CType(Access.ComplexQuery("SELECT IDConfig FROM mrm_config WHERE IDConfig = 'ConstraintRepeatTitle'"), OleDbDataReader)
                ' Same check-then-insert pattern as the font size, repeated for each key added
                ' after the original defaults.
                If IsNothing(reader) OrElse Not reader.HasRows() Then
                    If Not Access.ComplexQuery("INSERT INTO mrm_config VALUES ('ConstraintRepeatTitle', '1')") Then
                        MessageBox.Show("Création ligne 'ConstraintRepeatTitle' dans 'mrm_config' : " & Access.LastError, "Erreur")
                    End If
                End If

                ' ConstraintRepeatArtist
                reader = CType(Access.ComplexQuery("SELECT IDConfig FROM mrm_config WHERE IDConfig = 'ConstraintRepeatArtist'"), OleDbDataReader)
                If IsNothing(reader) OrElse Not reader.HasRows() Then
                    If Not Access.ComplexQuery("INSERT INTO mrm_config VALUES ('ConstraintRepeatArtist', '4')") Then
                        MessageBox.Show("Création ligne 'ConstraintRepeatArtist' dans 'mrm_config' : " & Access.LastError, "Erreur")
                    End If
                End If

                ' ConstraintRepeatAlbum
                reader = CType(Access.ComplexQuery("SELECT IDConfig FROM mrm_config WHERE IDConfig = 'ConstraintRepeatAlbum'"), OleDbDataReader)
                If IsNothing(reader) OrElse Not reader.HasRows() Then
                    If Not Access.ComplexQuery("INSERT INTO mrm_config VALUES ('ConstraintRepeatAlbum', '4')") Then
                        MessageBox.Show("Création ligne 'ConstraintRepeatAlbum' dans 'mrm_config' : " & Access.LastError, "Erreur")
                    End If
                End If

                ' Supression de la valeur 'RotationAlbumBefore' si elle existe
                reader = CType(Access.ComplexQuery("SELECT IDConfig FROM mrm_config WHERE IDConfig = 'RotationAlbumBefore'"), OleDbDataReader)
                ' The DELETE runs only when the key is actually present, so a table without these
                ' old keys sends no DELETE.
                If Not reader Is Nothing AndAlso reader.HasRows Then
                    If Not Access.ComplexQuery("DELETE FROM mrm_config WHERE IDConfig = 'RotationAlbumBefore'") Then
                        MessageBox.Show("Suppression ligne 'RotationAlbumBefore' dans 'mrm_config' : " & Access.LastError, "Erreur")
                    End If
                End If
                ' Supression de la valeur 'RotationArtistBefore' si elle existe
                reader = CType(Access.ComplexQuery("SELECT IDConfig FROM mrm_config WHERE IDConfig = 'RotationArtistBefore'"), OleDbDataReader)
                If Not reader Is Nothing AndAlso reader.HasRows Then
                    If Not Access.ComplexQuery("DELETE FROM mrm_config WHERE IDConfig = 'RotationArtistBefore'") Then
                        MessageBox.Show("Suppression ligne 'RotationArtistBefore' dans 'mrm_config' : " & Access.LastError, "Erreur")
                    End If
                End If
                ' Supression de la valeur 'RotationTrackBefore' si elle existe
                reader = CType(Access.ComplexQuery("SELECT IDConfig FROM mrm_config WHERE IDConfig = 'RotationTrackBefore'"), OleDbDataReader)
                If Not reader Is Nothing AndAlso reader.HasRows Then
                    If Not Access.ComplexQuery("DELETE FROM mrm_config WHERE IDConfig = 'RotationTrackBefore'") Then
                        MessageBox.Show("Suppression ligne 'RotationTrackBefore' dans 'mrm_config' : " & Access.LastError, "Erreur")
                    End If
                End If

                ' On charge les informations
                reader = CType(Access.ComplexQuery("SELECT * FROM mrm_config"), OleDbDataReader)

                ' Si OK, tables utilisables
                If Not IsNothing(reader) AndAlso reader.HasRows Then

                    ' A fresh Hashtable replaces the one filled at the start, so keys deleted
                    ' above do not remain in the cache.
                    Me.hashConfigValues = New Hashtable()

                    ' On affecte les valeurs au tableau
                    While reader.Read()
                        Me.hashConfigValues.Add(reader.Item(0), reader.Item(1))
                    End While

                    ' After a successful reload, Usable is True whether or not the defaults were
                    ' inserted in this run.
                    Me._usable = True

                Else
                    ' The table still has no rows, or the query failed, even after the defaults
                    ' were inserted.
                    MessageBox.Show("Impossible de charger la configuration par défaut du logiciel." & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Access.LastError)
                    Me._usable = False
                End If
            End If

    End Sub

    ''' <summary>
    ''' Checks only the in-memory cache, not the table, so it reflects the state of the last load
    ''' plus any writes made through Item.
    ''' </summary>
    Public Function ConfigValueExists(ByVal Key As String) As Boolean
        Return Me.hashConfigValues.ContainsKey(Key)
    End Function
End Class
End Namespace
