' Reads and writes a weekly rotation grid in mrm_rotation_grid, where each cell is keyed by day,
' hour and quarter-hour minute and points through IDList at a row of mrm_rotations_lists.
' GetListsByMinute reads one minute column across all hours of a day, SetListByDay inserts or
' updates one cell, and GetCurrentList reads the cell for the present time. Every query goes
' through Access.ComplexQuery, and the shared reader field is replaced by each call.
Namespace MyRadiomatismeFinale
Public Class clsRotationGrid
    Private reader As OleDb.OleDbDataReader
    Private al As ArrayList
    Private i As Integer, j As Integer, k As Integer
    Private str1 As String, str2 As String
    Private tabStr() As ArrayList

    Public Function GetListsByMinute(ByVal Jour As Integer, ByVal Minute As Integer) As ArrayList()

        ' A fresh 25-slot array (indices 0 to 24) is allocated on every call, so an array returned
        ' earlier is not overwritten; hours with no grid row stay Nothing.
        ReDim tabStr(24)

        Me.reader = Access.ComplexQuery("SELECT g.Heure, l.Nom, l.Couleur FROM mrm_rotation_grid AS g INNER JOIN mrm_rotations_lists AS l ON l.IDList = g.IDList WHERE g.Jour = " & Jour & " AND g.Minute = " & Minute & " ORDER BY g.Heure ASC")

        If Not IsNothing(Me.reader) AndAlso Me.reader.HasRows Then
            Do While Me.reader.Read
                Me.al = New ArrayList
                Me.al.Add(Me.reader(1))
                Me.al.Add(Me.reader(2))
                ' Heure is used as the index, so it must lie between 0 and 24; each slot holds Nom
                ' then Couleur, and a later row for the same hour replaces an earlier one.
                Me.tabStr(Me.reader.GetInt32(0)) = Me.al
            Loop
        End If

        Return Me.tabStr

    End Function

    Public Function SetListByDay(ByVal Jour As Integer, ByVal Heure As Integer, ByVal Minute As Integer, ByVal NomListe As String) As Boolean

        If NomListe = "<Pas de rotation>" Then
            NomListe = Nothing
        End If

        ' A count of 0 means insert, otherwise update in place, so repeated calls for the same
        ' cell change it rather than add rows.
        If Access.ComplexQuery("SELECT COUNT(IDCell) FROM mrm_rotation_grid AS g WHERE g.Jour = " & Jour & " AND g.Heure = " & Heure & " AND g.Minute = " & Minute) = 0 Then

            ' Also true for an empty string, since VB compares Nothing as an empty string; such
            ' cells get IDList 0.
            If NomListe = Nothing Then

                Return Access.ComplexQuery("INSERT INTO mrm_rotation_grid (Jour, Heure, `Minute`, IDList) VALUES (" & Jour & ", " & Heure & ", " & Minute & ", 0)")

            Else

                Me.reader = Access.ComplexQuery("SELECT IDList FROM mrm_rotations_lists WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")
                If Not IsNothing(Me.reader) AndAlso Me.reader.HasRows Then
                    Me.reader.Read()
                    Return Access.ComplexQuery("INSERT INTO mrm_rotation_grid (Jour, Heure, `Minute`, IDList) VALUES (" & Jour & ", " & Heure & ", " & Minute & ", " & Me.reader(0) & ")")
                Else
                    ' An unknown list name writes nothing and reports failure.
                    Return False
                End If

            End If

        Else

            If NomListe = Nothing Then

                Return Access.ComplexQuery("UPDATE mrm_rotation_grid AS g SET g.IDList = 0 WHERE g.Jour = " & Jour & " AND g.Heure = " & Heure & " AND g.Minute = " & Minute)

            Else

                Me.reader = Access.ComplexQuery("SELECT IDList FROM mrm_rotations_lists WHERE Nom = '" & clsAccess.EscapeCharacters(NomListe) & "'")
                If Not IsNothing(Me.reader) AndAlso Me.reader.HasRows Then
                    Me.reader.Read()
                    Return Access.ComplexQuery("UPDATE mrm_rotation_grid AS g SET g.IDList = " & Me.reader(0) & " " & _
                                               "WHERE g.Jour = " & Jour & " " & _
                                               "AND g.Heure = " & Heure & " " & _
                                               "AND g.Minute = " & Minute)
                Else
                    Return False
                End If

            End If

        End If

    End Function

    Public Function GetCurrentList() As String

        ' DayOfWeek gives Sunday as 0; it is remapped to 7 so days run from Monday 1 to Sunday 7.
        Me.i = Now.DayOfWeek
        If Me.i = 0 Then
            Me.i = 7
        End If
        With Now
            ' Rounds the minute down to its quarter hour, e.g. 10:37 gives 30 and 10:14 gives 0.
            If .Minute >= 45 Then
                Me.j = 45
            ElseIf .Minute >= 30 Then
                Me.j = 30
            ElseIf .Minute >= 15 Then
                Me.j = 15
            Else
                Me.j = 0
            End If
        End With
        Me.reader = Access.ComplexQuery("SELECT l.Nom FROM mrm_rotation_grid AS g INNER JOIN mrm_rotations_lists AS l ON l.IDList = g.IDList WHERE g.Jour = " & Me.i & " AND g.Heure = " & Now.Hour & " AND g.Minute = " & Me.j)

        If Not IsNothing(Me.reader) AndAlso Me.reader.HasRows Then
            Me.reader.Read()
            Return Me.reader(0)
        Else
            ' When no row joins for this slot, the result is Nothing.
            Return Nothing
        End If

    End Function

End Class
End Namespace
