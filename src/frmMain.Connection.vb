Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Connection state"

    ''' <summary>
    ''' Sets the window to a connected (True) or an unconnected (False) database. False also ends a
    ''' connect that failed once Database was already set, e.g. a refused login.
    ''' </summary>
    Public Sub SetDbStatus(ByVal connected As Boolean)
        ' The client is registered first and its ID kept in Database.ClientID, so that the
        ' disconnect branch can later remove exactly this connection with ConnectionKill.
        If connected Then
            Database.ClientID = Database.ConnectionAdd
            ' Only an SQLite connection is remembered as the autoconnect path in the settings; a
            ' PostgreSQL connection leaves that setting unchanged.
            If Database.DBType = clsDatenbank.DBTypes.SQLite Then
                My.Settings.DBAutoconnectpath = Database.DBName
                My.Settings.Save()
            End If

            ' The date filter values this user left behind at the last session.
            Dim datum As String = Database.SystemGet("abdatum_value|benutzerkey_" & DBBenutzer.key)
            ' The system table holds one value per user, keyed by the user key, e.g.
            ' "abdatum_value|benutzerkey_5" for user 5; a missing or non-numeric value leaves the
            ' date picker as it is.
            If IsNumeric(datum) Then dtpabdatum.Value = GetDateFromTimestamp(CLng(datum))
            datum = Database.SystemGet("bisdatum_value|benutzerkey_" & DBBenutzer.key)
            If IsNumeric(datum) Then dtpbisdatum.Value = GetDateFromTimestamp(CLng(datum))

            ' CheckDBchangeState runs before the grids are filled, and the check timer is switched
            ' on only after the first full refresh.
            Database.CheckDBchangeState(False)
            RefreshUserfields()
            RefreshAllGrids()
            tmrDBcheck.Enabled = True
        Else
            ' The timer is stopped before the connection is removed and Database is set to
            ' Nothing.
            tmrDBcheck.Enabled = False
            ' Database can already be Nothing here, e.g. a disconnect without a connection; then
            ' only the user and the views are reset.
            If Not IsNothing(Database) Then
                Database.ConnectionKill(Database.ClientID)
                Database = Nothing
            End If
            DBBenutzer = Nothing

            ' With Database now Nothing, RefreshUserfields hides all three user field filters.
            RefreshUserfields()
            refresh_mainpartner()
            grdLadungstraeger_Fill()
            grdTauschpartner_Fill()
            grdKonto_Fill()
        End If
        ' Both branches end here, so the status bar always matches the new state.
        RefreshStatusBar()
    End Sub

    ''' <summary>
    ''' Opens the client settings; afterwards the licence is read again from the settings.
    ''' </summary>
    Private Sub EinstellungenClient_Open()
        ' Setting the default form instance to Nothing disposes it, so the next open builds a
        ' fresh dialog; the licence is loaded again because the dialog may have changed it.
        frmEinstellungenClient.ShowDialog(Me)
        frmEinstellungenClient = Nothing
        Licence.load()
        RefreshStatusBar()
    End Sub

    ''' <summary>
    ''' Shows the filters of the user fields that the database marks active, with their names.
    ''' </summary>
    Private Sub RefreshUserfields()
        ' The controls are found by name, so FLPFilter must contain lbluserfield1 to 3 and
        ' cb_userfield1 to 3.
        For i As Integer = 1 To 3
            ' AndAlso keeps SystemGet from being called without a database; only the exact string
            ' "1" makes a field active.
            Dim aktiv As Boolean = Not IsNothing(Database) AndAlso Database.SystemGet("userfield" & i & "_active") = "1"
            FLPFilter.Controls("lbluserfield" & i).Visible = aktiv
            FLPFilter.Controls("cb_userfield" & i).Visible = aktiv
            If aktiv Then
                Dim fieldname As String = Database.SystemGet("userfield" & i & "_name")
                ' An empty configured name falls back to the multilingual default text for that
                ' field number.
                FLPFilter.Controls("lbluserfield" & i).Text = IIf(fieldname = "", ml.getML("userfield" & i), fieldname)
            End If
        Next
    End Sub

#End Region

