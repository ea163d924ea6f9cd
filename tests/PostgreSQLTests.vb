''' <summary>
''' The same jobs on the PostgreSQL server of this machine (127.0.0.1, user pkt3, see README),
''' where the program takes other paths than on SQLite: keys from sequences, the schema script,
''' backup and restore. Without the server these tests fail.
''' </summary>
Public Class PostgreSQLTests

    ''' <summary>
    ''' These are the connection data of the local test server. Each test creates its own database,
    ''' so tests never share rows.
    ''' </summary>
    Private Const Server As String = "127.0.0.1"
    Private Const Port As String = "5432"
    Private Const User As String = "pkt3"
    Private Const Password As String = "pkt3"

    Private Function NewPostgreSQLDatabase() As String
        ' The client is disconnected and Licence.Clean runs before the new database is made.
        MainForm.SetDbStatus(False)
        Licence.Clean()
        ' The name is pkt3test_ plus the first 12 hex digits of a new GUID, so each call gets a
        ' database of its own.
        Dim name As String = "pkt3test_" & Guid.NewGuid.ToString("N").Substring(0, 12)
        ' DBCreate is expected to return an empty string on success, so any text here fails the
        ' test.
        Assert.Equal("", New clsDBPostgreSQL(name, Server, Port, User, Password).DBCreate())
        Assert.True(ConnectToDatabase(clsDatenbank.DBTypes.PostgreSQL, name, Server, Port, User, Password))
        ' No login runs here, so the user is set by hand.
        DBBenutzer = New clsBenutzer(0, "Tester", "")
        Return name
    End Function

    <Fact>
    Public Sub CreatedDatabaseGivesKeysAndCountsChanges()
        NewPostgreSQLDatabase()
        Assert.Equal("3.0.0.0", Database.SystemGet("version"))
        Dim a As clsTauschpartner = NewTauschpartner("A")
        Dim b As clsTauschpartner = NewTauschpartner("B")
        ' On a new database the first two partners are expected to get keys 1 and 2, and both
        ' inserts raise the tablechanges value to 2.
        Assert.Equal(1, CInt(a.key))
        Assert.Equal(2, CInt(b.key))
        Assert.Equal(2, Count("SELECT value FROM tablechanges WHERE tablename = 'tauschpartner'"))
        ' a statement that fails leaves the connection to the next one
        Assert.False(Database.DBSpecial.ExecuteNonQuery("INSERT INTO system (key, value) VALUES ('version', '0')"))
        Assert.ThrowsAny(Of Exception)(Sub() Database.DBSpecial.GetDataset("SELECT nokey FROM system"))
        Assert.ThrowsAny(Of Exception)(Sub() Database.DBSpecial.FillDatasetWithDataAdapter("SELECT nokey FROM system", New DataSet, "system"))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM tauschpartner"))

        ' The first booking must get header key 1, and its line must point to that header.
        Dim buchung As clsBuchung = Book(a.key, b.key, NewLadungstraeger("EURO").key, 5, 0, Now)
        Assert.Equal(1, buchung.kopf_key)
        Assert.Equal(1, Count("SELECT bewegungen_kopf_key FROM bewegungen"))

        ' Registering the client after the data is in must give one connection row and a nonzero
        ' ClientID.
        MainForm.SetDbStatus(True)
        Assert.Equal(1, Database.ConnectionsGet.Count)
        Assert.NotEqual(0L, Database.ClientID)
    End Sub

    <Fact>
    Public Sub AccountSumsOnBookingsInBothDirections()
        NewPostgreSQLDatabase()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        Dim main As clsTauschpartner = NewTauschpartner("MAIN")
        Dim other As clsTauschpartner = NewTauschpartner("OTHER")
        Dim euro As clsLadungstraeger = NewLadungstraeger("EURO")
        ' Each tuple is from, to and the two quantities, all on one date: main receives 10, other
        ' receives 3, main gives 2. The sum for main is then 10 - 3 - 2 = 5.
        For Each b In {(main.key, other.key, 10, 0), (other.key, main.key, 3, 0), (main.key, other.key, 0, 2)}
            Book(b.Item1, b.Item2, euro.key, b.Item3, b.Item4, New Date(2026, 1, 10))
        Next

        Database.mainkey = main.key
        form.RefreshAllGrids(other.key)
        Assert.Equal(5, CInt(form.grdKontoSumme.Rows(0).Cells("Saldo").Value))
        Assert.Equal(3, form.grdKonto.Rows.Count)
        ' An opening balance of 20, set directly, is added to the balance of 5 for a Bestand of
        ' 25.
        Database.AnfangsbestandSet(main.key, euro.key, 20)
        form.grdTauschpartner.SelectAll()
        Assert.Equal(25, CInt(form.grdKontoSumme.Rows(0).Cells("Bestand").Value))
    End Sub

    <Fact>
    Public Sub BackupRestoresIntoANewDatabaseAndKeysGoOn()
        NewPostgreSQLDatabase()
        Dim form As frmMain = MainForm()
        Dim a As clsTauschpartner = NewTauschpartner("A")
        ' A quote in a name and a line break in the text must survive backup and restore
        ' unchanged.
        Dim b As clsTauschpartner = NewTauschpartner("O'Neil")
        Dim buchung As New clsBuchung(a.key, b.key, Now)
        buchung.text = "zwei" & vbCrLf & "Zeilen"
        buchung.AddBewegung(0, NewLadungstraeger("EURO").key, 5, 1, 0, 1, "")
        Assert.True(buchung.UpdateComplete())

        Dim folder As String = Path.Combine(Path.GetTempPath(), "pkt3backup_" & Guid.NewGuid.ToString("N"))
        ' The backup goes into a fresh folder, where exactly one .pkt3backup file is expected.
        Assert.True(BackupDatabase(folder, form))
        Dim file As String = Directory.GetFiles(folder, "*.pkt3backup").Single

        ' The restore goes into a second, empty database.
        NewPostgreSQLDatabase()
        Assert.True(RestoreDatabase(file, form))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM tauschpartner"))
        Assert.Equal("zwei" & vbCrLf & "Zeilen", Database.DBSpecial.GetDataset("SELECT text FROM bewegungen_kopf").Tables("table").Rows(0)(0))
        ' The next partner must get key 3, so new keys are expected to continue after the restored
        ' ones.
        Assert.Equal(3, CInt(NewTauschpartner("C").key))
        ' The version row must come back with the restore, or be written again by it.
        Assert.Equal("3.0.0.0", Database.SystemGet("version"))
    End Sub

End Class
