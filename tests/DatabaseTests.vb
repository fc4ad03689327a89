Imports System.Data.OleDb

''' <summary>The database through clsAccess and clsConfig, on a fresh copy of the shipped database.</summary>
Public Class DatabaseTests

    Public Sub New()
        ' The program starts first, so the globals' module (and its file dialogs) is made on its
        ' window's thread, as when it starts itself.
        Program()
    End Sub

    ''' <summary>
    ''' A logger is created only if none exists. NewDatabasePath then sets up a new database path
    ''' and a new clsAccess is opened on it. Callers that swap the global Access put the old one
    ''' back themselves.
    ''' </summary>
    Private Shared Function OpenFresh() As clsAccess
        If Logger Is Nothing Then Logger = New ErrorLog(IO.Path.Combine(IO.Path.GetTempPath(), "mrm-tests.log"))
        NewDatabasePath()
        Return New clsAccess()
    End Function

    <Fact>
    Public Sub AFolderWithoutDatabaseGetsOneAndOpensIt()
        Dim ini As String = IO.Path.Combine(ProgramFolder, "Database.ini")
        Dim db As String = IO.Path.Combine(ProgramFolder, "Database.mrm")
        ' Both files are deleted, so the clsAccess constructor has to create them. The asserts
        ' check that the ini names the new database file and that its config table has rows.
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
        ' The program's globals are saved and restored in Finally, so the other tests keep using
        ' the program's database and config.
        Dim savedAccess As clsAccess = Access, savedConfig As clsConfig = Config
        Try
            Access = OpenFresh()
            Config = New clsConfig()
            Assert.True(Config.Usable)
            Assert.False(Config.ConfigValueExists("EssaiCle"))
            ' The key is written twice. A new clsConfig loading from the table must read back only
            ' the second value, apostrophe included.
            Config("EssaiCle") = "premier"
            Config("EssaiCle") = "l'autre"

            Dim again As New clsConfig()
            Assert.True(again.ConfigValueExists("EssaiCle"))
            Assert.Equal("l'autre", again("EssaiCle"))
            ' Replace makes the check independent of the decimal separator: "0.5" and "0,5" both
            ' become "0,5".
            Assert.Equal("0,5", again("DefaultFadeOutTime").ToString.Replace(".", ","))
        Finally
            Access = savedAccess : Config = savedConfig
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyConfigTableIsSeededWithTheDefaultsAndAnyTableGetsTheNewKeys()
        Dim savedAccess As clsAccess = Access
        Try
            Access = OpenFresh()
            ' For a statement that returns no rows, ComplexQuery gives True on success, as the
            ' asserts here expect.
            Assert.True(Access.ComplexQuery("DELETE FROM mrm_config"))
            Dim cfg As New clsConfig()
            Assert.True(cfg.Usable)
            Assert.Equal("5", CStr(cfg("MaxFilesInPlaylist")))
            Assert.Equal("22", CStr(cfg("PlaylistFontSize")))
            ' A table that has rows gets the newer keys and loses the obsolete ones too
            Assert.True(Access.ComplexQuery("DELETE FROM mrm_config WHERE IDConfig = 'PlaylistFontSize'"))
            ' An obsolete key is inserted and a current one deleted. The next load must restore
            ' the current key and drop the obsolete one.
            Assert.True(Access.ComplexQuery("INSERT INTO mrm_config VALUES ('RotationAlbumBefore', '1')"))
            cfg = New clsConfig()
            Assert.Equal("22", CStr(cfg("PlaylistFontSize")))
            Assert.False(cfg.ConfigValueExists("RotationAlbumBefore"))
        Finally
            Access = savedAccess
        End Try
    End Sub

    <Fact>
    Public Sub AFailingStatementGivesNothingOrFalseWithTheError()
        Dim acc As clsAccess = OpenFresh()
        ' A failing SELECT gives Nothing and a failing INSERT gives False, and both set LastError.
        Assert.Null(acc.ComplexQuery("SELECT Inconnu FROM mrm_config"))
        Assert.NotNull(acc.LastError)
        Assert.Null(acc.ComplexQuery("SELECT COUNT(*) FROM table_inconnue"))
        Assert.False(acc.ComplexQuery("INSERT INTO table_inconnue VALUES (1)"))
        Assert.NotNull(acc.LastError)
        Assert.True(acc.ComplexQuery("SELECT COUNT(*) FROM mrm_config") > 0)
        ' A successful query leaves LastError at Nothing again.
        Assert.Null(acc.LastError)
    End Sub

    <Fact>
    Public Sub ATransactionCommitsOrRollsBackEveryQuery()
        Dim savedAccess As clsAccess = Access
        Dim acc As clsAccess = OpenFresh()
        Access = acc
        Assert.True(acc.MakeTransaction({"INSERT INTO mrm_categories (Nom) VALUES ('A')", "INSERT INTO mrm_categories (Nom) VALUES ('B')"}))
        ' The second statement fails on an unknown table, so the insert of 'C' is rolled back with
        ' it. Only A and B remain, in name order.
        Assert.False(acc.MakeTransaction({"INSERT INTO mrm_categories (Nom) VALUES ('C')", "INSERT INTO table_inconnue VALUES (1)"}))
        Dim r As OleDbDataReader = acc.ComplexQuery("SELECT Nom FROM mrm_categories ORDER BY Nom")
        Dim names As New List(Of String)
        While r.Read() : names.Add(r.GetString(0)) : End While
        Assert.Equal({"A", "B"}, names)
        Access = savedAccess
    End Sub

End Class