#Region "Dummy data"

    ''' <summary>
    ''' Creates test data: with withTPLT first partners and carriers, then count bookings between
    ''' existing partners with random carriers, quantities and dates. Unlicensed, the DEMO limits
    ''' hold.
    ''' </summary>
    Public Sub generateDUMMYdata(ByVal withTPLT As Boolean, ByVal count As Long)
        Dim zufall As New Random
        Dim anzahl As Integer

        If withTPLT Then
            ' Numbering continues after the current row count, which includes killed rows: with 7
            ' rows the new partners are TP8 to TP17.
            anzahl = Database.DBSpecial.GetDataset("SELECT COUNT(*) FROM tauschpartner").Tables("table").Rows(0).Item(0)
            For i As Integer = anzahl + 1 To anzahl + 10
                ' Unlicensed, creation stops once the running number passes the demo limit, so
                ' fewer than ten may be created, or none.
                If Not Licence.Valid And i > GVDEMOMaxTP Then Exit For
                Dim tp As New clsTauschpartner
                tp.kurzbez = "TP" & i
                tp.bez1 = "Tauschpartner " & i
                tp.ort = "Ort " & i
                tp.Update()
            Next

            ' The same scheme for carriers, three per call.
            anzahl = Database.DBSpecial.GetDataset("SELECT COUNT(*) FROM ladungstraeger").Tables("table").Rows(0).Item(0)
            For i As Integer = anzahl + 1 To anzahl + 3
                If Not Licence.Valid And i > GVDEMOMaxLT Then Exit For
                Dim lt As New clsLadungstraeger
                lt.kurzbez = "LT" & i
                lt.bez1 = "Ladungsträger " & i
                lt.Update()
            Next
        End If

        ' Only rows that are not killed are used as booking partners and carriers.
        Dim tpKeys As DataRowCollection = Database.DBSpecial.GetDataset("SELECT key FROM tauschpartner WHERE killed = 0").Tables("table").Rows
        Dim ltKeys As DataRowCollection = Database.DBSpecial.GetDataset("SELECT key FROM ladungstraeger WHERE killed = 0").Tables("table").Rows
        ' A booking needs two different partners and one carrier; with fewer, no bookings are
        ' made.
        If tpKeys.Count < 2 Or ltKeys.Count < 1 Then Exit Sub

        If Not Licence.Valid Then
            anzahl = Database.DBSpecial.GetDataset("SELECT COUNT(*) FROM bewegungen_kopf").Tables("table").Rows(0).Item(0)
            ' The requested count is cut to the demo transactions still free and never below zero:
            ' if the limit were 100 with 95 stored, a request of 20 gives 5; with 120 stored it
            ' gives 0 and the loop does not run.
            count = Math.Min(count, Math.Max(GVDEMOMaxTranscations - anzahl, 0))
        End If

        For i As Long = 1 To count
            Dim tp1 As Integer = zufall.Next(tpKeys.Count)
            ' Adding an offset of 1 to Count-1 and taking the remainder never lands on tp1: with 5
            ' partners, tp1 = 3 and offset 4 give 7 Mod 5 = 2.
            Dim tp2 As Integer = (tp1 + zufall.Next(1, tpKeys.Count)) Mod tpKeys.Count
            ' The booking time lies up to 364 days and up to 1439 minutes before now.
            Dim buchung As New clsBuchung(tpKeys(tp1)("key"), tpKeys(tp2)("key"), Now.AddDays(-zufall.Next(365)).AddMinutes(-zufall.Next(1440)))
            buchung.belegnr = "D" & i
            ' One movement per booking with a random carrier; Next(1, 51) yields 1 to 50 and
            ' Next(51) yields 0 to 50.
            buchung.AddBewegung(0, ltKeys(zufall.Next(ltKeys.Count))("key"), zufall.Next(1, 51), 1, zufall.Next(51), 1, "")
            buchung.UpdateComplete()
            frmProgressbar.FillProgress(i, count, "Dummydaten " & i & "/" & count, Me)
        Next
    End Sub

#End Region

#Region "Menus and buttons"

    ' Position of the licence text running through the status bar field.
    Private LicenceTextPos As Integer

    ''' <summary>
    ''' Paints the licence text into its status bar field, a step further on each repaint
    ''' (tmrLicenseText repaints every 200 ms).
    ''' </summary>
    Private Sub ss_register_Paint(sender As Object, e As PaintEventArgs) Handles ss_register.Paint
        ' Line breaks become two spaces so the text is drawn on one line.
        Dim text As String = GetLicenceInfo(Licence).Replace(vbNewLine, "  ").Trim
        Dim width As Integer = CInt(e.Graphics.MeasureString(text, ss_register.Font).Width)
        ' The position grows by 2 per paint and wraps at field width plus text width: with a 200
        ' wide field and 300 wide text it wraps at 500, so x = 200 - pos runs from 198 down to
        ' -299 and the text leaves fully at the left before it enters again from the right.
        LicenceTextPos = (LicenceTextPos + 2) Mod (ss_register.Width + width)
        ' The graphics state is saved before clipping and restored after drawing, so the clip to
        ' the field does not stay on the Graphics object.
        Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
        e.Graphics.SetClip(New Rectangle(0, 0, ss_register.Width, ss_register.Height))
        e.Graphics.DrawString(text, ss_register.Font, Brushes.Black, ss_register.Width - LicenceTextPos, 2)
        e.Graphics.Restore(state)
    End Sub

    Private Sub mnuSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuSetupToolStripMenuItem.Click
        EinstellungenClient_Open()
    End Sub

    Private Sub MnudbconnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnudbconnectToolStripMenuItem.Click
        ' The configured database type decides between the file dialog and the PostgreSQL dialog.
        Dim dbtype As clsDatenbank.DBTypes = GetDBType()
        If dbtype = clsDatenbank.DBTypes.SQLite Then
            dlgDBopen.FileName = ""
            dlgDBopen.AddExtension = True
            dlgDBopen.DefaultExt = ".db"
            dlgDBopen.Filter = "SQLite DB (*.db)|*.db"
            If dlgDBopen.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' The result of ConnectToDatabase goes straight to SetDbStatus, so a failed connect
            ' runs the disconnect branch.
            SetDbStatus(ConnectToDatabase(dbtype, dlgDBopen.FileName))
        Else
            If frmDBPostgreSQL.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' The connection values are read from My.Settings after the dialog returns OK; the
            ' stored password passes through CodeString first.
            SetDbStatus(ConnectToDatabase(dbtype, My.Settings.PostgreSQL_dbname, My.Settings.PostgreSQL_server, My.Settings.PostgreSQL_port, My.Settings.PostgreSQL_username, CodeString(My.Settings.PostgreSQL_password, False, False)))
        End If
    End Sub

    Private Sub MnudbdisconnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnudbdisconnectToolStripMenuItem.Click
        SetDbStatus(False)
    End Sub

    ''' <summary>
    ''' The button and its context menu item share this handler, as do the three below.
    ''' </summary>
    Private Sub btnTauschpartnerNew_Click(sender As Object, e As EventArgs) Handles btnTauschpartnerNew.Click, AddToolStripMenuItem.Click
        Tauschpartner_New()
    End Sub

    Private Sub btnTauschpartnerEdit_Click(sender As Object, e As EventArgs) Handles btnTauschpartnerEdit.Click, EditToolStripMenuItem.Click
        Tauschpartner_Edit()
    End Sub

    Private Sub btnLadungstraegerNew_Click(sender As Object, e As EventArgs) Handles btnLadungstraegerNew.Click, AddToolStripMenuItem1.Click
        Ladungstraeger_New()
    End Sub

    Private Sub btnLadungstraegerEdit_Click(sender As Object, e As EventArgs) Handles btnLadungstraegerEdit.Click, EditToolStripMenuItem1.Click
        Ladungstraeger_Edit()
    End Sub

    Private Sub Ladungstraeger_Edit()
        If IsNothing(Database) = True Then Exit Sub

        ' A user key of 0 skips the rights check; any other user needs the edit right of the
        ' carrier group.
        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupPalett.rightEdit = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim SelectedKey As Integer
        Dim SelectedKeys As List(Of Integer) = GetSelectedKeys(Me.grdLadungstraeger, SelectedKey, "key")

        ' Editing needs exactly one selected row.
        If SelectedKey = 0 Or SelectedKeys.Count > 1 Then Exit Sub
        frmLadungstraeger.LT = New clsLadungstraeger
        frmLadungstraeger.LT.Load(SelectedKey)
        ' Three outcomes: a record already locked gives message017, a failed own lock gives
        ' message018, otherwise the dialog opens and the lock is released when it closes.
        If frmLadungstraeger.LT.lock = True Then
            MessageBox.Show(ml.getML("message017"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf frmLadungstraeger.LT.Locking(True) = False Then
            MessageBox.Show(ml.getML("message018"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            frmLadungstraeger.ShowDialog(Me)
            frmLadungstraeger.LT.Locking(False)
            Database.CheckDBchangeState(True)
        End If

        ' Both are cleared so the next edit starts with a new carrier object and a new form
        ' instance.
        frmLadungstraeger.LT = Nothing
        frmLadungstraeger = Nothing
    End Sub

    ''' <summary>
    ''' A new booking between the main partner and the one partner selected in the partner grid.
    ''' </summary>
    Private Sub btntransact_Click(sender As Object, e As EventArgs) Handles btntransact.Click
        If IsNothing(Database) Then Exit Sub

        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupTransaction.rightCreate = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim SelectedKey As Integer
        Dim SelectedKeys As List(Of Integer) = GetSelectedKeys(Me.grdTauschpartner, SelectedKey, "key")
        ' Or and OrElse share one precedence level and run left to right, so SelectedKeys(0) is
        ' only read when exactly one row is selected; the selected partner must not be the main
        ' partner itself.
        If Database.mainkey = 0 Or SelectedKeys.Count <> 1 OrElse SelectedKeys(0) = Database.mainkey Then
            MessageBox.Show(ml.getML("message001"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Not Licence.Valid Then
            Dim anzahl As Integer = Database.DBSpecial.GetDataset("SELECT COUNT(*) FROM bewegungen_kopf").Tables("table").Rows(0).Item(0)
            ' At or above the demo limit the notice is shown with the current count; the code then
            ' goes on to the booking form.
            If anzahl >= GVDEMOMaxTranscations Then
                frmDEMOHinweis.BuchungenCount = anzahl
                frmDEMOHinweis.ShowDialog(Me)
                frmDEMOHinweis = Nothing
            End If
        End If

        ' The main partner is always the first partner of the new booking and the selected partner
        ' the second, timed now.
        frmBuchung.buchung = New clsBuchung(Database.mainkey, SelectedKeys(0), Now)
        frmBuchung.ShowDialog(Me)
        ' The grids are refreshed only when the form reports a finished booking, passing the new
        ' header key.
        If frmBuchung.BuchungDone Then
            Database.CheckDBchangeState(False)
            RefreshAllGrids(0, 0, Nothing, frmBuchung.buchung.kopf_key)
        End If
        frmBuchung = Nothing
    End Sub

    ''' <summary>
    ''' Opens the booking of the double-clicked movement under the record lock.
    ''' </summary>
    Private Sub grdKonto_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdKonto.CellDoubleClick
        If IsNothing(Database) Or e.RowIndex < 0 Then Exit Sub

        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupTransaction.rightEditKill = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        frmBuchung.buchung = New clsBuchung
        ' The kopf_key column of the row names the booking header that is loaded.
        frmBuchung.buchung.Load(CInt(grdKonto.Rows(e.RowIndex).Cells(grdKonto.Columns("kopf_key").Index).Value))
        If frmBuchung.buchung.lock = True Then
            MessageBox.Show(ml.getML("message017"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf frmBuchung.buchung.Locking(True) = False Then
            MessageBox.Show(ml.getML("message018"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            frmBuchung.ShowDialog(Me)
            frmBuchung.buchung.Locking(False)
            Database.CheckDBchangeState(False)
            ' Arguments are evaluated before the call, so the row's key is read before
            ' RefreshAllGrids refills the grid.
            RefreshAllGrids(0, 0, Nothing, CInt(grdKonto.Rows(e.RowIndex).Cells(grdKonto.Columns("key").Index).Value))
        End If
        frmBuchung = Nothing
    End Sub

    Private Sub grdKonto_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles grdKonto.RowPostPaint
        ' Rows whose lock column holds 1 get the lock icon drawn at x 15, 2 pixels below the row
        ' top.
        If grdKonto.Rows(e.RowIndex).Cells(grdKonto.Columns("lock").Index).Value = 1 Then
            e.Graphics.DrawImage(My.Resources.lock, 15, e.RowBounds.Y + 2)
        End If
    End Sub

    Private Sub grdKonto_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdKonto.CellFormatting
        ' Numeric values in the zeit column are timestamps shown as dates; other values are left
        ' untouched.
        If grdKonto.Columns(e.ColumnIndex).Name = "zeit" AndAlso IsNumeric(e.Value) Then e.Value = GetDateFromTimestamp(e.Value)
    End Sub

    ''' <summary>
    ''' One handler serves both check boxes and sets both pickers each time; without a database only
    ''' the pickers change.
    ''' </summary>
    Private Sub cb_abdatum_CheckedChanged(sender As Object, e As EventArgs) Handles cb_abdatum.CheckedChanged, cb_bisdatum.CheckedChanged
        dtpabdatum.Enabled = cb_abdatum.Checked
        dtpbisdatum.Enabled = cb_bisdatum.Checked
        If IsNothing(Database) Then Exit Sub
        CheckDatumFilter()
        grdKonto_Fill()
    End Sub

#End Region

End Class
