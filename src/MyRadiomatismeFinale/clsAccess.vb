Imports System.Data.OleDb
Imports MyRadiomatismeFinale.modVars

Namespace MyRadiomatismeFinale

Public Class clsAccess
    Private AccCon As OleDbConnection
    Private AccCmd As OleDbCommand
    Private _LastError As String

    ''' <summary>
    ''' Scratch strings reused by the constructor and by CreateTable, so their contents only matter
    ''' during one call.
    ''' </summary>
    Private tempStr, tempStr2 As String

    ''' <summary>
    ''' These flags are reset and recomputed on every ComplexQuery call, under its lock.
    ''' </summary>
    Private FoundSelectCommand As Boolean
    Private FoundExecuteScalarCommand As Boolean
    Private FoundInsertOrCreateCommand As Boolean
    Private VerifyExecuted As Boolean

    Public Sub New(Optional ByVal ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=[DEFAULT]")
        If (Not IO.File.Exists(My.Application.Info.DirectoryPath & "\Database.ini")) Then
            IO.File.AppendAllText(My.Application.Info.DirectoryPath & "\Database.ini", "Database.mrm")
        End If

        ' An empty or whitespace-only ini leaves "" here. In VB, "" equals Nothing, so the next
        ' test skips it and the check below throws.
        tempStr = IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\Database.ini").Trim()

        ' The path is treated as absolute when it starts with a drive letter followed by ":\" or
        ' ":/", with "\\", or with "/" (Linux). Otherwise it is resolved against the program folder,
        ' so "Database.mrm" becomes "<program folder>\Database.mrm".
        If tempStr <> Nothing AndAlso Not Mid(tempStr, 2, 2) = ":/" AndAlso Not Mid(tempStr, 2, 2) = ":\" AndAlso Not tempStr.StartsWith("\\") AndAlso Not tempStr.StartsWith("/") Then
            tempStr = My.Application.Info.DirectoryPath & "\" & tempStr
        End If

        If tempStr.Trim() = Nothing Then
            Throw New Exception("Impossible de récupérer le nom de la base de données à utiliser.")
        End If

        If Not IO.File.Exists(tempStr) Then
            Try
                ' Copies the embedded Database resource to the resolved path, so that a fresh
                ' install starts from that template database.
                IO.File.WriteAllBytes(tempStr, My.Resources.Database)
            Catch
                Throw New Exception("Impossible de créer la base de données dans le répertoire spécifié." & vbNewLine & "Vérifiez que vous disposez bien des privilèges requis et relancez My Prireno Finale.")
            End Try
        End If

        ' Only the "[DEFAULT]" placeholder is replaced, so a caller's own connection string is
        ' used as given.
        ConnectionString = ConnectionString.Replace("[DEFAULT]", tempStr)

        ' Ouvrir la connexion
        AccCon = New OleDbConnection(ConnectionString)
        Try
            AccCon.Open()
        Catch ex As Exception
            ' The provider's message goes only to the log, and the caller gets the generic text.
            Logger.LogMessage("Erreur de chargement de la base de données :" & vbNewLine & vbTab & ex.Message)
            Throw New Exception("Impossible de se connecter à la base de données." & vbNewLine & "Le fichier est peut-être déjà en cours d'utilisation.")
        End Try
    End Sub

    Public ReadOnly Property LastError() As String
        Get
            Return _LastError
        End Get
    End Property

    Public Shared Function EscapeCharacters(ByVal str As String) As String
        ' Both Nothing and "" return Nothing. Otherwise each quote is doubled, so "O'Neil" becomes
        ' "O''Neil" for use inside a quoted SQL literal.
        If str = Nothing Then Return Nothing
        Return str.Replace("'", "''")
    End Function

    Public Function ComplexQuery(ByVal QueryString As String, Optional ByRef NombreValeursRetournees As Long = 0) As Object
        ' The command and the flags are fields shared by the UI thread, the timers and the workers.
        SyncLock Me
        VerifyExecuted = False
        _LastError = Nothing

        ' The prefix tests are case-sensitive. "SELECT COUNT(*) FROM t" goes to ExecuteScalar,
        ' "SELECT * FROM t" returns a reader, and "UPDATE t SET ..." returns True with the
        ' affected row count in NombreValeursRetournees. A lowercase "select" falls into the
        ' non-query branch.
        FoundSelectCommand = QueryString.StartsWith("SELECT")
        FoundExecuteScalarCommand = QueryString.StartsWith("SELECT COUNT(") Or _
                                    QueryString.StartsWith("SELECT MAX(") Or _
                                    QueryString.StartsWith("SELECT MIN(") Or _
                                    QueryString.StartsWith("SELECT SUM(")
        FoundInsertOrCreateCommand = QueryString.StartsWith("INSERT ") Or _
                                           QueryString.StartsWith("CREATE ")

        AccCmd = AccCon.CreateCommand()
        AccCmd.CommandText = QueryString
        ' OleDb binds parameters by position, so the "?" name is ignored and the order of the
        ' values must match the order of the placeholders.
        If Not IsNothing(QueryParameters) Then
            For Each Value As Object In QueryParameters : AccCmd.Parameters.AddWithValue("?", Value) : Next
        End If

        Try
            If FoundSelectCommand And Not FoundExecuteScalarCommand Then
                ' The reader outlives the disposed command and is left for the caller to close.
                ComplexQuery = AccCmd.ExecuteReader()
            ElseIf FoundSelectCommand And FoundExecuteScalarCommand Then
                ComplexQuery = AccCmd.ExecuteScalar()
            Else
                VerifyExecuted = FoundInsertOrCreateCommand
                NombreValeursRetournees = AccCmd.ExecuteNonQuery()
                ComplexQuery = True
            End If
        Catch ex As Exception
            Logger.LogMessage("Erreur lors d'une requête : " & vbNewLine & _
                                     vbTab & "Requête : " & QueryString & vbNewLine & _
                                     vbTab & "Erreur : " & ex.Message)
            _LastError = ex.Message
            ' After an error, SELECT forms return Nothing and every other statement returns False.
            ' LastError holds the message.
            If FoundInsertOrCreateCommand Then
                ComplexQuery = False
                VerifyExecuted = False
            ElseIf FoundSelectCommand And Not FoundExecuteScalarCommand Then
                ComplexQuery = Nothing
            ElseIf FoundSelectCommand And FoundExecuteScalarCommand Then
                ComplexQuery = Nothing
            ElseIf FoundInsertOrCreateCommand Then
                ComplexQuery = False
            Else
                ComplexQuery = False
            End If
        End Try

        AccCmd.Dispose()

        If VerifyExecuted AndAlso FoundInsertOrCreateCommand Then
            ComplexQuery = True
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Only ParameterQuery sets this, and only for the length of one ComplexQuery call.
    ''' </summary>
    Private QueryParameters() As Object

    ''' <summary>
    ''' ComplexQuery for a query whose values are passed as parameters: each ? takes the next value.
    ''' </summary>
    Public Function ParameterQuery(ByVal QueryString As String, ByVal ParamArray Values() As Object) As Object
        ' The lock is re-entrant on the same thread, so ComplexQuery can take it again. Holding it
        ' across both steps stops another thread's query from picking up these values.
        SyncLock Me
            QueryParameters = Values
            Try
                Return ComplexQuery(QueryString)
            Finally
                ' Clearing in Finally means later plain ComplexQuery calls never reuse these
                ' parameters, even when the query throws.
                QueryParameters = Nothing
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Runs every statement in order inside one transaction. At the first exception all of them are
    ''' rolled back, LastError is set, and False is returned.
    ''' </summary>
    Public Function MakeTransaction(ByVal Queries() As String) As Boolean
        AccCmd = AccCon.CreateCommand()
        AccCmd.Transaction = AccCon.BeginTransaction()

        Try
            For i As Integer = 0 To Queries.Length - 1
                AccCmd.CommandText = Queries(i)
                AccCmd.ExecuteNonQuery()
            Next
            AccCmd.Transaction.Commit()
            MakeTransaction = True
        Catch ex As Exception
            _LastError = ex.Message
            Logger.LogMessage("Erreur lors d'une requête par transaction : " & vbNewLine & _
                                     vbTab & ex.Message)
            AccCmd.Transaction.Rollback()
            MakeTransaction = False
        End Try

        If Not IsNothing(AccCmd.Transaction) Then
            AccCmd.Transaction.Dispose()
        End If
        AccCmd.Dispose()
    End Function

    ''' <summary>
    ''' Columns is an n-by-2 array of name and type, so Length \ 2 gives n. With
    ''' {{"Id","COUNTER"},{"Nom","TEXT(50)"}} and PrimaryKey "Id", the statement is "CREATE TABLE T
    ''' (Id COUNTER, Nom TEXT(50), CONSTRAINT c1 PRIMARY KEY (Id) )". With no key, the trailing ", "
    ''' is cut off.
    ''' </summary>
    Public Function CreateTable(ByVal TableName As String, ByVal Columns As Object(,), Optional ByVal PrimaryKey As String = Nothing) As Boolean
        tempStr = Nothing
        tempStr2 = Nothing

        For i As Integer = 0 To Columns.Length \ 2 - 1
            tempStr &= Columns(i, 0) & " " & Columns(i, 1) & ", "
        Next i

        If PrimaryKey Is Nothing Then
            tempStr = tempStr.Substring(0, tempStr.Length - 2)
        End If

        If Not PrimaryKey = Nothing Then
            tempStr2 = "CONSTRAINT c1 PRIMARY KEY (" & PrimaryKey & ") "
        End If

        ' CREATE takes the non-query path, so the result is already True or False.
        Return CBool(Me.ComplexQuery("CREATE TABLE " & EscapeCharacters(TableName) & " " & _
                                                "(" & tempStr & tempStr2 & ")"))
    End Function

    ''' <summary>
    ''' DBNull becomes Nothing, and any other value is converted with CStr.
    ''' </summary>
    Public Function VerifyValue(ByVal Text As Object) As String
        If IsDBNull(Text) Then Return Nothing
        Return CStr(Text)
    End Function
End Class

End Namespace
