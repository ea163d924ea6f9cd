' Loads and refreshes the main form's account view of exchange movements between trading partners
' and load carriers. On load it upgrades settings, finds the language file, fills path defaults
' and builds the tab icons. On first show it checks the licence and can connect to the database
' automatically. grdKonto_Fill builds one movement query and up to three balance queries from the
' selected keys and date options, runs them on worker threads and hands each DataTable to its fill
' method on the form thread. The sum tabs are reset at the start of each refresh and re-added only
' when their data arrives.
Imports System.IO
Imports System.Globalization
Imports System.ComponentModel
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The stored settings version is compared with the running assembly version, so a newer
        ' build first pulls values from the previous settings and then records its own version; an
        ' unchanged version skips the upgrade.
        If IsVersionSmaller(My.Settings.SettingsVersion, My.Application.Info.Version.ToString) Then
            My.Settings.Upgrade()
            My.Settings.SettingsVersion = My.Application.Info.Version.ToString
            My.Settings.Save()
        End If

        Me.Text = "Das Palettenkonto " & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor) & "." & CStr(My.Application.Info.Version.Build) & " Copyright by Dennis Quavavia"


        '''Language
        Dim Filename As String = ""
        ' The language file is searched in a fixed order: the program folder, a subfolder of
        ' CommonApplicationData, AllUsersApplicationData, then a subfolder of MyDocuments. The
        ' first existing path wins, and an empty string means none was found.
        Filename = My.Application.Info.DirectoryPath & "\Language.txt"

        If Not File.Exists(Filename) Then
            Filename = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Palettenkonto_v3\Language.txt"
            If Not File.Exists(Filename) Then
                Filename = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Language.txt"
                If Not File.Exists(Filename) Then
                    Filename = My.Computer.FileSystem.SpecialDirectories.MyDocuments.ToString & "\palettenkonto\Language.txt"
                    If Not File.Exists(Filename) Then
                        Filename = ""
                    End If
                End If
            End If
        End If

        If Filename <> "" Then
            ' The language table must be loaded before Language_Set, because Language_Set and
            ' every later getML call take their captions from it.
            ml.setFile(Filename, True)
            ml.Language_Set(Me)
        Else
            ' The splash screen is closed first so that the error box is not hidden behind it. The
            ' message lists the same four folders the search above checked.
            SplashScreen.Close()
            MessageBox.Show("File Language.txt not found! Must be in: " & vbCrLf & My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & vbCrLf & "or" & vbCrLf & Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Palettenkonto_v3" & vbCrLf & "or" & vbCrLf & My.Application.Info.DirectoryPath & vbCrLf & "or" & vbCrLf & My.Computer.FileSystem.SpecialDirectories.MyDocuments.ToString & "\palettenkonto", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End If


        'Helpfile
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Das Palettenkonto Hilfe.chm"

        '''Analysen Pfad
        If My.Settings.analyspath = "NEW" Then
            ' "NEW" is the settings marker for a value that was never set. It is replaced once
            ' with the default folder under CommonApplicationData and saved, so later starts keep
            ' whatever the user chose.
            My.Settings.analyspath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Palettenkonto_v3"
            My.Settings.Save()
        End If

        'Standard template
        If My.Settings.standardtbeleg = "NEW" Then
            My.Settings.standardtbeleg = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Palettenkonto_v3\Tauschbeleg.frx"
            My.Settings.Save()
        End If

        ' Image keys given here are the ImageKey strings the sum tab pages use, for example
        ' "calendar" and "calendar_after" in FillKontoSumme and "calendar_before" in
        ' FillKontoSummebefore.
        Dim imageListNotizes As New ImageList(New System.ComponentModel.Container)

        imageListNotizes.Images.Add("calendar_before", My.Resources.Resources.calendar_before)
        imageListNotizes.Images.Add("calendar_after", My.Resources.Resources.calendar_after)
        imageListNotizes.Images.Add("calendar_between", My.Resources.Resources.calendar_between)
        imageListNotizes.Images.Add("calendar", My.Resources.Resources.calendar)
        imageListNotizes.Images.Add("calendar_next", My.Resources.Resources.calendar_next)

        imageListNotizes.ColorDepth = ColorDepth.Depth32Bit
        imageListNotizes.ImageSize = New Size(16, 16)
        imageListNotizes.TransparentColor = Color.Transparent

        tabSumgrids.ImageList = imageListNotizes

    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' The licence is loaded in Shown rather than Load, so its messages appear over a visible
        ' form.
        Call Licence.load()

        'New licence?
        If My.Application.NEWLICENCEFILE <> "" Then
            ' A non-empty NEWLICENCEFILE opens the client settings dialog before the expiry check
            ' and the connect step run.
            Call EinstellungenClient_Open()
        End If

        'dateexpire of licence
        If Licence.EndDate <> Nothing Then
            Dim dt As DateTime = Now
            If dt.Date > Licence.EndDate Then
                MessageBox.Show(ml.getML("message022", CStr(Licence.EndDate.ToShortDateString)), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        '''Autoconnect
        If My.Settings.DBAutoconnect Then
            ' With autoconnect off, SetDbStatus(False) puts the UI into its disconnected state.
            ' RefreshStatusBar then runs in either case.
            Autoconnect()
        Else
            SetDbStatus(False)
        End If

        RefreshStatusBar()

    End Sub

#Region "Connect to Database"

    Private Sub Autoconnect() 'AutoConnectToDatabase

        ' Only SQLite and PostgreSQL are handled. For any other type neither branch runs, and
        ' SetDbStatus is not called.
        Dim dbtyp As clsDatenbank.DBTypes = GetDBType()
        Dim OK As Boolean = False

        Select Case dbtyp
            Case clsDatenbank.DBTypes.SQLite
                Dim dbpfad As String = My.Settings.DBAutoconnectpath
                ' SQLite needs only the file path from the settings, so the server, port, user and
                ' password arguments are passed empty.
                OK = ConnectToDatabase(dbtyp, dbpfad, "", "", "", "")
                SetDbStatus(OK)
            Case clsDatenbank.DBTypes.PostgreSQL
                Dim dbspeicherort As String = My.Settings.PostgreSQL_server
                Dim dbport As String = My.Settings.PostgreSQL_port
                Dim dbname As String = My.Settings.PostgreSQL_dbname
                Dim dbusername As String = My.Settings.PostgreSQL_username
                Dim dbpassword As String = My.Settings.PostgreSQL_password

                Dim dbpassword_UNCODE As String
                ' The stored password is passed through CodeString with both flags False, and only
                ' that result is handed to ConnectToDatabase.
                dbpassword_UNCODE = CodeString(dbpassword, False, False)

                OK = ConnectToDatabase(dbtyp, dbname, dbspeicherort, dbport, dbusername, dbpassword_UNCODE)

                SetDbStatus(OK)
        End Select

    End Sub

#End Region

#Region "Konto Grid - List"

    ''' <summary>
    ''' Konto 
    ''' </summary>
    ''' <param name="SelectedKeys"></param>
    ''' <param name="CurrentKey"></param>
    ''' <remarks></remarks>
    Private Sub grdKonto_Fill(Optional ByVal SelectedKeys As List(Of Integer) = Nothing, Optional ByVal CurrentKey As Integer = 0)

        ' The grids, labels and tab captions are cleared before any early exit, so an aborted
        ' refresh leaves an empty view rather than stale rows from the previous selection.
        gb_konto.Text = ml.getML("konto")
        lblKontoInfo.Text = ""

        'Clear grids
        Me.grdKonto.DataSource = Nothing
        Me.grdKontoSumme.DataSource = Nothing
        Me.grdKontosummebefore.DataSource = Nothing
        Me.grdKontosummebetween.DataSource = Nothing

        tabSumgrids.TabPages("Summe").Text = ""
        tabSumgrids.TabPages("Summe").ImageKey = Nothing

        ' The before and between tabs are removed here and re-added by their fill methods only
        ' when their query returns a table. This keeps the Add in FillKontoSummebefore from
        ' meeting a page that is already present.
        If tabSumgrids.TabPages.ContainsKey("Summebefore") Then tabSumgrids.TabPages.Remove(Summebefore)
        If tabSumgrids.TabPages.ContainsKey("Summebetween") Then tabSumgrids.TabPages.Remove(Summebetween)

        btnmakestandardmain.Enabled = False
        If IsNothing(Database) Then
            Exit Sub
        End If

        'Check if Tauschpartner / Ladungstraeger in List
        If grdTauschpartner.Rows.Count = 0 Then
            Exit Sub
        End If

        If grdLadungstraeger.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim sqlstring_main As String = ""
        Dim sqlstring_minus As String = ""
        Dim filterstring As String = ""
        Dim strStarterror As String = ""

        ' Both key strings are placed directly into SQL IN (...) lists. An empty string would give
        ' invalid SQL, so the method stops here.
        Dim tp_keys As String = tp_keysGet(False)
        Dim lt_keys As String = lt_keysGet()
        If tp_keys = "" Or lt_keys = "" Then
            Exit Sub
        End If

        Dim dtStart As DateTime = Now
        ' The database check timer is paused for the whole refresh and set back to its earlier
        ' state at the end, so its handler cannot run between the queries and the grid fills.
        Dim tmrDBcheck_stateenabled As Boolean = tmrDBcheck.Enabled
        tmrDBcheck.Enabled = False

        If Database.standardmainkey <> 0 Then btnmakestandardmain.Enabled = True

        Me.Cursor = Cursors.WaitCursor

        Dim tmpSettingsDB As New clsEinstellungenDB
        Call tmpSettingsDB.Load()

        Dim tp_keys_main As String = ""
        ' With a mainkey set, that single key is the own side and tp_keys keeps the partner keys
        ' from tp_keysGet(False). Without it, tp_keysGet(False) becomes the own side and
        ' tp_keysGet(True) the partner side.
        If Database.mainkey <> 0 Then
            'not really the same role as key!
            tp_keys_main = Database.mainkey.ToString
        Else
            tp_keys = tp_keysGet(True)
            tp_keys_main = tp_keysGet(False)
        End If

        Dim info As String = ""
        Dim TPData As New clsTauschpartner
        ' The caption is built as "own side / partner side". A subquery is shown as *, a single
        ' key as bez1 plus bez2, and a list as comma-joined kurzbez values. For example, main "5"
        ' with bez1 "Lager" and an empty bez2, and partners "3,7" with kurzbez "A" and "B", give
        ' "Lager / A, B".
        If tp_keys_main.Contains("SELECT") Then
            'Subquery
            info = info & " *"
        ElseIf tp_keys_main.Contains(",") = False Then
            Call TPData.Load(tp_keys_main)
            info = info & TPData.bez1
            If TPData.bez2.Trim <> "" Then info = info & ", " & TPData.bez2
        Else
            'multi tp_keys_main -> multiple tp grid
            Dim tp_key_main_split() As String = Split(tp_keys_main, ",")
            Dim m As Long
            For m = 0 To tp_key_main_split.Length - 1
                Call TPData.Load(tp_key_main_split(m))
                info = info & TPData.kurzbez
                If m <> tp_key_main_split.Length - 1 Then info = info & ", "
            Next
        End If
        TPData = Nothing

        Dim TPData2 As New clsTauschpartner
        If tp_keys.Contains("SELECT") Then
            'Subquery
            info = info & " / * "
        ElseIf tp_keys.Contains(",") = False Then
            Call TPData2.Load(tp_keys)
            info = info & " / " & TPData2.bez1
            If TPData2.bez2.Trim <> "" Then info = info & ", " & TPData2.bez2
        Else
            'multi tp_keys -> multiple tp grid
            Dim tp_key_split() As String = Split(tp_keys, ",")
            info = info & " / "
            Dim m As Long
            For m = 0 To tp_key_split.Length - 1
                Call TPData2.Load(tp_key_split(m))
                info = info & TPData2.kurzbez
                If m <> tp_key_split.Length - 1 Then info = info & ", "
            Next
        End If
        TPData2 = Nothing

        lblKontoInfo.Text = info


        Dim startdatestring As String = ""
        Dim enddatestring As String = ""
        Dim filterdatestring As String = ""

        'abdatum
        If cb_abdatum.Checked = True Then
            ' The from-date yields two conditions. filterdatestring selects movements before the
            ' date for the opening balance, and startdatestring selects movements on or after it
            ' for the list and the period balance.
            filterdatestring = filterdatestring & " AND " & "bewegungen_kopf.zeit" & " < '" & GetTimestamp(DateValue(dtpabdatum.Value)) & "'"
            'Saldo von bis dtpabdatum
            startdatestring = startdatestring & " AND " & "bewegungen_kopf.zeit" & " >= '" & GetTimestamp(DateValue(dtpabdatum.Value)) & "'"
        End If

        'bisdatum -> sum of all movements
        If cb_bisdatum.Checked = True Then
            'in den <- aus den
            enddatestring = enddatestring & " AND " & "bewegungen_kopf.zeit" & " < '" & GetTimestamp(DateValue(dtpbisdatum.Value.AddDays(1))) & "'"
        End If

        'filtersql
        sqlstring_minus = ""
        If cbfilterstate.Checked Then
            filterstring = GetFilterfelderSQL()
        End If

        ' The first SELECT takes movements where the own side is tp1, and the second takes those
        ' where it is tp2, with tp1 and tp2 quantities swapped. Eingang then always holds the own
        ' side's quantity. UNION uses the first SELECT's column names and matches by position, so
        ' the second branch's differing multifactor aliases rename nothing, and each quantity
        ' still sits next to its own multiplier. UNION also drops rows that are exact duplicates.
        Dim SelectStatementMitDatum As String = "SELECT bewegungen_kopf.lock as lock, bewegungen.key as key, bewegungen_kopf_key as kopf_key, bewegungen_kopf.zeit as zeit, tp1_lt as Eingang, tp1_lt_multi as Eingang_multifaktor, tp2_lt as Ausgang, tp2_lt_multi as Ausgang_multifaktor, ladungstraeger.kurzbez AS lt_kurzbez, ladungstraeger.bez1 AS lt_bez1, ladungstraeger.bez2 AS lt_bez2, tauschpartner.kurzbez AS tp_kurzbez, tauschpartner.bez1 AS tp_bez1, tauschpartner.bez2 AS tp_bez2, tauschpartner.strasse AS tp_strasse, tauschpartner.land AS tp_land, tauschpartner.plz AS tp_plz, tauschpartner.ort AS tp_ort, bewegungen_kopf.text as text, bewegungen_kopf.belegnr as belegnr, bewegungen.bemerkung as bemerkung, bewegungen_kopf.create_user as create_user, bewegungen_kopf.create_time as create_time, bewegungen_kopf.edit_user as edit_user, bewegungen_kopf.edit_time as edit_time, bewegungen_kopf.userfield1 as userfield1, bewegungen_kopf.userfield2 as userfield2, bewegungen_kopf.userfield3 as userfield3 " & _
"FROM bewegungen " & _
"INNER JOIN bewegungen_kopf ON bewegungen_kopf.key = bewegungen.bewegungen_kopf_key " & _
"INNER JOIN tauschpartner ON tauschpartner.key = bewegungen_kopf.tp2_key " & _
"INNER JOIN ladungstraeger ON ladungstraeger.key = bewegungen.lt_key " & _
"WHERE bewegungen_kopf.tp1_key IN (" & tp_keys_main & ") AND bewegungen_kopf.tp2_key IN (" & tp_keys & ") AND bewegungen.lt_key IN (" & lt_keys & ")" & startdatestring & enddatestring & filterstring & " " & _
"UNION " & _
"SELECT bewegungen_kopf.lock as lock, bewegungen.key as key, bewegungen_kopf_key as kopf_key, bewegungen_kopf.zeit as zeit, tp2_lt as Eingang, tp2_lt_multi as Ausgang_multifaktor, tp1_lt as Ausgang, tp1_lt_multi as Eingang_multifaktor, ladungstraeger.kurzbez AS lt_kurzbez, ladungstraeger.bez1 AS lt_bez1, ladungstraeger.bez2 AS lt_bez2, tauschpartner.kurzbez AS tp_kurzbez, tauschpartner.bez1 AS tp_bez1, tauschpartner.bez2 AS tp_bez2, tauschpartner.strasse AS tp_strasse, tauschpartner.land AS tp_land, tauschpartner.plz AS tp_plz, tauschpartner.ort AS tp_ort, bewegungen_kopf.text as text, bewegungen_kopf.belegnr as belegnr, bewegungen.bemerkung as bemerkung, bewegungen_kopf.create_user as create_user, bewegungen_kopf.create_time as create_time, bewegungen_kopf.edit_user as edit_user, bewegungen_kopf.edit_time as edit_time, bewegungen_kopf.userfield1 as userfield1, bewegungen_kopf.userfield2 as userfield2, bewegungen_kopf.userfield3 as userfield3 " & _
"FROM bewegungen " & _
"INNER JOIN bewegungen_kopf ON bewegungen_kopf.key = bewegungen.bewegungen_kopf_key " & _
"INNER JOIN tauschpartner ON tauschpartner.key = bewegungen_kopf.tp1_key " & _
"INNER JOIN ladungstraeger ON ladungstraeger.key = bewegungen.lt_key " & _
"WHERE bewegungen_kopf.tp2_key IN (" & tp_keys_main & ") AND bewegungen_kopf.tp1_key IN (" & tp_keys & ") AND bewegungen.lt_key IN (" & lt_keys & ")" & startdatestring & enddatestring & filterstring & ""

        sqlstring_main = SelectStatementMitDatum

        ' The total balance uses only the end-date condition, so without an end date it covers all
        ' movements that pass the filter. The from-date does not limit it.
        sqlstring_minus = GetSaldoString(tp_keys_main, tp_keys, lt_keys, filterstring, enddatestring, "")

        ' When the partner side is a plain subquery and no filter is active, the balance is
        ' wrapped with the per-carrier sum from the bestand table for the own keys, giving Bestand
        ' = Saldo + sumvalue. Because of the LEFT JOIN, a carrier with no bestand rows gets a NULL
        ' sumvalue and therefore a NULL Bestand.
        If tp_keys.Contains("SELECT") AndAlso tp_keys.Contains("kurzbez") = False AndAlso tp_keys.Contains("grouprelations") = False AndAlso filterstring = "" Then
            Dim str As String = "SELECT lt_kurzbez, lt_key, Eingang, Ausgang, Saldo, vEingang, vAusgang, vSaldo, (Saldo+sumvalue) as Bestand FROM (SELECT * FROM ("

            Dim str2 As String = ") AS mainsum LEFT JOIN (SELECT lt_key as ltk, sum(value) AS sumvalue FROM bestand WHERE tp_key IN (" & tp_keys_main & ") GROUP BY lt_key) AS bestand ON bestand.ltk = mainsum.lt_key) AS final"

            sqlstring_minus = str & sqlstring_minus & str2

        End If

        'Saldo bis Abdatum
        Dim sqlstring_abdate_minus As String = ""
        Dim sqlstring_abdate_plus As String = ""
        ' The before balance covers movements earlier than the from-date. The between balance
        ' covers the from-date up to the optional end date. Without a from-date both strings stay
        ' empty.
        If cb_abdatum.Checked = True Then
            sqlstring_abdate_minus = GetSaldoString(tp_keys_main, tp_keys, lt_keys, filterstring, filterdatestring, "")
            sqlstring_abdate_plus = GetSaldoString(tp_keys_main, tp_keys, lt_keys, filterstring, startdatestring, enddatestring)
        End If

        Dim tblothstarted As Integer = 0

        ' Each of the four queries runs on its own thread through a clsRefreshKonto instance that
        ' holds its SQL. All four are started, including those whose SQL string is empty.
        Dim clsKonto As New clsRefreshKonto(sqlstring_main)
        Dim thKonto As New Threading.Thread(AddressOf clsKonto.Fill_Konto)
        thKonto.Start()
        tblothstarted = tblothstarted + 1

        Dim clsKontoSumme As New clsRefreshKonto(sqlstring_minus)
        Dim thKontoSumme As New Threading.Thread(AddressOf clsKontoSumme.Fill_Konto)
        thKontoSumme.Start()
        tblothstarted = tblothstarted + 1

        Dim clsKontoSummebefore As New clsRefreshKonto(sqlstring_abdate_minus)
        Dim thKontoSummebefore As New Threading.Thread(AddressOf clsKontoSummebefore.Fill_Konto)
        thKontoSummebefore.Start()
        tblothstarted = tblothstarted + 1

        Dim clsKontoSummebetween As New clsRefreshKonto(sqlstring_abdate_plus)
        Dim thKontoSummebetween As New Threading.Thread(AddressOf clsKontoSummebetween.Fill_Konto)
        thKontoSummebetween.Start()
        tblothstarted = tblothstarted + 1

        Dim tblothfinished As Integer = 0

        ' The form thread polls until every started query has been consumed. ThreadFinish marks a
        ' finished query, and AllDone ensures that each result is passed to its fill method
        ' exactly once, on this thread, where the grids may be touched.
        Do While tblothfinished < tblothstarted

            If clsKonto.ThreadFinish = True And clsKonto.AllDone = False Then
                Call FillKonto(clsKonto.dt)
                tblothfinished = tblothfinished + 1
                clsKonto.AllDone = True
            End If

            If clsKontoSumme.ThreadFinish = True And clsKontoSumme.AllDone = False Then
                Call FillKontoSumme(clsKontoSumme.dt)
                tblothfinished = tblothfinished + 1
                clsKontoSumme.AllDone = True
            End If

            If clsKontoSummebefore.ThreadFinish = True And clsKontoSummebefore.AllDone = False Then
                Call FillKontoSummebefore(clsKontoSummebefore.dt)
                tblothfinished = tblothfinished + 1
                clsKontoSummebefore.AllDone = True
            End If

            If clsKontoSummebetween.ThreadFinish = True And clsKontoSummebetween.AllDone = False Then
                Call FillKontoSummebetween(clsKontoSummebetween.dt)
                tblothfinished = tblothfinished + 1
                clsKontoSummebetween.AllDone = True
            End If

        Loop

        thKonto = Nothing
        clsKonto = Nothing
        thKontoSumme = Nothing
        clsKontoSumme = Nothing
        thKontoSummebefore = Nothing
        clsKontoSummebefore = Nothing
        thKontoSummebetween = Nothing
        clsKontoSummebetween = Nothing

        ' Selection is restored only after FillKonto has rebound and sorted grdKonto, so the given
        ' keys are looked up in the new rows.
        Call RestoreGridSelection(Me.grdKonto, SelectedKeys, CurrentKey)

        ' The user field combos are refilled only while no filter is active, so a filter chosen in
        ' them is not reset by the refresh it triggered.
        If cbfilterstate.Checked = False Then

            If tmpSettingsDB.userfield_active(1) Then
                Fill_Userfield(1, tmpSettingsDB, cb_userfield1, 0, 0)
            End If
            If tmpSettingsDB.userfield_active(2) Then
                Fill_Userfield(2, tmpSettingsDB, cb_userfield2, 0, 0)
            End If
            If tmpSettingsDB.userfield_active(3) Then
                Fill_Userfield(3, tmpSettingsDB, cb_userfield3, 0, 0)
            End If

        End If

        ' The group combos get their SelectedIndexChanged handlers passed in, and Fill_GroupCombo
        ' is given each handler along with the group data.
        Fill_GroupCombo(cb_groupTP, tmpSettingsDB.TPGruppen, AddressOf cb_groupTP_SelectedIndexChanged)
        Fill_GroupCombo(cb_groupLT, tmpSettingsDB.LTGruppen, AddressOf cb_groupLT_SelectedIndexChanged)

        tmpSettingsDB = Nothing

        Me.Cursor = Cursors.Default

        tmrDBcheck.Enabled = tmrDBcheck_stateenabled

    End Sub

    ''' <summary>
    '''Fill of data
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <remarks></remarks>
    Private Sub FillKonto(ByVal dt As DataTable)
        ' A table of Nothing leaves the grid as the refresh cleared it.
        If IsNothing(dt) Then
            Exit Sub
        End If

        ' One right-aligned style object is shared by all four quantity and multiplier columns.
        Dim cellStyle As New DataGridViewCellStyle
        With cellStyle
            .Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With grdKonto

            .DataSource = dt
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .MultiSelect = True
            .RowHeadersVisible = True
            .RowHeadersWidth = 35
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            Dim zaehler As Integer = 0

            'Columns
            .Columns(.Columns("tp_kurzbez").Index).HeaderText = ml.getML("grdKontoColumnTauschpartner")
            .Columns(.Columns("tp_bez1").Index).HeaderText = ml.getML("grdKontoColumnTP_bez1")
            .Columns(.Columns("tp_bez2").Index).HeaderText = ml.getML("grdKontoColumnTP_bez2")
            .Columns(.Columns("tp_strasse").Index).HeaderText = ml.getML("grdKontoColumnTP_strasse")
            .Columns(.Columns("tp_land").Index).HeaderText = ml.getML("grdKontoColumnTP_land")
            .Columns(.Columns("tp_plz").Index).HeaderText = ml.getML("grdKontoColumnTP_plz")
            .Columns(.Columns("tp_ort").Index).HeaderText = ml.getML("grdKontoColumnTP_ort")
            .Columns(.Columns("Eingang").Index).HeaderText = ml.getML("grdKontoColumnltinput")
            .Columns(.Columns("Eingang").Index).DefaultCellStyle = cellStyle
            .Columns(.Columns("Ausgang").Index).HeaderText = ml.getML("grdKontoColumnltoutput")
            .Columns(.Columns("Ausgang").Index).DefaultCellStyle = cellStyle
            .Columns(.Columns("Eingang_multifaktor").Index).HeaderText = ml.getML("grdKontoColumnltfactor1")
            .Columns(.Columns("Eingang_multifaktor").Index).DefaultCellStyle = cellStyle
            .Columns(.Columns("Ausgang_multifaktor").Index).HeaderText = ml.getML("grdKontoColumnltfactor2")
            .Columns(.Columns("Ausgang_multifaktor").Index).DefaultCellStyle = cellStyle
            .Columns(.Columns("zeit").Index).HeaderText = ml.getML("grdKontoColumnDate")
            .Columns(.Columns("lt_kurzbez").Index).HeaderText = ml.getML("grdKontoColumnPalett")
            .Columns(.Columns("lt_bez1").Index).HeaderText = ml.getML("grdKontoColumnP_bez1")
            .Columns(.Columns("lt_bez2").Index).HeaderText = ml.getML("grdKontoColumnP_bez2")

            .Columns(.Columns("bemerkung").Index).HeaderText = ml.getML("grdKontoBemerkung")
            .Columns(.Columns("text").Index).HeaderText = ml.getML("grdKontoText")
            .Columns(.Columns("belegnr").Index).HeaderText = ml.getML("grdKontoBelegnr")

            ' A user field header comes from the stored system name when one is set, and otherwise
            ' from the language text.
            Dim fieldname As String = Database.SystemGet("userfield1_name")
            .Columns(.Columns("userfield1").Index).HeaderText = IIf(fieldname = "", ml.getML("userfield1"), fieldname)
            fieldname = Database.SystemGet("userfield2_name")
            .Columns(.Columns("userfield2").Index).HeaderText = IIf(fieldname = "", ml.getML("userfield2"), fieldname)
            fieldname = Database.SystemGet("userfield3_name")
            .Columns(.Columns("userfield3").Index).HeaderText = IIf(fieldname = "", ml.getML("userfield3"), fieldname)
            .Columns(.Columns("edit_user").Index).HeaderText = ml.getML("grdKontoEditUser")
            .Columns(.Columns("edit_time").Index).HeaderText = ml.getML("grdKontoEditTime")
            .Columns(.Columns("create_user").Index).HeaderText = ml.getML("grdKontoCreateUser")
            .Columns(.Columns("create_time").Index).HeaderText = ml.getML("grdKontoCreateTime")

            .Columns(.Columns("lock").Index).HeaderText = ml.getML("grdKontoColumnLock")
            .Columns(.Columns("kopf_key").Index).HeaderText = ml.getML("grdKontoColumnBuchungNr")

            'Sort grid
            .Sort(.Columns("zeit"), ComponentModel.ListSortDirection.Ascending)

            Call grd_SetColumnState(grdKonto)

            'Fill GB
            gb_konto.Text = String.Format(ml.getML("konto") & " [{0} {1}]", .Rows.Count, ml.getML("records"))
            .Refresh()

        End With

    End Sub

    ''' <summary>
    ''' Fill of data
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <remarks></remarks>
    Private Sub FillKontoSumme(ByVal dt As DataTable)
        If IsNothing(dt) Then
            Exit Sub
        End If

        ' With an end date, the total tab names that date and uses the "after" icon. Otherwise it
        ' reads as an overall total with the plain calendar icon.
        If cb_bisdatum.Checked = True Then
            tabSumgrids.TabPages("Summe").Text = ml.getML("SumTotalwithDate", CStr(DateValue(dtpbisdatum.Value)))
            tabSumgrids.TabPages("Summe").ImageKey = "calendar_after"
        Else
            tabSumgrids.TabPages("Summe").Text = ml.getML("SumTotal")
            tabSumgrids.TabPages("Summe").ImageKey = "calendar"
        End If

        grdKontoSumme.DataSource = dt

        ' SetSumColumns sets up the sum grid's columns after the new table is bound.
        Call SetSumColumns(grdKontoSumme)

    End Sub

    ''' <summary>
    ''' Fill of data
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <remarks></remarks>
    Private Sub FillKontoSummebefore(ByVal dt As DataTable)
        If IsNothing(dt) Then
            Exit Sub
        End If

        ' The before tab was removed at the start of grdKonto_Fill, so it comes back here only
        ' when the from-date balance returned a table. The key "Summebefore" is then used to reach
        ' the page.
        tabSumgrids.TabPages.Add(Summebefore)
        tabSumgrids.TabPages("Summebefore").Text = ml.getML("SumBefore", CStr(DateValue(dtpabdatum.Value)))
        tabSumgrids.TabPages("Summebefore").ImageKey = "calendar_before"

        grdKontosummebefore.DataSource = dt

        Call SetSumColumns(grdKontosummebefore)

    End Sub

#End Region

End Class
