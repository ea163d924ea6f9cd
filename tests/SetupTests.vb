''' <summary>
''' Database setup, users and login, trash, autonumber, groups, backup and restore, grid layouts,
''' through the program's classes and windows on a new SQLite database.
''' </summary>
Public Class SetupTests

    ''' <summary>
    ''' This saves a user whose group may edit partners and edit or delete bookings, with the right
    ''' to create partners as given. Update must succeed.
    ''' </summary>
    Private Function NewUser(name As String, password As String, mayCreatePartners As Boolean) As clsBenutzer
        Dim rechte As New clsRechtgruppe
        rechte.rightGroupTauschpartner.rightCreate = mayCreatePartners
        rechte.rightGroupTauschpartner.rightEdit = True
        rechte.rightGroupTransaction.rightEditKill = True
        Dim benutzer As New clsBenutzer(0, name, password, rechte)
        Assert.True(benutzer.Update())
        Return benutzer
    End Function

    <Fact>
    Public Sub RightsAreStoredAndLoginAcceptsOnlyTheRightPassword()
        Dim file As String = ConnectNewSQLite()
        Dim anna As clsBenutzer = NewUser("anna", "geheim1", False)
        ' The only user must load with the password as typed and with the same rights string as
        ' the saved object.
        Dim loaded As clsBenutzer = BenutzerLoadAll.Single
        Assert.Equal("geheim1", loaded.kennwort)
        Assert.Equal(GenerateRightString(anna), GenerateRightString(loaded))
        Assert.False(loaded.Rechtgruppe.rightGroupTauschpartner.rightCreate)
        Assert.True(loaded.Rechtgruppe.rightGroupTransaction.rightEditKill)
        ' The rights string must round-trip: rights built from it give the same string again.
        Assert.Equal(GenerateRightString(loaded), GenerateRightString(New clsBenutzer(0, "", "", GetRightsFromString(GenerateRightString(loaded)))))

        ' the rights tree: a tick on a user or group node changes no right, a tick on a right does
        Dim setup As New frmEinstellungenDB
        setup.Show()
        setup.tvBenutzer.Nodes(0).Checked = True
        setup.tvBenutzer.Nodes(0).Nodes("rightGroupTauschpartner").Checked = True
        setup.tvBenutzer.Nodes(0).Nodes("rightGroupTauschpartner").Nodes("rightCreate").Checked = True
        Assert.True(setup.tmpEinstellungen.colBenutzer.Single.Rechtgruppe.rightGroupTauschpartner.rightCreate)
        setup.Dispose()

        ' With benutzersteuerung set to 1, reconnecting is expected to open frmLogin.
        Database.SystemSet("benutzersteuerung", "1")
        MainForm.SetDbStatus(False)
        Messages.Clear()
        ' There are three answers in order: a wrong password, OK to message012, and exit on the
        ' login window that comes back. The database must then stay closed.
        Answer(Sub(login)
                   CType(login, frmLogin).tbloginusername.Text = "anna"
                   CType(login, frmLogin).tbloginpassword.Text = "falsch"
                   CType(login, frmLogin).btnok.PerformClick()
               End Sub,
               Reply(DialogResult.OK),
               Sub(login) CType(login, frmLogin).btnexit.PerformClick())
        MainForm.SetDbStatus(ConnectToDatabase(clsDatenbank.DBTypes.SQLite, file))
        Assert.Equal(ml.getML("message012"), Messages.Single)
        Assert.Null(Database)

        Answer(Sub(login)
                   ' The name is typed in capitals and still logs in as anna, so names are
                   ' expected to match without regard to case.
                   CType(login, frmLogin).tbloginusername.Text = "ANNA"
                   CType(login, frmLogin).tbloginpassword.Text = "geheim1"
                   CType(login, frmLogin).btnok.PerformClick()
               End Sub)
        MainForm.SetDbStatus(ConnectToDatabase(clsDatenbank.DBTypes.SQLite, file))
        Assert.Equal("anna", DBBenutzer.benutzername)

        ' anna may not create partners, so the new-partner button must give message013 and leave
        ' the table empty.
        Answer(Reply(DialogResult.OK))
        MainForm.btnTauschpartnerNew.PerformClick()
        Assert.Equal(ml.getML("message013"), Messages.Last)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM tauschpartner"))
    End Sub

    <Fact>
    Public Sub DatabaseSettingsAreSavedAndLoaded()
        Dim file As String = ConnectNewSQLite()
        Dim settings As New clsEinstellungenDB
        settings.Load()
        ' Only user field 2 is set and field 1 is left alone, so the reload shows that each field
        ' keeps its own values.
        settings.userfield_name(2) = "Fahrer"
        settings.userfield_active(2) = True
        settings.Userfield_FillType(2) = clsEinstellungenDB.UserfieldFillTypes.Userlist
        settings.BuchungOhneZeit = True
        settings.DBcheckIntervall = 30
        settings.AutonumberMask = "R-####"
        settings.AutonumberField = New clsAutonumfield(clsEinstellungenDB.AutonumField.belegnr)
        settings.colDoublecheckfields.First(Function(f) f.eName = clsEinstellungenDB.DoubleCheckField.text).Checked = True
        ' UpdateAll is expected to save every setting changed above, which the new object then
        ' loads.
        settings.UpdateAll()

        Dim liste As New clsUserlist(2)
        ' changed marks the entry for writing. The write must fail while the database file is away
        ' and succeed afterwards.
        liste.AddData(New clsUserlistData With {.value = "Meier", .changed = True})
        WithoutDatabaseFile(file, Sub() Assert.False(liste.WriteToDB()))
        Assert.True(liste.WriteToDB())

        Dim loaded As New clsEinstellungenDB
        loaded.Load()
        Assert.Equal("Fahrer", loaded.userfield_name(2))
        Assert.True(loaded.userfield_active(2))
        Assert.False(loaded.userfield_active(1))
        Assert.Equal(clsEinstellungenDB.UserfieldFillTypes.Userlist, loaded.Userfield_FillType(2))
        Assert.True(loaded.BuchungOhneZeit)
        Assert.Equal(30, loaded.DBcheckIntervall)
        Assert.Equal("R-####", loaded.AutonumberMask)
        Assert.Equal("belegnr", loaded.AutonumberField.ENUMName)
        Assert.True(loaded.colDoublecheckfields.First(Function(f) f.eName = clsEinstellungenDB.DoubleCheckField.text).Checked)

        Dim combo As New ComboBox
        ' The combo is expected to be bound to a DataTable of the list for user field 2, with
        ' Meier in row 0.
        Fill_Userfield(2, loaded, combo)
        Assert.Equal("Meier", CType(combo.DataSource, DataTable).Rows(0)("value"))
        Assert.Equal("Meier", New clsUserlist(2).Data.Single.value)
    End Sub

    <Fact>
    Public Sub TrashRestoresAndDeletesForGoodWithTheBookings()
        ConnectNewSQLite()
        DBBenutzer = New clsBenutzer(0, "Tester", "")
        Dim a As clsTauschpartner = NewTauschpartner("A")
        Dim b As clsTauschpartner = NewTauschpartner("B")
        Dim c As clsTauschpartner = NewTauschpartner("C")
        Dim euro As clsLadungstraeger = NewLadungstraeger("EURO")
        Dim gitter As clsLadungstraeger = NewLadungstraeger("GITTER")
        ' There are three bookings from A: to B on EURO, and to C on EURO and on GITTER.
        For Each booking In {(a.key, b.key, euro.key), (a.key, c.key, euro.key), (a.key, c.key, gitter.key)}
            Book(booking.Item1, booking.Item2, booking.Item3, 1, 0, Now)
        Next

        ' With True, B is expected to go to the trash, after which CheckIfTPkeyExists no longer
        ' finds it.
        Assert.True(Database.killRecord("tauschpartner", New List(Of Integer) From {b.key}, True))
        Assert.False(Database.CheckIfTPkeyExists(b.key))
        ' restored from the trash page of the setup, which shows the partner without its key
        MainForm.SetDbStatus(True)
        Dim header As String = "", keyShown As Boolean = True
        ' The handler opens the trash page, reads the header text and whether the key column
        ' shows, restores the first row and saves with OK.
        Answer(Sub(dialog)
                   Dim setup As frmEinstellungenDB = dialog
                   setup.SetupListFromTabControl1.SelectItem("_setupTrash")
                   header = setup.grdTrashTauschpartner.Columns("kurzbez").HeaderText
                   keyShown = setup.grdTrashTauschpartner.Columns("key").Visible
                   setup.grdTrashTauschpartner.Rows(0).Selected = True
                   setup.btnunTrash.PerformClick()
                   setup.btnok.PerformClick()
               End Sub)
        MainForm.MnudbsetupToolStripMenuItem1.PerformClick()
        Assert.Equal(ml.getML("grdTPColumnKurzbez"), header)
        Assert.False(keyShown)
        Assert.True(Database.CheckIfTPkeyExists(b.key))

        ' Deleting B for good must also remove its one booking, which leaves the two bookings to
        ' C.
        Assert.True(Database.killTauschpartner(New List(Of Integer) From {b.key}))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM bewegungen_kopf"))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM bewegungen"))

        ' Deleting GITTER must remove its booking, both header and line. That leaves one booking
        ' on EURO and one carrier.
        Assert.True(Database.killLadungstraeger(New List(Of Integer) From {gitter.key}))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM bewegungen_kopf"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM bewegungen WHERE lt_key = " & euro.key))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM ladungstraeger"))
    End Sub

    <Fact>
    Public Sub NewBookingTakesTheNextAutonumber()
        ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        Dim main As clsTauschpartner = NewTauschpartner("MAIN")
        Dim other As clsTauschpartner = NewTauschpartner("OTHER")
        ' The stored field is text, and the setup window must show it before the handler switches
        ' the field to belegnr.
        Database.SystemSet("AutonumField", "text")
        Database.SystemSet("AutonumMask", "R-####")
        Database.SystemSet("AutonumNextNum", "42")
        Dim shown As String = ""
        Answer(Sub(dialog)
                   Dim setup As frmEinstellungenDB = dialog
                   shown = setup.cb_numfield.Text
                   setup.cb_numfield.SelectedIndex = setup.cb_numfield.FindStringExact(ml.getML("belegnr"))
                   ' as a choice of the user in the list commits it
                   GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(setup.cb_numfield, {EventArgs.Empty})
                   setup.btnok.PerformClick()
               End Sub)
        form.MnudbsetupToolStripMenuItem1.PerformClick()
        Assert.Equal(ml.getML("text"), shown)
        Database.mainkey = main.key
        form.RefreshAllGrids(other.key)

        ' takeBelegnr reads the proposed number and leaves through exit. The counter is still
        ' expected to move from 42 to 43.
        Dim belegnr As String = ""
        Dim takeBelegnr As Action(Of Form) = Sub(dialog)
                                                 belegnr = CType(dialog, frmBuchung).tbbelegnr.Text
                                                 CType(dialog, frmBuchung).btnexit.PerformClick()
                                             End Sub
        Answer(takeBelegnr)
        form.btntransact.PerformClick()
        ' R-#### filled with 42 pads the four hash signs with zeros: R-0042.
        Assert.Equal("R-0042", belegnr)
        Assert.Equal("43", Database.SystemGet("AutonumNextNum"))

        ' a shorter run of hash signs before a longer one
        Database.SystemSet("AutonumMask", "#/###")
        Answer(takeBelegnr)
        form.btntransact.PerformClick()
        ' With #/### and 43, the one-sign run takes 43 in full and the three-sign run gives 043,
        ' so a number longer than its run is not cut.
        Assert.Equal("43/043", belegnr)
    End Sub

    <Fact>
    Public Sub CancelledImportFromV2CreatesNoDatabase()
        Dim file As String = ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(False)
        form.dlgDBopen.FileName = file   ' as the connect dialog leaves it
        Messages.Clear()
        ' Message036 is answered with OK and the next window with Cancel. After that, no database
        ' may be open.
        Answer(Reply(DialogResult.OK), Reply(DialogResult.Cancel))
        form.Mnudbtoolimportfromv2ToolStripMenuItem.PerformClick()
        Assert.Equal({ml.getML("message036")}, Messages)
        Assert.Null(Database)
    End Sub

    <Fact>
    Public Sub GroupsAndTheirMembersAreWrittenAndCleaned()
        ConnectNewSQLite()
        DBBenutzer = New clsBenutzer(0, "Tester", "")
        Dim a As clsTauschpartner = NewTauschpartner("A")
        Dim gruppen As New clsGruppeWithGroups(Elementtypes.tp)
        gruppen.Add("Nord")
        ' changed marks the new group for WriteToDB.
        gruppen.Groupelements(0).changed = True
        gruppen.WriteToDB()
        ' Count reads the key of the new group, as the query has one row.
        Dim nord As Integer = Count("SELECT key FROM groups WHERE name = 'Nord' AND type = 'tp'")

        Dim mitglieder As New clsGrouprelationsForElements
        mitglieder.LoadElements(Elementtypes.tp, nord)
        ' A joins Nord, and the reloaded partner must list that group's key and no other.
        mitglieder.AddKey(a.key)
        Assert.True(mitglieder.WriteToDB())
        Dim geladen As New clsTauschpartner
        geladen.Load(a.key)
        Assert.Equal({nord}, geladen.Groups.colInKey)

        Dim neu As New clsGruppeWithGroups(Elementtypes.tp)
        Assert.Equal("Nord", neu.Groupelements.Single.name)
        ' a reload discards a removal that was not saved
        neu.RemoveData(neu.Groupelements.Single)
        neu.Load(Elementtypes.tp)
        ' Sued is added and saved, and the count of two shows that Nord survived the reload.
        neu.Add("Sued")
        neu.Groupelements.Last.changed = True
        neu.WriteToDB()
        Assert.Equal(2, Count("SELECT COUNT(*) FROM groups"))

        neu = New clsGruppeWithGroups(Elementtypes.tp)
        ' With Nord removed and CleanGarbageInDB run, A's membership must be gone and no relation
        ' rows may remain.
        neu.RemoveData(neu.Groupelements.First(Function(g) g.name = "Nord"))
        neu.WriteToDB()
        clsGrouprelationBase.CleanGarbageInDB()
        Assert.Equal(0, Count("SELECT COUNT(*) FROM grouprelations"))
    End Sub

    <Fact>
    Public Sub BackupRestoresEveryRecordAndKeyIntoANewDatabase()
        ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.generateDUMMYdata(True, 20)
        NewUser("anna", "geheim1", True)
        ' An apostrophe in a value must survive backup and restore unchanged.
        Database.SystemSet("userfield1_name", "Fahrer's")
        Dim tables As String() = {"tauschpartner", "ladungstraeger", "bewegungen_kopf", "bewegungen", "benutzer"}
        ' Each table is summed up as count/max key, such as "3/5" for three rows with highest key
        ' 5. The comparison after the restore therefore covers rows and keys.
        Dim before As String() = tables.Select(Function(t) Count("SELECT COUNT(*) FROM " & t) & "/" & Count("SELECT max(key) FROM " & t)).ToArray

        Dim folder As String = Path.Combine(Path.GetTempPath(), "pkt3backup_" & Guid.NewGuid.ToString("N"))
        Assert.True(BackupDatabase(folder, form))
        Dim file As String = Directory.GetFiles(folder, "*.pkt3backup").Single

        ConnectNewSQLite()
        Assert.True(RestoreDatabase(file, form))
        Assert.Equal(before, tables.Select(Function(t) Count("SELECT COUNT(*) FROM " & t) & "/" & Count("SELECT max(key) FROM " & t)).ToArray)
        Assert.Equal("Fahrer's", Database.SystemGet("userfield1_name"))
        Assert.Equal("geheim1", BenutzerLoadAll.Single.kennwort)
        ' A new partner must get the key after the highest restored one.
        Assert.Equal(Count("SELECT max(key) FROM tauschpartner") + 1, CInt(NewTauschpartner("NEU").key))

        ' a backup file cut off in a line restores nothing and leaves the database usable
        Dim lines As String() = IO.File.ReadAllLines(file)
        Dim cut As Integer = Array.FindIndex(lines, Function(l) l.StartsWith("INSERT INTO tauschpartner"))
        ' The first tauschpartner insert is cut in half. The restore into a new database must then
        ' fail, leave no partners and leave the main window enabled.
        lines(cut) = lines(cut).Substring(0, lines(cut).Length \ 2)
        IO.File.WriteAllLines(file, lines)
        ConnectNewSQLite()
        Assert.False(RestoreDatabase(file, form))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM tauschpartner"))
        Assert.True(form.Enabled)
    End Sub

    <Fact>
    Public Sub GridLayoutIsSavedPerUserAndApplied()
        ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        NewTauschpartner("A")
        form.RefreshAllGrids()
        Dim grid As DataGridView = form.grdTauschpartner
        ' After the first refresh, the key column is expected hidden and bez1 shown.
        Assert.False(grid.Columns("key").Visible)
        Assert.True(grid.Columns("bez1").Visible)

        grid.Columns("bez1").Visible = False
        ' The layout is saved under the grid name, "|benutzerkey_" and the user key, and
        ' grd_SetColumnState must apply it and hide bez1 again.
        Database.SystemSet(grid.Name & "|benutzerkey_" & DBBenutzer.key, grd_GetColumnState(grid))
        grid.Columns("bez1").Visible = True
        grd_SetColumnState(grid)
        Assert.False(grid.Columns("bez1").Visible)

        ' With the saved row deleted, grd_SetColumnState must show bez1 again rather than keep the
        ' hidden state.
        Database.DBSpecial.ExecuteNonQuery("DELETE FROM system WHERE key = 'grdtauschpartner|benutzerkey_0'")
        grd_SetColumnState(grid)
        Assert.True(grid.Columns("bez1").Visible)
    End Sub

End Class
