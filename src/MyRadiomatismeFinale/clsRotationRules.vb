' Manages rotation lists in mrm_rotations_lists and their ordered actions in mrm_rotation_rules,
' where each rule carries an IDList and an ActionNumber giving its position. Most operations have
' two overloads, one taking the list name and resolving it to IDList, the other taking IDList
' directly. Rules are read back sorted by ActionNumber, and the insert methods number new rules
' from 1 or from the current count plus one. Every query goes through Access.ComplexQuery, and the
' shared reader, i and j fields are overwritten by each call.
Namespace MyRadiomatismeFinale
Public Class clsRotationRules
    Private reader As OleDb.OleDbDataReader
    Private i, j As Integer

#Region "Functions"

    Public Function CountLists() As Integer

        Return Access.ComplexQuery("SELECT COUNT(IDList) FROM mrm_rotations_lists")

    End Function

    Public Function GetLists() As ArrayList
        Dim lst As New ArrayList

        Dim ListRow(3) As String
        Me.reader = Access.ComplexQuery("SELECT IDList, Nom, Couleur FROM mrm_rotations_lists")
        ' A Nothing reader gives Nothing; a query that returns no rows gives an empty ArrayList.
        If IsNothing(Me.reader) Then

            Return Nothing

        Else

            Do While Me.reader.Read
                ' A new three-element array is made for each row; reusing one array would leave
                ' every entry in lst pointing at the last row read.
                ReDim ListRow(2)
                ListRow(0) = Me.reader(0)
                ListRow(1) = Me.reader(1)
                ListRow(2) = Me.reader(2)
                lst.Add(ListRow)
            Loop

            Return lst

        End If

    End Function

    ''' <summary>
    ''' Returns ID, name and colour from the first matching row; Nothing when no list matches.
    ''' </summary>
    Public Function GetList(ByVal NomListe As String) As String()

        Me.reader = Access.ComplexQuery("SELECT IDList, Nom, Couleur FROM mrm_rotations_lists WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")
        If IsNothing(Me.reader) Then

            Return Nothing

        Else

            If Not Me.reader.Read() Then Return Nothing
            Dim RetList(2) As String
            With Me.reader
                RetList(0) = .Item(0)
                RetList(1) = .Item(1)
                RetList(2) = .Item(2)
            End With
            Return RetList

        End If

    End Function

    ''' <summary>
    ''' Looks up by IDList instead of name; like the name overload it gives Nothing when the query
    ''' fails or finds no row.
    ''' </summary>
    Public Function GetList(ByVal IDListe As Integer) As String()

        Me.reader = Access.ComplexQuery("SELECT IDList, Nom, Couleur FROM mrm_rotations_lists WHERE IDList = " & IDListe)
        If IsNothing(Me.reader) Then

            Return Nothing

        Else

            If Not Me.reader.Read() Then Return Nothing
            Dim RetList(2) As String
            With Me.reader
                RetList(0) = .Item(0)
                RetList(1) = .Item(1)
                RetList(2) = .Item(2)
            End With
            Return RetList

        End If

    End Function

    Public Function ListExists(ByVal NomListe As String) As Boolean

        ' Both sides are lower-cased, so the check ignores case: Jazz matches a stored JAZZ.
        If Access.ComplexQuery("SELECT COUNT(IDList) FROM mrm_rotations_lists WHERE LCASE(Nom) = '" & clsAccess.EscapeCharacters(NomListe.ToLower) & "'") = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    Public Function AddList(ByVal NomListe As String) As Boolean

        ' New lists start with Couleur -1 until ListColor sets another value.
        Return Access.ComplexQuery("INSERT INTO mrm_rotations_lists (Nom, Couleur) VALUES ('" & clsAccess.EscapeCharacters(NomListe) & "', -1)")

    End Function

    Public Function RemoveList(ByVal NomListe As String) As Boolean

        ' Deletes only from mrm_rotations_lists; rules with this IDList are removed by
        ' RemoveAllRulesFromList.
        Return Access.ComplexQuery("DELETE * FROM mrm_rotations_lists WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")

    End Function

    Public Function RemoveList(ByVal IDListe As Integer) As Boolean

        Return Access.ComplexQuery("DELETE * FROM mrm_rotations_lists WHERE IDList = " & IDListe)

    End Function

    Public Function RenameList(ByVal NomListe As String, ByVal NewName As String) As Boolean

        ' Every list whose name equals NomListe is renamed; NewName is not checked against
        ' existing names here.
        Return Access.ComplexQuery("UPDATE mrm_rotations_lists SET Nom = '" & clsAccess.EscapeCharacters(NewName) & "' WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")

    End Function

    Public Function RenameList(ByVal IDListe As Integer, ByVal NewName As String) As Boolean

        Return Access.ComplexQuery("UPDATE mrm_rotations_lists SET Nom = '" & clsAccess.EscapeCharacters(NewName) & "' WHERE IDList = " & IDListe)

    End Function

    Public Function ListColor(ByVal NomListe As String, ByVal Couleur As Integer) As Boolean

        Return Access.ComplexQuery("UPDATE mrm_rotations_lists SET Couleur = " & Couleur & " WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")

    End Function

    Public Function CountRules(ByVal NomListe As String) As Integer

        ' The join lets rules be counted by list name; an unknown name counts 0.
        Return Access.ComplexQuery("SELECT COUNT(r.IDRule) " & _
                                   "FROM mrm_rotation_rules AS r " & _
                                   "INNER JOIN mrm_rotations_lists AS l ON l.IDList = r.IDList " & _
                                   "WHERE l.Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")

    End Function

    Public Function CountRules(ByVal IDListe As Integer) As Integer

        Return Access.ComplexQuery("SELECT COUNT(IDRule) " & _
                                   "FROM mrm_rotation_rules " & _
                                   "WHERE IDList = " & IDListe)

    End Function

    Public Function GetRules(ByVal NomListe As String) As String()

        ' Starts as an empty array, so a known list without rules returns zero elements instead of
        ' Nothing.
        Dim ruleList(-1) As String
        Me.reader = Access.ComplexQuery("SELECT IDLIst " & _
                                        "FROM mrm_rotations_lists " & _
                                        "WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")
        If Not IsNothing(Me.reader) AndAlso Me.reader.HasRows Then
            Me.reader.Read()

            ' Me.reader(0) is read while the SQL is built, before the field is replaced by the
            ' rules reader.
            Me.reader = Access.ComplexQuery("SELECT Action " & _
                                            "FROM mrm_rotation_rules " & _
                                            "WHERE IDList = " & Me.reader(0) & " " & _
                                            "ORDER BY ActionNumber ASC")
            If IsNothing(Me.reader) Then

                ' A failed rules query shows Access.LastError in a message box, while an unknown
                ' list name returns Nothing without a message.
                MsgBox(Access.LastError)
                Return Nothing

            Else

                Do While Me.reader.Read
                    Array.Resize(ruleList, ruleList.Length + 1)
                    ruleList(ruleList.Length - 1) = Me.reader(0)
                Loop

            End If

            Return ruleList

        Else

            Return Nothing

        End If

    End Function

    Public Function GetRules(ByVal IDListe As Integer) As String()

        Dim ruleList(-1) As String
        Me.reader = Access.ComplexQuery("SELECT Action " & _
                                        "FROM mrm_rotation_rules " & _
                                        "WHERE IDList = " & IDListe & " " & _
                                        "ORDER BY ActionNumber ASC")
        ' Nothing comes back only when the query fails; an IDList without rules gives an empty
        ' array.
        If IsNothing(Me.reader) Then

            Return Nothing

        Else

            Do While Me.reader.Read
                ' Grows the array by one per row: with Length 2 the new upper bound is 2, which
                ' becomes the last slot written.
                ReDim Preserve ruleList(ruleList.Length)
                ruleList(ruleList.Length - 1) = Me.reader(0)
            Loop

        End If

        Return ruleList

    End Function

    Public Function InsertIntoList(ByVal NomListe As String, ByVal Actions() As String) As Boolean

        Dim bl As Boolean = True
        Me.reader = Access.ComplexQuery("SELECT IDList FROM mrm_rotations_lists WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")
        If Not IsNothing(Me.reader) AndAlso Me.reader.HasRows Then
            Me.reader.Read()
            Me.j = Me.reader(0)
        Else
            Return False
        End If
        For Me.i = 0 To Actions.Length - 1
            ' Positions are i + 1, so actions A and B get ActionNumber 1 and 2 whatever the list
            ' already holds; And does not short-circuit, so every insert runs after a failure and
            ' the result is True only if all succeed, or True for an empty array.
            bl = bl And Access.ComplexQuery("INSERT INTO mrm_rotation_rules (IDList, `Action`, ActionNumber) VALUES (" & Me.j & ", '" & clsAccess.EscapeCharacters(Actions(Me.i)) & "', " & (Me.i + 1) & ")")
        Next
        Return bl

    End Function

    Public Function InsertIntoList(ByVal IDListe As Integer, ByVal Actions() As String) As Boolean

        Dim bl As Boolean = True
        For Me.i = 0 To Actions.Length - 1
            ' Same numbering and result rule as the name overload, without checking that IDListe
            ' exists.
            bl = bl And Access.ComplexQuery("INSERT INTO mrm_rotation_rules (IDList, Action, ActionNumber) VALUES (" & IDListe & ", '" & clsAccess.EscapeCharacters(Actions(Me.i)) & "', " & (Me.i + 1) & ")")
        Next
        Return bl

    End Function

    Public Function InsertIntoList(ByVal NomListe As String, ByVal Action As String) As Boolean

        ' The LEFT JOIN with GROUP BY returns the list's IDList and its rule count in one query,
        ' with a count of 0 when the list has no rules.
        Me.reader = Access.ComplexQuery("SELECT l.IDList, COUNT(r.IDRule) " & _
                                        "FROM mrm_rotations_lists AS l " & _
                                        "LEFT JOIN mrm_rotation_rules AS r ON r.IDList = l.IDList " & _
                                        "WHERE l.Nom = '" & clsAccess.EscapeCharacters(NomListe) & "' " & _
                                        "GROUP BY l.IDList")
        If Not IsNothing(Me.reader) AndAlso Me.reader.HasRows Then
            Me.reader.Read()
        Else
            Return False
        End If

        ' Appends after the existing rules: a list with 3 rules gets ActionNumber 4.
        Return Access.ComplexQuery("INSERT INTO mrm_rotation_rules (IDList, `Action`, ActionNumber) " & _
                                   "VALUES (" & Me.reader(0) & ", '" & clsAccess.EscapeCharacters(Action) & "', " & (Me.reader(1) + 1) & ")")

    End Function

    Public Function InsertIntoList(ByVal IDListe As Integer, ByVal Action As String) As Boolean

        ' CountRules runs first to supply the next position, e.g. 0 rules gives ActionNumber 1.
        Return Access.ComplexQuery("INSERT INTO mrm_rotation_rules (IDList, `Action`, ActionNumber) VALUES (" & IDListe & ", '" & clsAccess.EscapeCharacters(Action) & "', " & (CountRules(IDListe) + 1) & ")")

    End Function

    Public Function RemoveAllRulesFromList(ByVal NomListe As String) As Boolean

        Me.reader = Access.ComplexQuery("SELECT IDList FROM mrm_rotations_lists WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")
        If Not IsNothing(Me.reader) AndAlso Me.reader.HasRows Then
            Me.reader.Read()
            ' The name is resolved to IDList first; an unknown name returns False without
            ' deleting.
            Return Access.ComplexQuery("DELETE * FROM mrm_rotation_rules WHERE IDList = " & Me.reader(0))
        Else
            Return False
        End If

    End Function

    Public Function RemoveAllRulesFromList(ByVal IDListe As Integer) As Boolean

        Return Access.ComplexQuery("DELETE * FROM mrm_rotation_rules WHERE IDList = " & IDListe)

    End Function

#End Region

End Class
End Namespace
