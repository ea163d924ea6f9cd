' Keeps the main form's status strip, menus, analysis launch, date filters and grids in step with
' the current connection held in Database and the logged-in user in DBBenutzer. Most handlers
' first check that Database is set and return otherwise, so the form stays usable while
' disconnected. Creating a database picks a type, builds it through the SQLite or PostgreSQL
' class, shows the returned log, then connects, and success is judged only by whether Database is
' set afterwards. Filter and grid handlers refill the account grid after each change and store
' per-user settings through SystemSet under keys ending in "|benutzerkey_" plus the user key.
Imports System.IO
Imports Npgsql
Imports System.Data.SQLite

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Form Elements"

    ''' <summary>
    ''' Rebuilds every status strip panel from the current state rather than tracking changes, so it
    ''' can be called after connecting, disconnecting or a lock key change; with no connection the
    ''' database and user panels fall back to placeholder icons and empty text.
    ''' </summary>
    Private Sub RefreshStatusBar()
        Dim clientnums As Integer

        Dim cltList As List(Of clsClient)

        ss_palkto.ShowItemToolTips = True

        ss_register.BackgroundImage = My.Resources.license_key

        If Not IsNothing(Database) Then
            ss_connectioninfo.BackgroundImage = My.Resources.database_share
            If Database.DBType = clsDatenbank.DBTypes.SQLite Then
                ' For SQLite, DBName holds a file path, so only the part after the last backslash
                ' is shown, e.g. data\pal.db gives pal.db; with no backslash LastIndexOfAny
                ' returns -1 and the whole name is kept.
                ss_connectioninfo.Text = Database.DBName.Substring(Database.DBName.LastIndexOfAny("\") + 1)
                ' The tooltip puts the enum member name of the database type on one line and the
                ' full name below it.
                ss_connectioninfo.ToolTipText = [Enum].GetName(Database.DBType.GetType(), Database.DBType) & vbNewLine & Database.DBName
            ElseIf Database.DBType = clsDatenbank.DBTypes.PostgreSQL Then
                ' A PostgreSQL connection is shown as database@server, and the port appears only
                ' in the tooltip.
                ss_connectioninfo.Text = Database.DBName & "@" & Database.DBServer
                ss_connectioninfo.ToolTipText = [Enum].GetName(Database.DBType.GetType(), Database.DBType) & vbNewLine & Database.DBName & "@" & Database.DBServer & ":" & Database.DBport
            End If
            ss_dbuser.BackgroundImage = My.Resources.user
            If Not IsNothing(DBBenutzer) Then
                ss_dbuser.Text = DBBenutzer.benutzername
            Else
                ss_dbuser.Text = ""
            End If
        Else
            ss_connectioninfo.BackgroundImage = My.Resources.database
            ss_connectioninfo.Text = ""
            ss_connectioninfo.ToolTipText = ""
            ss_dbuser.BackgroundImage = My.Resources.user_silhouette_question
            ss_dbuser.Text = ""
        End If
        ss_dbuser.ToolTipText = ml.getML("loggeduser")

        ' The licence panel is visible only when a licence count above zero is set, and it shows
        ' connected clients against that count, e.g. 3 clients with 5 licences gives 3/5.
        If Licence.LicenceNo > 0 Then
            ss_LicenceNo.Visible = True
            ss_LicenceNo.Width = 70
            ss_LicenceNo.BackgroundImage = My.Resources.users
            ss_LicenceNo.ToolTipText = ml.getML("LicenceNumbers")
            clientnums = 0
            If Not IsNothing(Database) Then
                ' The new list is replaced straight away by ConnectionsGet; a Nothing result
                ' counts as zero clients, as does having no connection.
                cltList = New List(Of clsClient)
                cltList = Database.ConnectionsGet
                If IsNothing(cltList) Then
                    clientnums = 0
                Else
                    clientnums = cltList.Count
                End If
            End If

            ss_LicenceNo.Text = clientnums & "/" & Licence.LicenceNo
        Else
            ss_LicenceNo.Visible = False
        End If

        ' The Caps and Num panels always show their text, and only the colour tells the state:
        ' black when the lock is on, dim grey when off. The state is read here, so the panels
        ' change only when this method runs again.
        If My.Computer.Keyboard.CapsLock Then
            ss_capsLock.ForeColor = Color.Black
        Else
            ss_capsLock.ForeColor = Color.DimGray
        End If
        ss_capsLock.BackgroundImage = My.Resources.keyboard
        ss_capsLock.Text = "CAPS"

        If My.Computer.Keyboard.NumLock Then
            ss_numLock.ForeColor = Color.Black
        Else
            ss_numLock.ForeColor = Color.DimGray
        End If
        ss_numLock.Text = "NUM"
        ss_numLock.BackgroundImage = My.Resources.keyboard_command

    End Sub

#End Region

#Region "Menu"

    ''' <summary>
    ''' Items are enabled just before the Database menu opens, so they match the connection at that
    ''' moment: connect and create only while disconnected, disconnect and setup only while
    ''' connected.
    ''' </summary>
    Private Sub MnudatabaseToolStripMenuItem_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnudatabaseToolStripMenuItem.DropDownOpened
        MnudbdisconnectToolStripMenuItem.Enabled = Not IsNothing(Database)
        ' Changing the database user is offered only when connected and the system setting
        ' benutzersteuerung equals "1".
        If Not IsNothing(Database) Then MnudbuserchangeToolStripMenuItem.Enabled = IIf(Database.SystemGet("benutzersteuerung") = "1", True, False) Else MnudbuserchangeToolStripMenuItem.Enabled = False
        MnudbconnectToolStripMenuItem.Enabled = IsNothing(Database)
        MnudbcreateToolStripMenuItem.Enabled = IsNothing(Database)
        MnudbsetupToolStripMenuItem1.Enabled = Not IsNothing(Database)
    End Sub

