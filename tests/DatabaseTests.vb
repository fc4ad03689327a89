Imports System.Data.OleDb

''' <summary>The database through clsAccess and clsConfig, on a fresh copy of the shipped database.</summary>
Public Class DatabaseTests

    Private Shared Function OpenFresh() As clsAccess
        If Logger Is Nothing Then Logger = New ErrorLog(IO.Path.Combine(IO.Path.GetTempPath(), "mrm-tests.log"))
        NewDatabasePath()
        Return New clsAccess()
    End Function

    <Fact>
    Public Sub AFolderWithoutDatabaseGetsOneAndOpensIt()
        Dim ini As String = IO.Path.Combine(ProgramFolder, "Database.ini")
        Dim db As String = IO.Path.Combine(ProgramFolder, "Database.mrm")
        IO.File.Delete(ini)
        IO.File.Delete(db)
        If Logger Is Nothing Then Logger = New ErrorLog(IO.Path.Combine(IO.Path.GetTempPath(), "mrm-tests.log"))

        Dim acc As New clsAccess()

        Assert.Equal("Database.mrm", IO.File.ReadAllText(ini).Trim())
        Assert.True(IO.File.Exists(db))
        Assert.True(acc.ComplexQuery("SELECT COUNT(*) FROM mrm_config") > 0)
    End Sub

    <Fact>
    Public Sub ConfigValueReadsBackAfterANewConfig()
        Dim savedAccess As clsAccess = Access, savedConfig As clsConfig = Config
        Try
            Access = OpenFresh()
            Config = New clsConfig()
            Assert.True(Config.Usable)
            Assert.False(Config.ConfigValueExists("EssaiCle"))
            Config("EssaiCle") = "premier"
            Config("EssaiCle") = "l'autre"

            Dim again As New clsConfig()
            Assert.True(again.ConfigValueExists("EssaiCle"))
            Assert.Equal("l'autre", again("EssaiCle"))
            Assert.Equal("0,5", again("DefaultFadeOutTime").ToString.Replace(".", ","))
        Finally
            Access = savedAccess : Config = savedConfig
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyConfigTableIsSeededWithTheDefaults()
        Dim savedAccess As clsAccess = Access
        Try
            Access = OpenFresh()
            Assert.True(Access.ComplexQuery("DELETE FROM mrm_config"))
            Dim cfg As New clsConfig()
            Assert.True(cfg.Usable)
            Assert.Equal("5", CStr(cfg("MaxFilesInPlaylist")))
            Assert.Equal("22", CStr(cfg("PlaylistFontSize")))
        Finally
            Access = savedAccess
        End Try
    End Sub

    <Fact>
    Public Sub JetStatementsGiveTheAccessResult()
        Dim acc As clsAccess = OpenFresh()
        ' CREATE TABLE with Access types, then the columns added later (as VerifyForNewTables does).
        Assert.True(acc.CreateTable("essai", {{"ID", "COUNTER"}, {"Nom", "TEXT(50)"}, {"Actif", "YESNO"}, {"Jour", "DATETIME"}}, "ID"))
        Assert.True(acc.ComplexQuery("ALTER TABLE essai ADD COLUMN Priority NUMBER"))
        ' Double-quoted values, True, a value equal to a column name.
        Assert.True(acc.ComplexQuery("INSERT INTO essai (Nom, Actif, Jour) VALUES (""Nom"", True, NOW())"))
        Assert.True(acc.ComplexQuery("INSERT INTO essai (Nom, Actif, Jour) VALUES ('Été', False, 0)"))
        Dim r As OleDbDataReader = acc.ComplexQuery("SELECT TOP 1 ID, Nom, Actif, Jour FROM essai ORDER BY ID")
        Assert.True(r.Read())
        Assert.Equal(1, r.GetInt32(0))
        Assert.Equal("Nom", r.GetString(1))
        Assert.True(r.GetBoolean(2))
        Assert.Equal(Now.Date, r.GetDateTime(3).Date)
        Assert.False(r.Read())
        ' Case-insensitive text, LCASE, DATEDIFF in hours.
        r = acc.ComplexQuery("SELECT LCASE(Nom) FROM essai WHERE Nom = 'été' AND DATEDIFF('h', Jour, NOW()) > 24")
        Assert.True(r.Read())
        Assert.Equal("été", r.GetString(0))
        ' A date set to 0 is Jet's day 0 (the statement the program sends at each start).
        Assert.True(acc.ComplexQuery("INSERT INTO mrm_musiques (Fichier, LastPlayed, inPlaylist) VALUES ('a.wav', NOW(), True)"))
        Assert.True(acc.ComplexQuery("UPDATE mrm_musiques SET LastPlayed = 0, inPlaylist = False"))
        Assert.Equal(New Date(1899, 12, 30), CDate(acc.ComplexQuery("SELECT MAX(LastPlayed) FROM mrm_musiques")))
        ' UPDATE with an alias, DELETE *.
        Assert.True(acc.ComplexQuery("UPDATE essai AS g SET g.Nom = 'x' WHERE g.ID = 2"))
        Assert.Equal(1L, CLng(acc.ComplexQuery("SELECT COUNT(*) FROM essai WHERE Nom = 'X'")))
        Assert.True(acc.ComplexQuery("DELETE * FROM essai WHERE Actif = False"))
        Assert.Equal(1L, CLng(acc.ComplexQuery("SELECT COUNT(*) FROM essai")))
    End Sub

    <Fact>
    Public Sub AFailingStatementGivesNothingOrFalseWithTheError()
        Dim acc As clsAccess = OpenFresh()
        Assert.Null(acc.ComplexQuery("SELECT Inconnu FROM mrm_config"))
        Assert.NotNull(acc.LastError)
        Assert.Null(acc.ComplexQuery("SELECT COUNT(*) FROM table_inconnue"))
        Assert.False(acc.ComplexQuery("INSERT INTO table_inconnue VALUES (1)"))
        Assert.NotNull(acc.LastError)
        Assert.True(acc.ComplexQuery("SELECT COUNT(*) FROM mrm_config") > 0)
        Assert.Null(acc.LastError)
    End Sub

    <Fact>
    Public Sub ATransactionCommitsOrRollsBackEveryQuery()
        Dim savedAccess As clsAccess = Access
        Dim acc As clsAccess = OpenFresh()
        Access = acc
        Assert.True(acc.MakeTransaction({"INSERT INTO mrm_categories (Nom) VALUES ('A')", "INSERT INTO mrm_categories (Nom) VALUES ('B')"}))
        Assert.False(acc.MakeTransaction({"INSERT INTO mrm_categories (Nom) VALUES ('C')", "INSERT INTO table_inconnue VALUES (1)"}))
        Dim r As OleDbDataReader = acc.ComplexQuery("SELECT Nom FROM mrm_categories ORDER BY Nom")
        Dim names As New List(Of String)
        While r.Read() : names.Add(r.GetString(0)) : End While
        Assert.Equal({"A", "B"}, names)
        Access = savedAccess
    End Sub

End Class
