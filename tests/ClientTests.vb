Imports System.Reflection

''' <summary>
''' Several clients on one database: change polling, the connection rows and the licence gate.
''' </summary>
Public Class ClientTests

    <Fact>
    Public Sub ChangesOfAnotherClientRefreshTheGridsButOwnChangesDoNot()
        Dim file As String = ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        Dim raised As Integer = 0
        ' raised counts how often DBContentChange fires.
        AddHandler Database.DBContentChange, Sub() raised += 1

        NewTauschpartner("OWN")
        ' The call with False runs first, then a plain check. Neither may report this client's own
        ' insert.
        Database.CheckDBchangeState(False)
        Database.CheckDBchangeState()
        Assert.Equal(0, raised)

        ' A second connection on the same file plays another client. Its insert must fire the
        ' event once and bring the partner grid to two rows, and a further check with nothing new
        ' must not fire it again.
        Dim other As New clsDBSQLite(file)
        Assert.True(other.ExecuteNonQuery("INSERT INTO tauschpartner (kurzbez) VALUES ('OTHER')"))
        Database.CheckDBchangeState()
        Assert.Equal(1, raised)
        Assert.Equal(2, form.grdTauschpartner.Rows.Count)
        Database.CheckDBchangeState()
        Assert.Equal(1, raised)
    End Sub

    <Fact>
    Public Sub ConnectionRowsAreAddedTickedAndKilled()
        ConnectNewSQLite()
        ' ConnectionAdd returns the id of the new row. Each tick is expected to raise the tick by
        ' one, so two ticks read 2, and the kill removes the row.
        Dim id As Long = Database.ConnectionAdd
        Assert.NotEqual(0L, id)
        Assert.True(Database.ConnectionTick(id))
        Assert.True(Database.ConnectionTick(id))
        Assert.Equal(2, Database.ConnectionsGet.Single.tick)
        Assert.True(Database.ConnectionKill(id))
        Assert.Empty(Database.ConnectionsGet)
    End Sub

    <Fact>
    Public Sub GateDropsAClientWhoseTickStoodStillAndKeepsATickingOne()
        ConnectNewSQLite()
        Licence.load()
        Dim dead As Long = Database.ConnectionAdd
        Dim alive As Long = Database.ConnectionAdd
        Dim gate As New frmExpiredLicence
        ' The check is private, so it is reached by reflection and run once per round.
        Dim check As MethodInfo = GetType(frmExpiredLicence).GetMethod("CheckDBZugriffslizenzen", BindingFlags.NonPublic Or BindingFlags.Instance)

        ' Only alive ticks, yet both rows must survive six checks. On the seventh check the row
        ' that never ticked is dropped, and only alive's id remains, as a string.
        For round As Integer = 1 To 6
            Database.ConnectionTick(alive)
            check.Invoke(gate, Nothing)
            Assert.Equal(2, Database.ConnectionsGet.Count)
        Next
        Database.ConnectionTick(alive)
        check.Invoke(gate, Nothing)
        Assert.Equal({alive.ToString}, Database.ConnectionsGet.Select(Function(c) c.id))
        ' The gate stays shut while another client is listed, and opens once alive is killed and
        ' the check runs again.
        Assert.False(gate.GateOpen)

        Database.ConnectionKill(alive)
        check.Invoke(gate, Nothing)
        Assert.True(gate.GateOpen)
    End Sub

End Class
