<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The build and start: the schema from the resource script, the connection of a client and the
''' dummy data.
''' </summary>
Public Class BuildTests

    <Fact>
    Public Sub CreatedDatabaseConnectsWithVersionAndCountsChanges()
        ConnectNewSQLite()
        Assert.Equal("3.0.0.0", Database.SystemGet("version"))
        Assert.Equal("5432", Global.Palettenkonto_v3.My.MySettings.Default.PostgreSQL_port)

        ' tablechanges keeps a value per table. One new partner must raise the tauschpartner value
        ' by exactly one.
        Dim before As Integer = Count("SELECT value FROM tablechanges WHERE tablename = 'tauschpartner'")
        NewTauschpartner("A")
        Assert.Equal(before + 1, Count("SELECT value FROM tablechanges WHERE tablename = 'tauschpartner'"))

        ' a statement that fails leaves the connection to the next one
        Assert.False(Database.DBSpecial.ExecuteNonQuery("INSERT INTO system (key, value) VALUES ('version', '0')"))
        ' The INSERT returns False rather than throwing, while both reads of a missing column must
        ' throw. The count afterwards proves that the connection still answers.
        Assert.ThrowsAny(Of Exception)(Sub() Database.DBSpecial.GetDataset("SELECT nokey FROM system"))
        Assert.ThrowsAny(Of Exception)(Sub() Database.DBSpecial.FillDatasetWithDataAdapter("SELECT nokey FROM system", New DataSet, "system"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM tauschpartner"))
    End Sub

    <Fact>
    Public Sub SetDbStatusRegistersAndRemovesTheClient()
        Dim file As String = ConnectNewSQLite()
        Dim db As clsDatenbank = Database
        ' Registering the client is expected to give a nonzero ClientID, one connection row and
        ' the file as the autoconnect path.
        MainForm.SetDbStatus(True)
        Assert.NotEqual(0L, db.ClientID)
        Assert.Equal(1, db.ConnectionsGet.Count)
        Assert.Equal(file, Global.Palettenkonto_v3.My.MySettings.Default.DBAutoconnectpath)

        ' db keeps the old object, because Database and DBBenutzer are expected to be Nothing
        ' after SetDbStatus(False). Its connection rows must then be gone.
        MainForm.SetDbStatus(False)
        Assert.Null(Database)
        Assert.Null(DBBenutzer)
        Assert.Equal(0, db.ConnectionsGet.Count)
    End Sub

    <Fact>
    Public Sub DummyDataStaysWithinTheDemoLimits()
        ConnectNewSQLite()
        ' 1000 asks for more than the demo allows. Every table must stop at its limit, with one
        ' line per header.
        MainForm.generateDUMMYdata(True, 1000)
        Assert.Equal(GVDEMOMaxTP, Count("SELECT COUNT(*) FROM tauschpartner"))
        Assert.Equal(GVDEMOMaxLT, Count("SELECT COUNT(*) FROM ladungstraeger"))
        Assert.Equal(GVDEMOMaxTranscations, Count("SELECT COUNT(*) FROM bewegungen_kopf"))
        Assert.Equal(GVDEMOMaxTranscations, Count("SELECT COUNT(*) FROM bewegungen"))
    End Sub

End Class
