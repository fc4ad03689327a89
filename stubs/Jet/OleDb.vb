' Stand-in for System.Data.OleDb's Jet provider (Microsoft.Jet.OLEDB.4.0), written for this project.
' It hands the program's SQL to SQLite through Mono.Data.Sqlite, after rewriting the Jet-only
' constructs the program sends. Only the members the program calls are here. Every command runs
' under one lock per connection, and a reader is read fully into memory when executed, so several
' readers may stay open while other commands run, from any thread.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

Public NotInheritable Class OleDbConnection
    Private ReadOnly _connectionString As String
    Friend Db As SqliteConnection
    Friend ReadOnly Gate As New Object()
    Private Shared _registered As Boolean

    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>Opens the "Data Source=" file as a SQLite database; a missing file is an error, as on Jet.</summary>
    Public Sub Open()
        Dim m = Regex.Match(_connectionString, "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase)
        If Not m.Success Then Throw New ArgumentException("Data Source absent de la chaîne de connexion.")
        Dim path = m.Groups(1).Value.Trim().Trim(""""c)
        ' The program builds Windows paths ("dir\Database.mrm"), which MONO_IOMAP maps for .NET
        ' file calls; SQLite opens the name as given, so it gets the mapped one.
        If IO.Path.DirectorySeparatorChar = "/"c AndAlso IO.File.Exists(path.Replace("\"c, "/"c)) Then path = path.Replace("\"c, "/"c)
        If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Base de données introuvable : " & path, path)
        SyncLock GetType(OleDbConnection)
            If Not _registered Then
                For Each t In {GetType(FNow), GetType(FLCase), GetType(FDateDiff), GetType(FLike), GetType(CNoCase)}
                    SqliteFunction.RegisterFunction(t)
                Next
                _registered = True
            End If
        End SyncLock
        Dim b As New SqliteConnectionStringBuilder()
        b.DataSource = path
        Db = New SqliteConnection(b.ToString())
        Db.Open()
        ' A file that is no SQLite database (e.g. an Access one) fails here rather than at each query.
        Try
            Using c As New SqliteCommand("SELECT count(*) FROM sqlite_master", Db)
                c.ExecuteScalar()
            End Using
        Catch
            Db.Close() : Db = Nothing
            Throw
        End Try
    End Sub

    Public Function CreateCommand() As OleDbCommand
        Return New OleDbCommand() With {.Connection = Me}
    End Function

    ''' <summary>Holds the connection's lock until Commit or Rollback, so no other thread's command
    ''' slips into the transaction.</summary>
    Public Function BeginTransaction() As OleDbTransaction
        Threading.Monitor.Enter(Gate)
        Try
            Return New OleDbTransaction(Me, Db.BeginTransaction())
        Catch
            Threading.Monitor.Exit(Gate)
            Throw
        End Try
    End Function

    ' Jet functions the program's SQL calls, added to SQLite.
    <SqliteFunction(Name:="NOW", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Private Class FNow
        Inherits SqliteFunction
        Public Overrides Function Invoke(a As Object()) As Object
            Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Class

    <SqliteFunction(Name:="LCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Private Class FLCase
        Inherits SqliteFunction
        Public Overrides Function Invoke(a As Object()) As Object
            If TypeOf a(0) Is DBNull Then Return a(0)
            Return LCase(CStr(a(0)))
        End Function
    End Class

    ''' <summary>DATEDIFF(interval, d1, d2) counts interval boundaries crossed, as Jet's ('h', 'n', 'd', ...).</summary>
    <SqliteFunction(Name:="DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Private Class FDateDiff
        Inherits SqliteFunction
        Public Overrides Function Invoke(a As Object()) As Object
            If TypeOf a(1) Is DBNull OrElse TypeOf a(2) Is DBNull Then Return DBNull.Value
            Return DateAndTime.DateDiff(CStr(a(0)), ToDate(a(1)), ToDate(a(2)))
        End Function
        Private Shared Function ToDate(v As Object) As Date
            If TypeOf v Is String Then Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
            Return Date.FromOADate(Convert.ToDouble(v)) ' a Jet day number
        End Function
    End Class

    ' Jet ignores case in = and LIKE for every letter; SQLite's NOCASE and LIKE fold ASCII only
    ' ('É' <> 'é'). Both are replaced; for ASCII text they order and match exactly as SQLite's own.
    <SqliteFunction(Name:="NOCASE", FuncType:=FunctionType.Collation)>
    Private Class CNoCase
        Inherits SqliteFunction
        Public Overrides Function Compare(a As String, b As String) As Integer
            Return String.CompareOrdinal(a.ToLowerInvariant(), b.ToLowerInvariant())
        End Function
    End Class

    <SqliteFunction(Name:="LIKE", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Private Class FLike
        Inherits SqliteFunction
        Public Overrides Function Invoke(a As Object()) As Object
            If TypeOf a(0) Is DBNull OrElse TypeOf a(1) Is DBNull Then Return DBNull.Value
            Dim p = "^" & Regex.Escape(CStr(a(0))).Replace("%", ".*").Replace("_", ".") & "$"
            Return If(Regex.IsMatch(CStr(a(1)), p, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant), 1L, 0L)
        End Function
    End Class
End Class

Public NotInheritable Class OleDbTransaction
    Implements IDisposable
    Private ReadOnly _connection As OleDbConnection
    Private _tx As SqliteTransaction

    Friend Sub New(connection As OleDbConnection, tx As SqliteTransaction)
        _connection = connection
        _tx = tx
    End Sub

    Public Sub Commit()
        If _tx Is Nothing Then Throw New InvalidOperationException("La transaction est déjà terminée.")
        Finish(True)
    End Sub

    ''' <summary>Does nothing once the transaction has ended (e.g. after a failed Commit, which rolls back).</summary>
    Public Sub Rollback()
        If _tx IsNot Nothing Then Finish(False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Rollback()
    End Sub

    Private Sub Finish(commit As Boolean)
        Dim tx = _tx
        _tx = Nothing
        Try
            If commit Then
                Try
                    tx.Commit()
                Catch
                    Try : tx.Rollback() : Catch : End Try
                    Throw
                End Try
            Else
                tx.Rollback()
            End If
        Finally
            tx.Dispose()
            Threading.Monitor.Exit(_connection.Gate)
        End Try
    End Sub
End Class

Public NotInheritable Class OleDbCommand
    Implements IDisposable

    Public Property CommandText As String
    Public Property Connection As OleDbConnection
    ''' <summary>Kept for the caller; SQLite's transaction belongs to the connection.</summary>
    Public Property Transaction As OleDbTransaction
    Public ReadOnly Property Parameters As New OleDbParameterCollection()

    Public Function ExecuteNonQuery() As Integer
        SyncLock Gate()
            Using c = NewCommand()
                Return c.ExecuteNonQuery()
            End Using
        End SyncLock
    End Function

    ''' <summary>The rows are all read here; the reader holds no SQLite statement.</summary>
    Public Function ExecuteReader() As OleDbDataReader
        SyncLock Gate()
            Using c = NewCommand(), r = c.ExecuteReader()
                Return New OleDbDataReader(r)
            End Using
        End SyncLock
    End Function

    ''' <summary>First column of the first row; Nothing when there is no row, DBNull for NULL.</summary>
    Public Function ExecuteScalar() As Object
        Dim r = ExecuteReader()
        If r.Read() AndAlso r.FieldCount > 0 Then Return r(0)
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    Private Function Gate() As Object
        If Connection Is Nothing OrElse Connection.Db Is Nothing Then Throw New InvalidOperationException("La connexion n'est pas ouverte.")
        Return Connection.Gate
    End Function

    Private Function NewCommand() As SqliteCommand
        Dim c As New SqliteCommand(JetSql.ToSqlite(CommandText), Connection.Db)
        For Each v In Parameters.Values
            ' Unnamed, so each ? takes the next value; stored as the SQL literals would be.
            If v Is Nothing Then v = DBNull.Value
            If TypeOf v Is Boolean Then v = If(CBool(v), 1L, 0L)
            If TypeOf v Is Date Then v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then v = CDbl(v)
            c.Parameters.Add(New SqliteParameter() With {.Value = v})
        Next
        Return c
    End Function
End Class

''' <summary>OleDb parameters are positional: each ? takes the next value, whatever its name.</summary>
Public NotInheritable Class OleDbParameterCollection
    Friend ReadOnly Values As New List(Of Object)

    Public Sub AddWithValue(parameterName As String, value As Object)
        Values.Add(value)
    End Sub
End Class

Public NotInheritable Class OleDbDataReader
    Private Shared ReadOnly IsoDate As New Regex("^\d{4}-\d\d-\d\d( \d\d:\d\d:\d\d(\.\d+)?)?$")
    Private ReadOnly _names As String()
    Private ReadOnly _rows As New List(Of Object())
    Private _pos As Integer = -1

    Friend Sub New(r As SqliteDataReader)
        ReDim _names(r.FieldCount - 1)
        For i = 0 To _names.Length - 1
            _names(i) = r.GetName(i)
        Next
        While r.Read()
            Dim row(_names.Length - 1) As Object
            For i = 0 To row.Length - 1
                row(i) = Cell(r, i)
            Next
            _rows.Add(row)
        End While
    End Sub

    ''' <summary>Mono.Data.Sqlite types values by the declared column type (YESNO -> Boolean,
    ''' DATETIME -> DateTime, TEXT -> String, ...). A DATETIME holding a Jet day number becomes that
    ''' date; an unnamed date result (MAX(LastPlayed)) becomes a DateTime as on Jet.</summary>
    Private Shared Function Cell(r As SqliteDataReader, i As Integer) As Object
        Dim v As Object
        Try
            v = r.GetValue(i)
        Catch
            Try
                Return Date.FromOADate(r.GetDouble(i))
            Catch
                Return r.GetString(i)
            End Try
        End Try
        If TypeOf v Is String AndAlso r.GetDataTypeName(i) = "" AndAlso IsoDate.IsMatch(CStr(v)) Then
            Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
        End If
        Return v
    End Function

    Public ReadOnly Property HasRows As Boolean
        Get
            Return _rows.Count > 0
        End Get
    End Property

    Public ReadOnly Property FieldCount As Integer
        Get
            Return _names.Length
        End Get
    End Property

    Public Function Read() As Boolean
        If _pos < _rows.Count Then _pos += 1
        Return _pos < _rows.Count
    End Function

    Default Public ReadOnly Property Item(i As Integer) As Object
        Get
            If _pos < 0 OrElse _pos >= _rows.Count Then Throw New InvalidOperationException("Aucune donnée pour la ligne ou la colonne.")
            Return _rows(_pos)(i)
        End Get
    End Property

    ''' <summary>Column names are matched without regard to case, as on Jet.</summary>
    Default Public ReadOnly Property Item(name As String) As Object
        Get
            For i = 0 To _names.Length - 1
                If String.Equals(_names(i), name, StringComparison.OrdinalIgnoreCase) Then Return Item(i)
            Next
            Throw New IndexOutOfRangeException(name)
        End Get
    End Property

    Public Function GetString(i As Integer) As String
        Return DirectCast(Item(i), String)
    End Function

    Public Function GetDateTime(i As Integer) As Date
        Return Convert.ToDateTime(Item(i), CultureInfo.InvariantCulture)
    End Function

    Public Function GetBoolean(i As Integer) As Boolean
        Return Convert.ToBoolean(Item(i), CultureInfo.InvariantCulture)
    End Function

    Public Function GetInt32(i As Integer) As Integer
        Return Convert.ToInt32(Item(i), CultureInfo.InvariantCulture)
    End Function

    Public Function IsDBNull(i As Integer) As Boolean
        Return TypeOf Item(i) Is DBNull
    End Function

    ''' <summary>Fills as many slots as both the array and the row have; returns that count.</summary>
    Public Function GetValues(values As Object()) As Integer
        Dim n = Math.Min(values.Length, _names.Length)
        For i = 0 To n - 1
            values(i) = Item(i)
        Next
        Return n
    End Function

    Public Sub Close()
        _rows.Clear()
    End Sub
End Class

''' <summary>Turns the Jet-only SQL the program sends into SQLite. String literals are set aside
''' first (a double-quoted one becomes single-quoted), so the rewrites never touch values.</summary>
Friend Module JetSql
    Private Const O As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private ReadOnly Literal As New Regex("'(?:[^']|'')*'|""(?:[^""]|"""")*""")
    Private ReadOnly Marker As New Regex(ChrW(1) & "(\d+)" & ChrW(2))
    Private ReadOnly Where As New Regex("\sWHERE\s", O)

    Function ToSqlite(sql As String) As String
        Dim lits As New List(Of String)
        Dim s = Literal.Replace(sql, Function(m)
                                         Dim v = m.Value
                                         If v(0) = """"c Then v = "'" & v.Substring(1, v.Length - 2).Replace("""""", """").Replace("'", "''") & "'"
                                         lits.Add(v)
                                         Return ChrW(1) & (lits.Count - 1) & ChrW(2)
                                     End Function)
        s = s.Trim().TrimEnd(";"c).TrimEnd()

        ' SELECT [DISTINCT] TOP n ... -> SELECT [DISTINCT] ... LIMIT n
        Dim t = Regex.Match(s, "^SELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+", O)
        If t.Success Then s = "SELECT " & t.Groups(1).Value & s.Substring(t.Length) & " LIMIT " & t.Groups(2).Value
        ' DELETE * FROM t -> DELETE FROM t
        s = Regex.Replace(s, "^DELETE\s+(\w+\.)?\*\s+FROM\b", "DELETE FROM", O)
        ' UPDATE t AS g SET g.col = ... -> UPDATE t AS g SET col = ... (SQLite takes no qualifier there)
        Dim u = Regex.Match(s, "^UPDATE\s+\S+\s+AS\s+(\w+)\s+SET\b", O)
        If u.Success Then
            Dim w = Where.Match(s, u.Length)
            Dim e = If(w.Success, w.Index, s.Length)
            s = s.Substring(0, u.Length) & Regex.Replace(s.Substring(u.Length, e - u.Length), "\b" & u.Groups(1).Value & "\.", "", O) & s.Substring(e)
        End If
        ' Yes/No literals are stored 0/1 (YESNO columns read back as Boolean).
        s = Regex.Replace(s, "\bTRUE\b", "1", O)
        s = Regex.Replace(s, "\bFALSE\b", "0", O)
        ' Access column types: COUNTER numbers rows (it becomes the rowid with PRIMARY KEY), text
        ' compares without regard to case, Yes/No is never Null.
        If Regex.IsMatch(s, "^(CREATE|ALTER)\s+TABLE\b", O) Then
            s = Regex.Replace(s, "\bCOUNTER\b", "INTEGER", O)
            s = Regex.Replace(s, "\b(TEXT|MEMO)(\s*\(\s*\d+\s*\))?", "$1 COLLATE NOCASE", O)
            s = Regex.Replace(s, "\b(YESNO|BIT)\b", "$1 NOT NULL DEFAULT 0", O)
        End If
        Return Marker.Replace(s, Function(m) lits(CInt(m.Groups(1).Value)))
    End Function
End Module

End Namespace
