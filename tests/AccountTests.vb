''' <summary>
''' Partners, carriers, bookings and the account sheet, through the main window and the program's
''' classes on a new SQLite database.
''' </summary>
Public Class AccountTests

    <Fact>
    Public Sub PartnersAndCarriersAreSavedWithinTheDemoLimits()
        ' Messages is a shared list in Dialogs, so it is emptied here; Messages.Last below can
        ' then only be a text shown during this test.
        ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        Messages.Clear()

        ' Each pass queues its handler before the click, because the click opens a modal window
        ' and does not return until the handler has closed it. Dialogs only answers a window when
        ' a handler is already waiting.
        For i As Integer = 1 To GVDEMOMaxTP
            Dim name As String = "TP" & i
            Answer(Sub(dialog)
                       CType(dialog, frmTauschpartner).tbkurzbez.Text = name
                       CType(dialog, frmTauschpartner).btnok.PerformClick()
                   End Sub)
            form.btnTauschpartnerNew.PerformClick()
        Next
        ' At the limit, the next add through the menu item is expected to show only a message box,
        ' which this OK reply closes. The partner count stays at GVDEMOMaxTP.
        Answer(Reply(DialogResult.OK))
        form.AddToolStripMenuItem.PerformClick()
        Assert.Equal(GVDEMOMaxTP, Count("SELECT COUNT(*) FROM tauschpartner"))
        ' The argument "5" must match what the program passes when it builds this text, or the
        ' comparison with the last message fails.
        Assert.Equal(ml.getML("message026", "5"), Messages.Last)

        ' Carriers are added through the menu item and the refused one goes through the button, so
        ' both entry points meet the limit check.
        For i As Integer = 1 To GVDEMOMaxLT
            Answer(Sub(dialog)
                       CType(dialog, frmLadungstraeger).tbkurzbez.Text = "LT" & i
                       CType(dialog, frmLadungstraeger).btnok.PerformClick()
                   End Sub)
            form.AddToolStripMenuItem1.PerformClick()
        Next
        Answer(Reply(DialogResult.OK))
        form.btnLadungstraegerNew.PerformClick()
        Assert.Equal(GVDEMOMaxLT, Count("SELECT COUNT(*) FROM ladungstraeger"))
        Assert.Equal(ml.getML("message027", "2"), Messages.Last)

        Dim lt As New clsLadungstraeger
        ' Row 0 of the carrier grid is expected to be the first carrier saved, LT1.
        lt.Load(form.grdLadungstraeger.Rows(0).Cells("key").Value)
        Assert.Equal("LT1", lt.kurzbez)
        ' The partner grid is expected to show every saved partner, so its row count equals the
        ' limit.
        Assert.Equal(GVDEMOMaxTP, form.grdTauschpartner.Rows.Count)
        ' a key with no row is not loaded
        Assert.False(lt.Load(9999))
    End Sub

    <Fact>
    Public Sub BookingWithTwoLinesIsSavedLoadedAndChanged()
        ' The file path is kept so that WithoutDatabaseFile can take the database away for the
        ' refused save below.
        Dim file As String = ConnectNewSQLite()
        ' No login happens in this test, so a user is set by hand. The reloaded booking must name
        ' this user in create_user.
        DBBenutzer = New clsBenutzer(0, "Tester", "")
        Dim a As clsTauschpartner = NewTauschpartner("A")
        Dim b As clsTauschpartner = NewTauschpartner("B")
        Dim euro As clsLadungstraeger = NewLadungstraeger("EURO")
        Dim gitter As clsLadungstraeger = NewLadungstraeger("GITTER")

        Dim buchung As New clsBuchung(a.key, b.key, New Date(2026, 3, 1, 10, 30, 0))
        buchung.belegnr = "L-1"
        buchung.AddBewegung(0, euro.key, 10, 1, 4, 1, "Tausch")
        buchung.AddBewegung(0, gitter.key, 0, 1, 3, 2, "")
        ' A successful save gives the header its kopf_key, which the reload below needs.
        Assert.True(buchung.UpdateComplete())
        ' saved again, the new lines are updated, not inserted once more
        Assert.True(buchung.UpdateComplete())
        Assert.Equal(2, Count("SELECT COUNT(*) FROM bewegungen"))
        ' a save that the database refuses is reported
        WithoutDatabaseFile(file, Sub() Assert.False(buchung.UpdateComplete()))

        Dim geladen As New clsBuchung
        ' The booking is reloaded into a new object, so every following assertion reads what was
        ' stored, not what was kept in memory.
        Assert.True(geladen.Load(buchung.kopf_key))
        Assert.Equal("L-1", geladen.belegnr)
        Assert.Equal(New Date(2026, 3, 1, 10, 30, 0), geladen.zeit)
        Assert.Equal("B", geladen.tp2.kurzbez)
        Assert.Equal(2, geladen.bewegungen.Count)
        Assert.Equal("Tester", geladen.create_user)

        ' After this save the test expects one line row, whose tp1_lt reads 12, so the line whose
        ' tp2_lt was set to 0 is expected to be dropped.
        geladen.bewegungen(0).tp1_lt = 12
        geladen.bewegungen(1).tp2_lt = 0
        Assert.True(geladen.UpdateComplete())
        Assert.Equal(1, Count("SELECT COUNT(*) FROM bewegungen"))
        ' Count serves here to read a single column value; with one line left, the query yields
        ' exactly one value.
        Assert.Equal(12, Count("SELECT tp1_lt FROM bewegungen"))

        ' a booking whose lines all drop to zero leaves no header behind
        geladen.bewegungen(0).tp1_lt = 0
        geladen.bewegungen(0).tp2_lt = 0
        Assert.True(geladen.UpdateComplete())
        ' With both quantities of the last line at 0, the save must leave no header row and still
        ' return True.
        Assert.Equal(0, Count("SELECT COUNT(*) FROM bewegungen_kopf"))
    End Sub

    <Fact>
    Public Sub AccountSumsFollowDirectionDatesFiltersAndOpeningBalance()
        ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        ' with no partner in the grid, the pin makes no main partner
        form.btnmakemain.PerformClick()
        Assert.Equal(0, Database.mainkey)
        Dim main As clsTauschpartner = NewTauschpartner("MAIN")
        Dim other As clsTauschpartner = NewTauschpartner("OTHER")
        Dim euro As clsLadungstraeger = NewLadungstraeger("EURO")
        Book(main.key, other.key, euro.key, 10, 0, New Date(2026, 1, 10), "A")   ' main receives 10
        Book(other.key, main.key, euro.key, 3, 0, New Date(2026, 2, 10), "B")    ' other receives 3
        Book(main.key, other.key, euro.key, 0, 2, New Date(2026, 3, 10), "A")    ' main gives 2

        ' The sheet is kept for main, and the refresh is given other.key as the counterpart of the
        ' bookings.
        Database.mainkey = main.key
        form.RefreshAllGrids(other.key)
        Assert.Equal(5, Saldo(form.grdKontoSumme))                  ' 10 - 3 - 2
        Assert.Equal(3, form.grdKonto.Rows.Count)
        ' Row 0 is the booking of 10 Jan, the oldest, so the sheet is expected in date order. The
        ' cell is compared with the date's string in the current culture.
        Assert.Equal(New Date(2026, 1, 10).ToString(), form.grdKonto.Rows(0).Cells("zeit").FormattedValue)
        ' a query that fails on the worker thread still lets the sheet finish
        Dim konto As New clsRefreshKonto("SELECT nokey FROM bewegungen")
        ' Fill_Konto is called directly here, and ThreadFinish is read as soon as it returns. The
        ' test therefore expects the flag to be set by then, even though the query names a column
        ' that does not exist.
        konto.Fill_Konto()
        Assert.True(konto.ThreadFinish)

        ' No refresh call follows these settings, so changing the boxes and pickers must refresh
        ' the sums by itself. With 1 Feb to 28 Feb, the 10 Jan booking lies before the window, 10
        ' Feb inside it and 10 Mar after it: before 10, between -3, sum up to the end date 7, and
        ' one row in the sheet.
        form.cb_abdatum.Checked = True
        form.dtpabdatum.Value = New Date(2026, 2, 1)
        form.cb_bisdatum.Checked = True
        form.dtpbisdatum.Value = New Date(2026, 2, 28)
        Assert.Equal(7, Saldo(form.grdKontoSumme))                   ' up to the end date: 10 - 3
        Assert.Equal(10, Saldo(form.grdKontosummebefore))            ' before the start date
        Assert.Equal(-3, Saldo(form.grdKontosummebetween))
        Assert.Equal(1, form.grdKonto.Rows.Count)

        form.cb_abdatum.Checked = False
        form.cb_bisdatum.Checked = False
        ' With the filter on belegnr "A", only the A bookings count: 10 - 2 = 8. The B booking of
        ' 3 drops out.
        form.tb_belegnr.Text = "A"
        form.cbfilterstate.Checked = True
        Assert.Equal(8, Saldo(form.grdKontoSumme))
        ' The filter is switched off again so that the opening-balance step below sees all
        ' bookings.
        form.cbfilterstate.Checked = False

        ' the stock typed into the sum grid is stored as the opening balance that makes it up
        form.grdTauschpartner.SelectAll()
        ' The current cell has to be on Bestand for EditingControl to exist. Typing 25 over a
        ' balance of 5 must store an opening balance of 20, because 20 + 5 = 25.
        form.grdKontoSumme.CurrentCell = form.grdKontoSumme.Rows(0).Cells("Bestand")
        form.grdKontoSumme.EditingControl.Text = "25"
        form.grdKontoSumme.EndEdit()
        Assert.Equal(20, Count("SELECT value FROM bestand"))
        form.RefreshAllGrids()
        form.grdTauschpartner.SelectAll()
        ' Bestand is read back after a full refresh, with all partners selected again as when it
        ' was typed in.
        Assert.Equal(25, CInt(form.grdKontoSumme.Rows(0).Cells("Bestand").Value))
    End Sub

    <Fact>
    Public Sub NewBookingFromTheMainWindowAfterTheDemoNote()
        ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        ' The dummy data fills the bookings up to GVDEMOMaxTranscations, so the next booking is
        ' expected to bring up frmDEMOHinweis first.
        form.generateDUMMYdata(True, GVDEMOMaxTranscations)
        form.RefreshAllGrids()
        ' Rows 0 and 1 of the partner grid become main and counterpart, whatever names the dummy
        ' data gave them.
        Dim main As Integer = form.grdTauschpartner.Rows(0).Cells("key").Value
        Dim other As Integer = form.grdTauschpartner.Rows(1).Cells("key").Value
        Database.mainkey = main
        form.RefreshAllGrids(other)

        Dim shown As New List(Of String)
        ' The two handlers are used in order, each on the next new modal window: the demo note
        ' gets OK, then the booking window is filled. The note must therefore open before the
        ' booking window.
        Answer(Sub(note)
                   shown.Add(note.Name)
                   note.DialogResult = DialogResult.OK
               End Sub,
               Sub(dialog)
                   Dim buchung As frmBuchung = dialog
                   shown.Add(dialog.Name)
                   buchung.cbnewlt.SelectedIndex = 0
                   buchung.dtpdatum.Value = New Date(2024, 3, 10)
                   ' The quantity is set on the lines of the booking object behind the window, not
                   ' through its controls.
                   For Each bewegung As clsBewegungen In buchung.buchung.bewegungen
                       bewegung.tp1_lt = 7
                   Next
                   buchung.btnok.PerformClick()
               End Sub)
        form.btntransact.PerformClick()

        Assert.Equal({"frmDEMOHinweis", "frmBuchung"}, shown)
        ' One header more than the limit shows that the booking was saved after the note.
        Assert.Equal(GVDEMOMaxTranscations + 1, Count("SELECT COUNT(*) FROM bewegungen_kopf"))
        Assert.Equal(7, Count("SELECT tp1_lt FROM bewegungen WHERE bewegungen_kopf_key = (SELECT max(key) FROM bewegungen_kopf)"))
        Assert.Equal(main, Count("SELECT tp1_key FROM bewegungen_kopf WHERE key = (SELECT max(key) FROM bewegungen_kopf)"))
        ' zeit is read as a timestamp and turned back into a date, and only the date part is
        ' compared.
        Assert.Equal(New Date(2024, 3, 10), GetDateFromTimestamp(Count("SELECT zeit FROM bewegungen_kopf WHERE key = (SELECT max(key) FROM bewegungen_kopf)")).Date)
    End Sub

    <Fact>
    Public Sub LockedRecordIsRefusedToASecondEdit()
        Dim file As String = ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        Dim tp As clsTauschpartner = NewTauschpartner("A")
        ' While the partner is locked, the edit from the main window is expected to be refused
        ' with message017 as the only message.
        Assert.True(tp.Locking(True))
        form.RefreshAllGrids(tp.key)

        Messages.Clear()
        Answer(Reply(DialogResult.OK))
        form.EditToolStripMenuItem.PerformClick()
        Assert.Equal(ml.getML("message017"), Messages.Single)

        tp.Locking(False)
        Dim zweiter As New clsTauschpartner
        ' A second object loads the partner fresh, so lock must read False after Locking(False).
        zweiter.Load(tp.key)
        Assert.False(zweiter.lock)

        ' a delete that the database refuses keeps the partner and the main partner
        Database.mainkey = tp.key
        ' stillOpen is set inside the handler, before btnexit closes the partner window, to record
        ' whether the window stayed open after the refused delete.
        Dim stillOpen As Boolean = False
        Messages.Clear()
        ' There are three answers in order. First the partner window, where the delete runs with
        ' the database file away. Then a Yes and an OK for the two message boxes the delete brings
        ' up; their texts are expected to be message014 and message007.
        Answer(Sub(dialog)
                   WithoutDatabaseFile(file, Sub() CType(dialog, frmTauschpartner).btnkill.PerformClick())
                   stillOpen = dialog.Visible
                   CType(dialog, frmTauschpartner).btnexit.PerformClick()
               End Sub, Reply(DialogResult.Yes), Reply(DialogResult.OK))
        form.EditToolStripMenuItem.PerformClick()
        Assert.Equal({ml.getML("message014"), ml.getML("message007")}, Messages)
        Assert.True(stillOpen)
        Assert.Equal(tp.key, Database.mainkey)
        Assert.True(Database.CheckIfTPkeyExists(tp.key))
    End Sub

    ''' <summary>
    ''' This reads the Saldo cell of row 0, where the sum grids are expected to carry the figure the
    ''' tests check.
    ''' </summary>
    Private Function Saldo(grid As DataGridView) As Integer
        Return CInt(grid.Rows(0).Cells("Saldo").Value)
    End Function

End Class