#End Region

#Region "Database"

    ''' <summary>
    ''' Reports the outcome of CreateDatabase, which counts as success whenever a connection exists
    ''' afterwards.
    ''' </summary>
    Private Sub MnudbcreateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MnudbcreateToolStripMenuItem.Click
        If CreateDatabase() Then
            MessageBox.Show(ml.getML("message039"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(ml.getML("message040"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Asks GetDBType for the target kind, creates the database, shows the creation log through
    ''' ShowLogText and then connects through ConnectToDatabase and SetDbStatus. The result is only
    ''' whether Database is set at the end, so cancelling a dialog or an unmatched type leaves
    ''' Database unchanged and the result reflects that.
    ''' </summary>
    Private Function CreateDatabase() As Boolean
        Dim DBtype As clsDatenbank.DBTypes
        Dim dbinfo As String = ""

        DBtype = GetDBType()
        If DBtype = clsDatenbank.DBTypes.SQLite Then
            'dbsave query
            dlgDBsave.CreatePrompt = False
            ' Both prompts are off; an existing file is refused with a message below rather than
            ' overwritten.
            dlgDBsave.OverwritePrompt = False
            dlgDBsave.FileName = ""
            dlgDBsave.AddExtension = True
            dlgDBsave.DefaultExt = ".db"
            dlgDBsave.Filter = "SQLite DB (*.db)|*.db"
            dlgDBsave.ShowDialog()
            ' FileName was cleared above, so a cancelled dialog leaves it empty and nothing
            ' further happens.
            Dim dbfilename As String = dlgDBsave.FileName

            If dbfilename <> "" Then
                If IO.File.Exists(dbfilename) Then
                    MessageBox.Show(ml.getML("message030"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Dim DB As clsDBSQLite
                    ' The wait cursor covers only the DBCreate call, whose returned text is the
                    ' log shown afterwards.
                    Me.Cursor = Cursors.WaitCursor
                    DB = New clsDBSQLite(dbfilename)
                    dbinfo = DB.DBCreate
                    DB = Nothing
                    Me.Cursor = Cursors.Arrow
                    ShowLogText(dbinfo, dbfilename, [Enum].GetName(DBtype.GetType(), DBtype))
                    ' Connects to the new file, passing empty strings for the server, port, user
                    ' and password arguments.
                    Call SetDbStatus(ConnectToDatabase(DBtype, dbfilename, "", "", "", ""))
                End If
            End If
        ElseIf DBtype = clsDatenbank.DBTypes.PostgreSQL Then
            ' frmDBPostgreSQL's input is read back from My.Settings below rather than taken from
            ' the form.
            Dim dlgresult As DialogResult = frmDBPostgreSQL.ShowDialog(Me)
            If dlgresult = System.Windows.Forms.DialogResult.OK Then
                Dim text As String
                Dim pw_encoded As String
                Dim dbserver As String = My.Settings.PostgreSQL_server
                Dim dbport As String = My.Settings.PostgreSQL_port
                Dim dbname As String = My.Settings.PostgreSQL_dbname
                Dim benutzer As String = My.Settings.PostgreSQL_username
                Dim pw As String = My.Settings.PostgreSQL_password

                ' The stored password goes through CodeString, and that same transformed value is
                ' passed to both the PostgreSQL class and ConnectToDatabase.
                pw_encoded = CodeString(pw, False, False)
                Dim DB As clsDBPostgreSQL = New clsDBPostgreSQL(dbname, dbserver, dbport, benutzer, pw_encoded)

                text = DB.TestConnection()
                ' Only a non-empty TestConnection result leads on to DBCreate; an empty result
                ' shows message030 and stops without creating or connecting.
                If text = "" Then
                    MessageBox.Show(ml.getML("message030"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Me.Cursor = Cursors.WaitCursor
                    dbinfo = DB.DBCreate
                    Me.Cursor = Cursors.Arrow
                    DB = Nothing
                    ShowLogText(dbinfo, dbname & "@" & dbserver & ":" & dbport, [Enum].GetName(DBtype.GetType(), DBtype))
                    Call SetDbStatus(ConnectToDatabase(DBtype, dbname, dbserver, dbport, benutzer, pw_encoded))
                End If
            End If
        End If
        Return Not IsNothing(Database)
    End Function

#End Region

#Region "Analyse"

    ''' <summary>
    ''' Each analysis item needs a connection and, for users whose key is not 0, the matching right
    ''' in the analysis right group; a user key of 0 skips the check.
    ''' </summary>
    Private Sub CallanalysisToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CallanalysisToolStripMenuItem.Click
        If IsNothing(Database) Then Exit Sub
        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupAnalysis.rightAccess = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Auswertung(False, False)
    End Sub

    ''' <summary>
    ''' Editing and creating both need rightEditCreate; creating differs only by passing True for
    ''' Create.
    ''' </summary>
    Private Sub EditanalysisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditanalysisToolStripMenuItem.Click
        If IsNothing(Database) Then Exit Sub
        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupAnalysis.rightEditCreate = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Auswertung(True, False)
    End Sub

    Private Sub CreateanalysisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateanalysisToolStripMenuItem.Click
        If IsNothing(Database) Then Exit Sub
        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupAnalysis.rightEditCreate = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Auswertung(True, True)
    End Sub

    ''' <summary>
    ''' Collects the filters from the form controls and hands them to MakeAuswertung. Editmode is
    ''' passed through as is, while Create turns into "&lt;&lt;NEW&gt;&gt;" as the last argument,
    ''' otherwise an empty string.
    ''' </summary>
    Private Sub Auswertung(ByVal Editmode As Boolean, ByVal Create As Boolean)
        Dim tpkey, lt, tpliste As String
        Dim Userfield1, Userfield2, Userfield3 As String
        Dim Buchungnr As Integer

        tpkey = tp_keysGet(False)
        lt = lt_keysGet()

        tpliste = ""

        ' With a main partner set, the partner list is just that key; otherwise tpkey is read
        ' again with True and the list comes from tp_keysGet(False).
        If Database.mainkey <> 0 Then
            tpliste = Database.mainkey.ToString
        Else
            tpkey = tp_keysGet(True)
            tpliste = tp_keysGet(False)
        End If

        Userfield1 = Trim(cb_userfield1.Text)
        Userfield2 = Trim(cb_userfield2.Text)
        Userfield3 = Trim(cb_userfield3.Text)

        'buchungsnummer
        Buchungnr = 0
        ' An empty or non-numeric booking number gives 0.
        If IsNumeric(tb_buchungnr.Text) Then
            Buchungnr = CInt(tb_buchungnr.Text)
        End If

        ' An unchecked date filter is passed as 0; a checked one as the timestamp of the picker's
        ' date with the time of day dropped by DateValue.
        Call MakeAuswertung(tpliste, tpkey, lt, IIf(cb_abdatum.Checked, GetTimestamp(DateValue(dtpabdatum.Value)), 0), IIf(cb_bisdatum.Checked, GetTimestamp(DateValue(dtpbisdatum.Value)), 0), IIf(cbfilterstate.Checked, True, False), Trim(tb_belegnr.Text), Trim(tb_comment.Text), Trim(tb_text.Text), Userfield1, Userfield2, Userfield3, Buchungnr, Editmode, IIf(Create, "<<NEW>>", ""))

    End Sub

    ''' <summary>
    ''' Order matters: CheckDatumFilter may correct the dates first, the account grid is refilled
    ''' only while this filter is checked, and the date is stored per user every time regardless of
    ''' the check box. A correction made inside CheckDatumFilter raises this handler again with the
    ''' new value.
    ''' </summary>
    Private Sub dtpabdatum_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpabdatum.ValueChanged
        If IsNothing(Database) Then Exit Sub
        Call CheckDatumFilter()

        If cb_abdatum.Checked Then
            Call grdKonto_Fill(Nothing, 0)
        End If

        Database.SystemSet("abdatum_value|benutzerkey_" & DBBenutzer.key, GetTimestamp(DateValue(dtpabdatum.Value)))
    End Sub

    ''' <summary>
    ''' Same sequence as the start date, stored under its own bisdatum key.
    ''' </summary>
    Private Sub dtpbisdatum_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpbisdatum.ValueChanged
        If IsNothing(Database) Then Exit Sub
        Call CheckDatumFilter()

        If cb_bisdatum.Checked Then
            Call grdKonto_Fill(Nothing, 0)
        End If

        Database.SystemSet("bisdatum_value|benutzerkey_" & DBBenutzer.key, GetTimestamp(DateValue(dtpbisdatum.Value)))
    End Sub

    ''' <summary>
    ''' Keeps both pickers at or after the DateSerial(2000, 1, 1) floor, and when both filters are
    ''' checked pulls the start back to the end, e.g. start on day 10 and end on day 3 of a month
    ''' makes the start day 3; the end date is never moved by this rule.
    ''' </summary>
    Private Sub CheckDatumFilter()
        If DateValue(dtpabdatum.Value) < DateSerial(2000, 1, 1) Then
            dtpabdatum.Value = DateSerial(2000, 1, 1)
        End If
        If DateValue(dtpbisdatum.Value) < DateSerial(2000, 1, 1) Then
            dtpbisdatum.Value = DateSerial(2000, 1, 1)
        End If

        If cb_abdatum.Checked And cb_bisdatum.Checked And DateValue(dtpabdatum.Value) > DateValue(dtpbisdatum.Value) Then
            dtpabdatum.Value = DateValue(dtpbisdatum.Value)
        End If
    End Sub

    Private Sub btnmakemain_Click(sender As System.Object, e As System.EventArgs) Handles btnmakemain.Click
        If IsNothing(Database) OrElse IsNothing(grdTauschpartner.CurrentRow) Then Exit Sub
        ' Without a current row in the partner grid nothing happens. Unlike the double click, this
        ' passes the new main key on to RefreshAllGrids.
        Database.mainkey = CInt(grdTauschpartner.CurrentRow.Cells(grdTauschpartner.Columns("key").Index).Value)
        refresh_mainpartner()
        Call RefreshAllGrids(Database.mainkey, 0, Nothing, 0)
    End Sub

#End Region

#Region "Grids"

    ''' <summary>
    ''' Me.Created skips the refills until the form has been created; once it has, the partner grid
    ''' is refilled and then the account grid.
    ''' </summary>
    Private Sub cb_tpstatus_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles cb_tpstatus.CheckStateChanged
        If Me.Created Then
            Call grdTauschpartner_Fill(Nothing, 0)
            Call grdKonto_Fill(Nothing, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the load carrier grid, followed by the account grid.
    ''' </summary>
    Private Sub cb_ltstatus_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles cb_ltstatus.CheckStateChanged
        If Me.Created Then
            Call grdLadungstraeger_Fill(Nothing, 0)
            Call grdKonto_Fill(Nothing, 0)
        End If
    End Sub

    ''' <summary>
    ''' Only a right click opens the grid menu; the mouse position in the header is offset by the
    ''' column's display rectangle so cmnu_grid_Open gets a point relative to the grid.
    ''' </summary>
    Private Sub grdTauschpartner_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdTauschpartner.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

    Private Sub grdTauschpartner_DoubleClick(sender As System.Object, e As System.EventArgs) Handles grdTauschpartner.DoubleClick
        If IsNothing(Database) OrElse IsNothing(grdTauschpartner.CurrentRow) Then Exit Sub
        ' Without a current row nothing happens; the grids are refreshed with key 0 here.
        Database.mainkey = CInt(grdTauschpartner.CurrentRow.Cells(grdTauschpartner.Columns("key").Index).Value)
        refresh_mainpartner()
        Call RefreshAllGrids(0, 0, Nothing, 0)
    End Sub

    ''' <summary>
    ''' The account grid follows the partner selection, so it is refilled on every selection change.
    ''' </summary>
    Private Sub grdTauschpartner_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTauschpartner.SelectionChanged
        Call grdKonto_Fill(Nothing, 0)
    End Sub

    Private Sub grdLadungstraeger_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdLadungstraeger.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

    ''' <summary>
    ''' The account grid also follows the load carrier selection.
    ''' </summary>
    Private Sub grdLadungstraeger_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles grdLadungstraeger.SelectionChanged
        Call grdKonto_Fill(Nothing, 0)
    End Sub

    ''' <summary>
    ''' cmnu_grid.Tag is used as the grid the menu was opened for; its column state is stored per
    ''' user under the grid name plus the user key.
    ''' </summary>
    Private Sub mnusavegridstate_Click(sender As Object, e As EventArgs) Handles mnusavegridstate.Click
        Call Database.SystemSet(cmnu_grid.Tag.name & "|benutzerkey_" & DBBenutzer.key, grd_GetColumnState(cmnu_grid.Tag))
    End Sub

    Private Sub mnuresetgridstate_Click(sender As Object, e As EventArgs) Handles mnuresetgridstate.Click
        Dim grd As DataGridView
        Dim SQL As String
        Dim acount As Integer = -1

        grd = cmnu_grid.Tag
        ' Removes the saved entry for this grid and user, using the lower-cased grid name, after
        ' which grd_SetColumnState applies the layout again without it.
        SQL = "DELETE FROM system WHERE key = '" & grd.Name.ToLower & "|benutzerkey_" & DBBenutzer.key & "'"
        Call Database.DBSpecial.ExecuteNonQuery(SQL, acount, False, False)
        Call grd_SetColumnState(grd)
    End Sub

    ''' <summary>
    ''' The summary grids share the right-click handling described for the partner grid.
    ''' </summary>
    Private Sub grdKontoSumme_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdKontoSumme.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

    Private Sub grdKontoSummebefore_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdKontosummebefore.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

    Private Sub grdKontoSummebetween_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdKontosummebetween.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

#End Region

End Class
