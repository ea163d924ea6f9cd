' Event handlers for the main form: they enable menus and tools depending on whether a Database
' connection exists, draw status icons into the grids, refill the TP, LT and Konto grids when
' filters change, and run the database tools for setup, import, backup, restore and dummy data.
' State is shared mainly through the Database object, which is Nothing while disconnected, and its
' mainkey, where 0 means no main partner. cmnu_grid2.Tag carries the grid that opened the context
' menu to mnuunlock_Click. Two timers cooperate: tmrDBcheck polls the connection and change state,
' and it re-arms tmrDBstatusbar, which repaints the status bar once and then switches itself off.
' Whenever Konto is refilled, the TP and LT grids are filled first, because the Konto fill uses
' their filtered content.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time the main menu activates. Every top-level item is cast to ToolStripMenuItem,
    ''' so each one must be a menu item or the cast throws.
    ''' </summary>
    Private Sub mnuMain_MenuActivate(sender As Object, e As EventArgs) Handles mnuMain.MenuActivate
        For Each menuitemBase As ToolStripItem In mnuMain.Items
            For Each menuitemchild As ToolStripItem In CType(menuitemBase, ToolStripMenuItem).DropDownItems
                ' InStr returns 1 only when the Tag starts with "NeedDB". A Tag of "NeedDB" or
                ' "NeedDB;x" disables the item while disconnected, but "xNeedDB" gives 3 and the
                ' item stays enabled. Every other item is re-enabled on each activation.
                If InStr(CStr(menuitemchild.Tag), "NeedDB") = 1 And IsNothing(Database) = True Then
                    menuitemchild.Enabled = False
                Else
                    menuitemchild.Enabled = True
                End If
            Next
        Next
    End Sub

    Private Sub grdKonto_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdKonto.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' e.X and e.Y are relative to the header cell, so the column's display origin is added
            ' to turn them into grid coordinates. For example, a column starting at X=120 with a
            ' click at e.X=15 opens the menu at X=135.
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

    Private Sub btnerasemain_Click(sender As Object, e As EventArgs) Handles btnerasemain.Click
        If IsNothing(Database) Then
            Exit Sub
        End If
        ' A mainkey of 0 means no main partner. refresh_mainpartner then blanks the button text,
        ' and the grids repaint without a pin icon.
        Database.mainkey = 0
        refresh_mainpartner()
        RefreshAllGrids()
    End Sub

    Private Sub grdTauschpartner_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles grdTauschpartner.RowPostPaint
        ' Only one icon is drawn per row, at x=15, and the order sets precedence: lock beats the
        ' main-partner pin, which beats the standard-main crown. The grid must contain columns
        ' named "lock" and "key".
        If grdTauschpartner.Rows(e.RowIndex).Cells(grdTauschpartner.Columns("lock").Index).Value = 1 Then
            e.Graphics.DrawImage(My.Resources.lock, 15, e.RowBounds.Y + 2)
        ElseIf grdTauschpartner.Rows(e.RowIndex).Cells(grdTauschpartner.Columns("key").Index).Value = Database.mainkey Then
            e.Graphics.DrawImage(My.Resources.pin, 15, e.RowBounds.Y + 2)
        ElseIf grdTauschpartner.Rows(e.RowIndex).Cells(grdTauschpartner.Columns("key").Index).Value = Database.standardmainkey Then
            e.Graphics.DrawImage(My.Resources.crown, 15, e.RowBounds.Y + 2)
        End If
    End Sub

    Private Sub tbFilterTP_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbFilterTP.TextChanged
        grdTauschpartner_Fill() 'neu filtern auf Basis des aktuellen Grid-Inhalts
        grdKonto_Fill() 'grid neu füllen mit gefilterten TPs
    End Sub

    Private Sub tbFilterLT_TextChanged(sender As Object, e As EventArgs) Handles tbFilterLT.TextChanged
        grdLadungstraeger_Fill() 'neu filtern auf Basis des aktuellen Grid-Inhalts
        grdKonto_Fill() 'grid neu füllen mit gefilterten LTs
    End Sub

    Private Sub FLPFilter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles FLPFilter.Resize
        For Each tbFilter As Control In FLPFilter.Controls
            ' Divides the panel width, less 60 pixels of margin, among six controls. For a width
            ' of 665, (665-60)/6 = 100.83, which is rounded to 101 when assigned to the Integer
            ' Width.
            tbFilter.Width = (FLPFilter.Width - 60) / 6
        Next
    End Sub

    Private Sub btneraseKontofilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneraseKontofilter.Click
        ' Clears only these seven Konto filter fields. The TP and LT filter boxes and the group
        ' combos are left as they are.
        tb_buchungnr.Text = ""
        tb_belegnr.Text = ""
        tb_comment.Text = ""
        tb_text.Text = ""
        cb_userfield1.Text = ""
        cb_userfield2.Text = ""
        cb_userfield3.Text = ""
    End Sub

    Private Sub refresh_mainpartner()
        ' The text is blanked first, so the button stays empty when there is no connection or no
        ' main partner.
        btnmakemain.Text = ""

        If IsNothing(Database) Then
            Exit Sub
        End If

        ' A nonzero mainkey converts to True. The partner record is loaded only to show its
        ' kurzbez on the button.
        If Database.mainkey Then
            Dim tmp_tp As New clsTauschpartner
            tmp_tp.Load(Database.mainkey)
            btnmakemain.Text = tmp_tp.kurzbez
            tmp_tp = Nothing
        End If
    End Sub

    Private Sub btnmakestandardmain_Click(sender As System.Object, e As System.EventArgs) Handles btnmakestandardmain.Click

        If IsNothing(Database) Then
            Exit Sub
        End If
        ' The standard main partner becomes the main one and is passed as TPCurrentKey, so the TP
        ' grid positions its current row on it instead of restoring the previous selection.
        Database.mainkey = Database.standardmainkey
        refresh_mainpartner()
        RefreshAllGrids(Database.mainkey)

    End Sub

    Private Sub tmrDBcheck_Tick(sender As Object, e As EventArgs) Handles tmrDBcheck.Tick
        If IsNothing(Database) Then
            Exit Sub
        End If

        ' The timer is stopped while it works, so a slow ConnectionTick or change check is not
        ' entered again by the next tick. Each exit path after this point turns it back on. The
        ' early exit above leaves it running.
        tmrDBcheck.Enabled = False
        ' ConnectionTick is sent only when LicenceNo is positive.
        If Licence.LicenceNo > 0 Then Database.ConnectionTick(Database.ClientID)
        ss_connectioninfo.BackgroundImage = My.Resources.database_network
        Me.ss_palkto.Refresh()

        'Statusbar aktualisieren
        tmrDBstatusbar.Enabled = True

        For Each fm As Form In My.Application.OpenForms
            ' If any form other than frmMain is open, the change check is skipped for this tick
            ' and tried again on the next one.
            If fm.Name <> "frmMain" Then
                'Externes formular offen, überspringen, es könnte gerade was bearbeitet werden
                tmrDBcheck.Enabled = True
                Exit Sub
            End If
        Next

        Database.CheckDBchangeState()
        tmrDBcheck.Enabled = True
    End Sub

    Private Sub tmrDBstatusbar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDBstatusbar.Tick
        ' This is a one-shot refresh. The timer stays off until tmrDBcheck enables it again.
        RefreshStatusBar()
        tmrDBstatusbar.Enabled = False
    End Sub

    ''' <summary>
    ''' For each grid, a positive key argument makes that row current without restoring a selection.
    ''' Otherwise GetSelectedKeys captures the grid's current selection before the refill so it can
    ''' be restored afterwards. The single currentkey variable is reused across LT, TP and Konto, so
    ''' when KontoSelectedKeys is given, Konto receives whatever value the TP step left in it.
    ''' </summary>
    Public Sub RefreshAllGrids(Optional ByVal TPCurrentKey As Integer = 0, Optional ByVal LTCurrentKey As Integer = 0, Optional ByVal KontoSelectedKeys As List(Of Integer) = Nothing, Optional ByVal KontoCurrentKey As Integer = 0)
        ' Reloaded before the grids refill, so the crown icon painted in
        ' grdTauschpartner_RowPostPaint reflects the current standard key.
        Database.RefreshStandardmainkey()


        refresh_mainpartner()

        'LT
        Dim currentkey As Integer
        If LTCurrentKey > 0 Then
            currentkey = LTCurrentKey
            grdLadungstraeger_Fill(, currentkey)
        Else
            Dim selectedKeys As List(Of Integer) = GetSelectedKeys(grdLadungstraeger, currentkey, "key")
            grdLadungstraeger_Fill(selectedKeys, currentkey)
        End If

        'TP
        If TPCurrentKey > 0 Then
            currentkey = TPCurrentKey
            grdTauschpartner_Fill(, currentkey)
        Else
            Dim selectedKeys As List(Of Integer) = GetSelectedKeys(grdTauschpartner, currentkey, "key")
            grdTauschpartner_Fill(selectedKeys, currentkey)
        End If

        'KTO
        If Not IsNothing(KontoSelectedKeys) Then
            grdKonto_Fill(KontoSelectedKeys, currentkey)
        Else
            If KontoCurrentKey > 0 Then
                currentkey = KontoCurrentKey
                grdKonto_Fill(, currentkey)
            Else
                Dim selectedKeys As List(Of Integer) = GetSelectedKeys(grdKonto, currentkey, "key")
                grdKonto_Fill(selectedKeys, currentkey)
            End If
        End If


    End Sub

    Private Sub grdLadungstraeger_RowPostPaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles grdLadungstraeger.RowPostPaint
        ' LT rows only get the lock icon; there is no pin or crown here.
        If grdLadungstraeger.Rows(e.RowIndex).Cells(grdLadungstraeger.Columns("lock").Index).Value = 1 Then
            e.Graphics.DrawImage(My.Resources.lock, 15, e.RowBounds.Y + 2)
        End If
    End Sub

    Private Sub grdKonto_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdKonto.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Konto, TP and LT all share cmnu_grid2_Open, so the unlock menu serves whichever grid
            ' was clicked.
            cmnu_grid2_Open(sender, e)
        End If
    End Sub

    Private Sub cmnu_grid2_Open(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)


        ' Header cells report index -1, so only real cells can open the menu.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then

            ' Converts the cell-relative mouse position to grid coordinates. A row displayed at
            ' Y=44 with e.Y=6 hit-tests at Y=50.
            Dim hittest As DataGridView.HitTestInfo = sender.HitTest(sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetRowDisplayRectangle(e.RowIndex, True).Y + e.Y)

            ' The menu appears only over a selected row, so the unlock command always acts on the
            ' current selection rather than on an unselected row that was right-clicked.
            If sender.Rows(hittest.RowIndex).Selected = True Then
                ' Stores the source grid so mnuunlock_Click knows which table to unlock.
                cmnu_grid2.Tag = CType(sender, DataGridView)
                cmnu_grid2.Show(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetRowDisplayRectangle(e.RowIndex, True).Y + e.Y)
            End If
        End If

    End Sub

    Private Sub mnuunlock_Click(sender As Object, e As EventArgs) Handles mnuunlock.Click
        ' Users with key 0 pass without a rights check. Any other user needs access in
        ' rightGroupDBlocking.
        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupDBlocking.rightAccess = False Then 'Rechte vorhanden?
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Kontenblatt oder LT oder TP?
        Dim grid As Object = cmnu_grid2.Tag
        Dim tab As String = ""
        Dim keyfieldname As String = ""
        ' Maps the grid that opened the menu to its table and key column. Konto rows are
        ' identified by kopf_key, while TP and LT use key.
        Select Case grid.name
            Case "grdKonto"
                tab = "bewegungen_kopf"
                keyfieldname = "kopf_key"
            Case "grdLadungstraeger"
                tab = "ladungstraeger"
                keyfieldname = "key"
            Case "grdTauschpartner"
                tab = "tauschpartner"
                keyfieldname = "key"
        End Select
        ' Distinct sends each key once even when several selected rows share it.
        ' CheckDBchangeState then runs straight away instead of waiting for the next timer tick.
        Database.LockRecord(tab, GetSelectedKeys(grid, , keyfieldname).Distinct.ToList, False)
        Database.CheckDBchangeState()

    End Sub

    Private Sub grdTauschpartner_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdTauschpartner.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmnu_grid2_Open(sender, e)
        End If
    End Sub

    Private Sub grdLadungstraeger_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdLadungstraeger.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmnu_grid2_Open(sender, e)
        End If
    End Sub

    Private Sub MnuinfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnuinfoToolStripMenuItem.Click
        ' Reuses the splash screen as an info box, with a control box so it can be closed.
        SplashScreen.ControlBox = True
        SplashScreen.ShowDialog()
    End Sub

    Private Sub MnuexitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnuexitToolStripMenuItem.Click
        ' End terminates the process at once without raising FormClosing, so the database status
        ' is reset explicitly before it.
        SetDbStatus(False)
        End
    End Sub

    Private Sub tmrLicenseText_Tick(sender As Object, e As EventArgs) Handles tmrLicenseText.Tick
        ' Forces ss_register to repaint on every tick.
        Me.ss_register.Invalidate()
    End Sub

    Private Sub frmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.CapsLock Or e.KeyCode = Keys.NumLock Then
            ' Pressing CapsLock or NumLock redraws the status bar.
            RefreshStatusBar()
        End If
    End Sub


    Private Sub MnudbuserchangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnudbuserchangeToolStripMenuItem.Click
        ' The connection parameters are copied before disconnecting, so the reconnect uses the
        ' same settings. The result of ConnectToDatabase then becomes the new status.
        Dim dbname As String = Database.DBName
        Dim server As String = Database.DBServer
        Dim port As String = Database.DBport
        Dim uname As String = Database.DBusername
        Dim pwd As String = Database.DBpassword
        Dim dbtype As clsDatenbank.DBTypes = Database.DBType

        SetDbStatus(False)
        SetDbStatus(ConnectToDatabase(dbtype, dbname, server, port, uname, pwd))
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SetDbStatus(False)
    End Sub

    Private Sub MnuhelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnuhelpToolStripMenuItem.Click
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace)
    End Sub

    Private Sub MnudbsetupToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MnudbsetupToolStripMenuItem1.Click
        ' Same rights rule as unlocking: key 0 bypasses the check, and other users need setup
        ' access.
        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupSetup.rightAccess = False Then 'Rechte vorhanden?
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        frmEinstellungenDB.ShowDialog(Me)
        ' The settings dialog may have changed the standard partner or the check interval, so both
        ' are reloaded, and the change state is checked, but only while connected.
        If Not IsNothing(Database) Then
            Database.RefreshStandardmainkey()
            Database.DBcheckIntervall = Database.getDBcheckIntervall
            Database.CheckDBchangeState()
        End If
        ' Clearing the default form instance makes the next access create a fresh settings dialog.
        frmEinstellungenDB = Nothing
        RefreshStatusBar()
        RefreshUserfields()
    End Sub

    Private Sub tb_buchungnr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_buchungnr.KeyPress
        ' Setting Handled to True swallows the key, so a True result from IsInputNumber drops the
        ' character.
        e.Handled = IsInputNumber(e.KeyChar)
    End Sub

    Private Sub MnuCreateDummyDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnuCreateDummyDataToolStripMenuItem.Click
        If IsNothing(Database) Then
            Exit Sub
        End If

        Dim anzahl As String
        ' Cancel returns an empty string, which is not numeric, so the prompt repeats until a
        ' number is entered. CType to Long rounds, so "12.7" gives 13 records.
        Do
            anzahl = InputBox("Anzahl Datensätze: ", "Dummydaten generieren", 1000)
        Loop Until IsNumeric(anzahl)
        ' The Yes/No answer becomes the Boolean first argument, so Yes produces TP and LT records
        ' as well.
        generateDUMMYdata(CType(IIf(MessageBox.Show("TP/LT auch anlegen?", "Dummydaten generieren", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes, True, False), Boolean), CType(anzahl, Long))
        MessageBox.Show("Dummydaten erstellt!")
        grdKonto_Fill()
        Database.CheckDBchangeState()
    End Sub

    Private Sub cbKontofilterstate_CheckedChanged(sender As Object, e As EventArgs) Handles cbfilterstate.CheckedChanged
        Dim state As Boolean
        ' Checked means the filter is locked: the inputs are disabled and the plain magnifier is
        ' shown. Unchecked makes the inputs editable again.
        If cbfilterstate.Checked = True Then
            cbfilterstate.Image = My.Resources.magnifier
            state = False
        Else
            cbfilterstate.Image = My.Resources.magnifier__pencil
            state = True
        End If

        For Each tb As Control In FLPFilter.Controls
            ' Only controls whose names start with "tb" or "cb" are toggled. Other controls in the
            ' panel keep their state.
            If tb.Name.StartsWith("tb") Or tb.Name.StartsWith("cb") Then
                tb.Enabled = state
            End If
        Next
        btneraseKontofilter.Enabled = state

        grdKonto_Fill()
    End Sub

    Private Sub MnudbtoolsToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles MnudbtoolsToolStripMenuItem.DropDownOpening
        ' Import and restore are allowed only while disconnected, and backup only while connected.
        Mnudbtoolimportfromv2ToolStripMenuItem.Enabled = IsNothing(Database)
        MnudbbackupToolStripMenuItem.Enabled = Not IsNothing(Database)
        MnudbrestoreToolStripMenuItem.Enabled = IsNothing(Database)

    End Sub

    Private Sub Mnudbtoolimportfromv2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Mnudbtoolimportfromv2ToolStripMenuItem.Click
        Dim access_dbfile As String = ""

        MessageBox.Show(ml.getML("message036"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' FileName is reset so that a cancelled dialog leaves it empty, which is caught by the
        ' check below.
        dlgDBopen.FileName = ""
        dlgDBopen.DefaultExt = ".mdb"
        dlgDBopen.Filter = "Access DB (*.mdb)|*.mdb"
        dlgDBopen.AddExtension = True
        dlgDBopen.ShowDialog()

        access_dbfile = dlgDBopen.FileName
        If access_dbfile = "" Then
            Exit Sub
        End If

        MessageBox.Show(ml.getML("message038"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' A new database must be created successfully before the Access file is converted into it.
        If CreateDatabase() = False Then
            Exit Sub
        End If
        ConvertDatabase(access_dbfile, Me)


    End Sub

    Private Sub cb_groupTP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_groupTP.SelectedIndexChanged
        grdTauschpartner_Fill()
        grdKonto_Fill()
    End Sub

    Private Sub cb_groupLT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_groupLT.SelectedIndexChanged
        grdLadungstraeger_Fill()
        grdKonto_Fill()
    End Sub

    Private Sub MnudbbackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnudbbackupToolStripMenuItem.Click
        MessageBox.Show(ml.getML("message048"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Dim filedialog As New FolderBrowserDialog
        filedialog.ShowDialog()
        Dim backupdir As String = ""
        ' A cancelled folder dialog leaves SelectedPath empty and shows the same failure message
        ' as a failed backup.
        If filedialog.SelectedPath <> "" Then
            backupdir = filedialog.SelectedPath
            If BackupDatabase(backupdir, Me) = True Then
                MessageBox.Show(ml.getML("message049"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(ml.getML("message050"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            MessageBox.Show(ml.getML("message050"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub MnudbrestoreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnudbrestoreToolStripMenuItem.Click
        MessageBox.Show(ml.getML("message044"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Reset so that a cancelled dialog gives an empty FileName.
        dlgDBopen.FileName = ""
        dlgDBopen.AddExtension = True
        dlgDBopen.DefaultExt = ".pkt3backup"
        dlgDBopen.Filter = "Palettenkonto 3 Backupfile (*.pkt3backup)|*.pkt3backup"
        dlgDBopen.ShowDialog()

        If dlgDBopen.FileName = "" Then
            MessageBox.Show(ml.getML("message047"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        MessageBox.Show(ml.getML("message045"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The restore needs a newly created target database. If creation fails, the restore is
        ' abandoned.
        If CreateDatabase() = False Then
            MessageBox.Show(ml.getML("message047"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If RestoreDatabase(dlgDBopen.FileName, Me) = True Then
            ' The status is set to disconnected on both outcomes. Only a successful restore
            ' reconnects automatically.
            SetDbStatus(False)
            MessageBox.Show(ml.getML("message046"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Autoconnect()
        Else
            SetDbStatus(False)
            MessageBox.Show(ml.getML("message047"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    Private Sub grdKontoSumme_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grdKontoSumme.CellPainting
        ' Row header cells report column index -1 and keep the default painting.
        If IsNothing(Database) OrElse e.ColumnIndex < 0 Then
            Exit Sub
        End If

        ' Only the "bestand" column gets custom painting, matched case-insensitively. Header rows
        ' (index -1) and the state with no main partner keep default painting.
        Select Case Me.grdKontoSumme.Columns(e.ColumnIndex).Name.ToLower
            Case "bestand"
                If e.RowIndex < 0 Then Exit Sub
                If Database.mainkey = 0 Then Exit Sub

                ' The cell is painted normally first, and the icon is drawn over it at +2,+2.
                ' Handled stops the grid from painting the cell again over the icon.
                e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                e.Graphics.DrawImage(My.Resources.balance__pencil, e.CellBounds.X + 2, e.CellBounds.Y + 2)
                e.Handled = True
                Exit Sub
        End Select
    End Sub

End Class
