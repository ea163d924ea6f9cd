''' <summary>
''' Helpers shared by the tests: a new database made by the program's own script and connected
''' through ConnectToDatabase, as the Create menu does.
''' </summary>
Module TestDatabase

    Sub New()
        ml.setFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language.txt"), True)
    End Sub

    ''' <summary>The main window as the program reaches it (its default instance), loaded.</summary>
    Function MainForm() As frmMain
        Dim form As frmMain = Global.Palettenkonto_v3.My.MyProject.Forms.frmMain
        If Not form.Visible Then form.Show()
        Return form
    End Function

    Function NewSQLiteFile() As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "pkt3test_" & Guid.NewGuid.ToString("N") & ".db")
        Assert.Equal("", New clsDBSQLite(file).DBCreate())
        Return file
    End Function

    ''' <summary>Creates a new SQLite database and connects to it, unlicensed.</summary>
    Function ConnectNewSQLite() As String
        MainForm.SetDbStatus(False)
        Licence.Clean()
        Dim file As String = NewSQLiteFile()
        Assert.True(ConnectToDatabase(clsDatenbank.DBTypes.SQLite, file))
        Return file
    End Function

    ''' <summary>Runs the action while the SQLite file is out of reach, as when its share drops.</summary>
    Sub WithoutDatabaseFile(file As String, action As Action)
        IO.File.Move(file, file & ".away")
        Try
            action()
        Finally
            IO.File.Delete(file)
            IO.File.Move(file & ".away", file)
        End Try
    End Sub

    Function Count(sql As String) As Integer
        Return CInt(Database.DBSpecial.GetDataset(sql).Tables("table").Rows(0).Item(0))
    End Function

    Function NewTauschpartner(kurzbez As String) As clsTauschpartner
        Dim tp As New clsTauschpartner
        tp.kurzbez = kurzbez
        Assert.True(tp.Update())
        Return tp
    End Function

    ''' <summary>Saves a booking with one carrier line, as the booking dialog does.</summary>
    Function Book(tp1 As Integer, tp2 As Integer, lt As Integer, tp1_lt As Integer, tp2_lt As Integer, zeit As Date, Optional belegnr As String = "") As clsBuchung
        If DBBenutzer Is Nothing Then DBBenutzer = New clsBenutzer(0, "Tester", "")
        Dim buchung As New clsBuchung(tp1, tp2, zeit)
        buchung.belegnr = belegnr
        buchung.AddBewegung(0, lt, tp1_lt, 1, tp2_lt, 1, "")
        Assert.True(buchung.UpdateComplete())
        Return buchung
    End Function

    Function NewLadungstraeger(kurzbez As String) As clsLadungstraeger
        Dim lt As New clsLadungstraeger
        lt.kurzbez = kurzbez
        Assert.True(lt.Update())
        Return lt
    End Function

End Module
