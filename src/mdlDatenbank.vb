''' <summary>
''' Holds the application's shared database connection and logged-in user, and groups the operations
''' built on them: connecting with version and licence checks, loading users and their rights,
''' importing a database in the older format, and writing and replaying text backups.
''' ConnectToDatabase must run first, because the routines that read or write data use the
''' module-level Database object it assigns. Rights move between clsRechtgruppe objects and stored
''' text through GenerateRightString and GetRightsFromString, which use reflection, so the text
''' format follows the properties of clsRechtgruppe. BackupDatabase writes one INSERT line per row
''' plus MAXKEY comment lines, and RestoreDatabase replays that same file inside one transaction,
''' with RestoreFailed undoing it when a statement fails.
''' </summary>
Module mdlDatenbank

    ''' <summary>
    ''' Instanz der aktuellen Datenbank
    ''' </summary>
    Public WithEvents Database As clsDatenbank

    ''' <summary>
    ''' Der aktuell eingeloggte Benutzer
    ''' </summary>
    Public DBBenutzer As clsBenutzer

    ''' <summary>
    ''' Returns True only after the connection test, the version comparison, the login and the
    ''' licence check have all passed. Database is assigned before the connection is tested, so
    ''' after a later failure it still holds the new object.
    ''' </summary>
    Public Function ConnectToDatabase(dbtype As clsDatenbank.DBTypes, DBName As String, Optional DBServer As String = "", Optional DBport As String = "", Optional DBusername As String = "", Optional DBpassword As String = "") As Boolean

        ' An empty name is rejected without a message.
        If DBName = "" Then
            Return False
        End If

        If dbtype = clsDatenbank.DBTypes.SQLite Then
            ' For SQLite, DBName is a file path, and a missing file is reported before any
            ' connection object is created.
            If Not IO.File.Exists(DBName) Then
                MessageBox.Show(ml.getML("message004", DBName), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' Masks the ReadOnly bit out of the file attributes, so a read-only file is refused
            ' here rather than failing on a later write.
            Dim _read_only As Boolean = (IO.File.GetAttributes(DBName) And FileAttribute.ReadOnly) = FileAttribute.ReadOnly
            If _read_only Then
                MessageBox.Show(ml.getML("message051", DBName), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            Database = New clsDatenbank(clsDatenbank.DBTypes.SQLite, DBName)
        ElseIf dbtype = clsDatenbank.DBTypes.PostgreSQL Then
            ' PostgreSQL needs a server, a port and a user name, each rejected silently when
            ' empty. The password may stay empty.
            If DBServer = "" Then
                Return False
            End If
            If DBport = "" Then
                Return False
            End If
            If DBusername = "" Then
                Return False
            End If

            Database = New clsDatenbank(clsDatenbank.DBTypes.PostgreSQL, DBName, DBServer, DBport, DBusername, DBpassword)
        Else
            ' Any other DBTypes value is refused.
            Return False
        End If

        ' From here on, DBContentChange events call frmMain.RefreshAllGrids. The handler is
        ' attached before the test, so it stays attached even when this function later returns
        ' False.
        AddHandler Database.DBContentChange, AddressOf My.Forms.frmMain.RefreshAllGrids

        Try
            ' An empty result means the connection works. Any other text is shown as the error.
            Dim msg As String = Database.DBSpecial.TestConnection()
            If msg <> "" Then
                MessageBox.Show(ml.getML("message003", msg), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' The stored version is compared with the running application's version to choose
            ' between upgrade, refusal and normal use.
            Dim _versionSQL As String = Database.SystemGet("version")
            Dim _versionApp As String = Application.ProductVersion

            ' An empty version or the literal %%VERSION%% marker also leads to the upgrade path,
            ' as for a database that has never had a version written.
            If _versionSQL = "" Or _versionSQL = "%%VERSION%%" Or IsVersionSmaller(_versionSQL, _versionApp) Then
                'Version in Datenbank ist kleiner als Programmversion: Upgrade!
                If MessageBox.Show(ml.getML("message034", _versionSQL, _versionApp), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    ' The question defaults to No (Button2). Declining aborts the connection
                    ' before DBRefresh runs.
                    MessageBox.Show(ml.getML("message012"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                'DB updaten
                Dim _s As String = Database.DBSpecial.DBRefresh()
                ' The DBRefresh log is shown with the database name and the type name from
                ' Enum.GetName, for example "SQLite".
                Allgemein.ShowLogText(_s, DBName, [Enum].GetName(dbtype.GetType, dbtype))

                ' The version is written only after DBRefresh has returned, so the next connection
                ' finds matching versions and does not prompt again.
                Database.SystemSet("version", _versionApp)
            ElseIf IsVersionSmaller(_versionApp, _versionSQL) Then
                ' The reverse case, where the application is older than the stored version, is
                ' refused outright. No upgrade is attempted.
                MessageBox.Show(ml.getML("message035", _versionSQL, _versionApp), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'Anmeldung bei Benutzersteuerung
            If Database.SystemGet("benutzersteuerung") = "1" Then
                'Benutzersteuerung aktiviert
                If Not Login() Then
                    ' A failed or cancelled login aborts. When user control is off, the else
                    ' branch instead sets DBBenutzer to a user with key 0 and the admin name, so
                    ' DBBenutzer is set on every successful path.
                    Return False
                End If
            Else
                'Benutzersteuerung deaktiviert
                DBBenutzer = New clsBenutzer(0, ml.getML("adminusername"), "")
            End If

            'Demoversion?
            If Licence.LicenceNo > 0 Then
                ' The connection count is checked only when LicenceNo is above zero. bn is set to
                ' True only when the dialog lets the user through, and that makes the loop count
                ' again.
                Dim bn As Boolean
                Dim _connections As List(Of clsClient)
                Do
                    bn = False
                    _connections = New List(Of clsClient)
                    _connections = Database.ConnectionsGet
                    ' Continue Do jumps to the Loop While test, and bn was just reset to False, so
                    ' a Nothing result ends the loop with no count check.
                    If IsNothing(_connections) Then
                        Continue Do
                    End If
                    ' Example: with LicenceNo 3 and three entries from ConnectionsGet, the
                    ' expired-licence dialog opens. GateOpen True repeats the count, and False
                    ' aborts the connection.
                    If _connections.Count >= Licence.LicenceNo Then
                        frmExpiredLicence.ShowDialog(frmMain)
                        If frmExpiredLicence.GateOpen Then
                            ' Setting the default form instance to Nothing means the next access
                            ' to frmExpiredLicence creates a fresh dialog.
                            frmExpiredLicence = Nothing
                            bn = True
                        Else
                            frmExpiredLicence = Nothing
                            Return False
                        End If
                    End If
                Loop While bn = True

            End If

            Return True
        Catch ex As Exception
            ' Any exception in the test, upgrade, login or licence steps is shown as a connection
            ' error and yields False.
            MessageBox.Show(ml.getML("message003", ex.Message), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Shows the login dialog modally over frmMain. Success is judged only by whether DBBenutzer
    ''' holds a user after the dialog closes.
    ''' </summary>
    Private Function Login() As Boolean
        frmLogin.ShowDialog(frmMain)
        frmLogin = Nothing

        If IsNothing(DBBenutzer) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds one clsBenutzer per row of the benutzer table, passing the kennwort column through
    ''' Allgemein.CodeString with False and parsing rechte with GetRightsFromString. Any exception
    ''' is swallowed, and the rows added so far are returned, possibly none.
    ''' </summary>
    Public Function BenutzerLoadAll() As List(Of clsBenutzer)

        Dim _liste As New List(Of clsBenutzer)

        Try
            Dim _sql As String = "SELECT * FROM benutzer"
            Dim _dt As DataTable = Database.DBSpecial.GetDataset(_sql).Tables("table")

            If _dt.Rows.Count > 0 Then
                For i As Integer = 0 To _dt.Rows.Count - 1
                    _liste.Add(New clsBenutzer(_dt.Rows(i)("key").ToString, _dt.Rows(i)("benutzername").ToString, Allgemein.CodeString(_dt.Rows(i)("kennwort").ToString, False), mdlDatenbank.GetRightsFromString(_dt.Rows(i)("rechte"))))
                Next
            End If
        Catch
        End Try

        Return _liste
    End Function

    ''' <summary>
    ''' Erstellt den Rechtestring anhand eines Benutzers
    ''' </summary>
    Public Function GenerateRightString(Benutzer As clsBenutzer) As String
        ' Produces one segment per property of Rechtgruppe: the property name, then ",right,value"
        ' for each property of its value, then ";". Example: a group A with rights X=True and
        ' Y=False gives "A,X,1,Y,0;".
        Dim _s As String = ""

        Dim _articleProp As Reflection.PropertyInfo
        Dim _articleName As String
        Dim _tmpRightProps As Reflection.PropertyInfo()
        Dim _rightProp As Reflection.PropertyInfo
        Dim _rightName As String
        Dim _rightValue As Integer
        For Each _articleProp In Benutzer.Rechtgruppe.GetType.GetProperties
            _articleName = _articleProp.Name
            _s = _s & _articleName
            ' Reads the group property's current value by name. The properties of that value's
            ' runtime type are the individual rights, so the value must not be Nothing.
            _tmpRightProps = CallByName(Benutzer.Rechtgruppe, _articleName, CallType.Get).GetType.GetProperties
            For Each _rightProp In _tmpRightProps
                _rightName = ""
                _rightValue = 0
                _rightName = _rightProp.Name
                ' IIf turns each right's value into 1 when it counts as True and 0 otherwise.
                _rightValue = IIf(CallByName(CallByName(Benutzer.Rechtgruppe, _articleName, CallType.Get), _rightName, CallType.Get), 1, 0)
                _s = _s & "," & _rightName & "," & _rightValue
            Next
            ' Every segment ends with ";", so a non-empty result always ends with ";".
            _s = _s & ";"
        Next

        Return _s
    End Function

    ''' <summary>
    ''' Holt sich die Rechte anhang eines Rechtestrings
    ''' </summary>
    Public Function GetRightsFromString(rightString As String) As clsRechtgruppe
        ' Starts from a new clsRechtgruppe, so any right missing from the string keeps the default
        ' that class gives it.
        Dim _r As New clsRechtgruppe
        ' Because of the trailing ";", the last element is empty. Splitting it gives a one-element
        ' array, so the inner loop does not run for it.
        Dim sRightList() As String = Split(rightString, ";")

        Dim _s() As String
        Dim _artikel As String
        Dim _recht As String
        Dim _value As Integer

        For j As Integer = 0 To sRightList.Length - 1
            _s = Split(sRightList(j), ",")
            _artikel = _s(0)

            ' Reads name/value pairs from index 1 onward. For "A,X,1,Y,0", k=1 sets X from "1" and
            ' k=3 sets Y from "0".
            For k As Integer = 1 To _s.Length - 1 Step 2
                _recht = _s(k)
                ' Val returns 0 for text that does not start with a number, so such a right is set
                ' from 0.
                _value = Val(_s(k + 1))
                Try
                    ' Sets the right by late binding. A group or right name that the class lacks
                    ' throws, and the empty Catch skips only that pair.
                    CallByName(CallByName(_r, _artikel, CallType.Get), _recht, CallType.Set, _value)
                Catch
                End Try
            Next
        Next

        Return _r
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal. For example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Public Function SQLConform(ByVal parameter As String) As String
        parameter = Replace(parameter, "'", "''")
        Return parameter
    End Function

    ''' <summary>
    ''' Konvertiert eine alte 2.5.x Datenbank in eine neue 3.x Datenbank
    ''' </summary>
    ''' <param name="sourceDB">Serverpfad zur 2.5.x Datenbank (Schreibberechtigung im gleichen Ordner erforderlich!)</param>
    Public Sub ConvertDatabase(sourceDB As String, Masterform As Form)
        ' Loads the source through OpenAccessDB, checks its version, then imports load carriers,
        ' exchange partners and movements in that order. Old keys are mapped by list position plus
        ' one, so the movement rows point at the right records only when Update gives the imported
        ' records consecutive keys starting at 1.
        Dim _Data25 As DataSet
        Dim _ladungstraeger As clsLadungstraeger
        Dim _tauschpartner As clsTauschpartner
        Dim _selfTauschpartner As clsTauschpartner
        Dim _selfKey As Integer

        Dim _addressSplit() As String
        Dim _SQL As String
        Dim _time1 As Date
        Dim _time2 As Date
        Dim _datasetKey As Integer

        Dim _progressDesc As String = ""
        Dim _ltList As New List(Of Integer)
        Dim _tpList As New List(Of Integer)

        Masterform.Cursor = Cursors.WaitCursor
        _Data25 = OpenAccessDB(sourceDB)
        Masterform.Cursor = Cursors.Default

        '####################################
        '###           SYSTEM             ###
        '####################################
        Dim _dtSystem As DataTable = _Data25.Tables("system")
        For i As Integer = 0 To _dtSystem.Rows.Count - 1
            ' Only a row whose text is "version" is checked, and the only values accepted are
            ' 2.5.1 and 2.5.2. Without such a row, the import goes on.
            If _dtSystem.Rows(i)("text") = "version" Then
                If Not (_dtSystem.Rows(i)("wert") = "2.5.1" Or _dtSystem.Rows(i)("wert") = "2.5.2") Then
                    MessageBox.Show(ml.getML("message037", "2.5.1"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        Next
        _dtSystem = Nothing

        '####################################
        '###         LADUNGSTRÄGER        ###
        '####################################
        Masterform.Cursor = Cursors.WaitCursor
        Dim _dtPal As DataTable = _Data25.Tables("ladungstraeger")

        _ltList.Clear()
        _progressDesc = ml.getML("LTimport")
        For p As Integer = 0 To _dtPal.Rows.Count - 1
            ' Tables under 100 rows update the progress on every row. Larger ones update every
            ' Count\100 rows. For 250 rows that is 250\100 = 2, so every second row.
            If _dtPal.Rows.Count < 100 Then
                frmProgressbar.FillProgress(p + 1, _dtPal.Rows.Count, _progressDesc & " " & p + 1 & "/" & _dtPal.Rows.Count, Masterform)
            ElseIf (p + 1) Mod (_dtPal.Rows.Count \ 100) = 0 Then
                frmProgressbar.FillProgress(p + 1, _dtPal.Rows.Count, _progressDesc & " " & p + 1 & "/" & _dtPal.Rows.Count, Masterform)
            End If

            _ladungstraeger = New clsLadungstraeger
            _ladungstraeger.kurzbez = _dtPal.Rows(p)("pal_bezeichnung").ToString
            _ladungstraeger.bez1 = _dtPal.Rows(p)("pal_bemerkung").ToString
            _ladungstraeger.Update()

            ' The old pal_key is stored at the same index as the record just written. Movements
            ' later find their new lt_key as IndexOf + 1.
            _ltList.Add(CInt(_dtPal.Rows(p)("pal_key")))

            _ladungstraeger = Nothing
        Next
        _dtPal = Nothing


        '####################################
        '###         TAUSCHPARTNER        ###
        '####################################
        Dim _dtTP As DataTable = _Data25.Tables("tauschpartner")

        _tpList.Clear()
        _progressDesc = ml.getML("TPimport")
        For t As Integer = 0 To _dtTP.Rows.Count - 1
            If _dtTP.Rows.Count < 100 Then
                frmProgressbar.FillProgress(t + 1, _dtTP.Rows.Count, _progressDesc & " " & t + 1 & "/" & _dtTP.Rows.Count, Masterform)
            ElseIf (t + 1) Mod (_dtTP.Rows.Count \ 100) = 0 Then
                frmProgressbar.FillProgress(t + 1, _dtTP.Rows.Count, _progressDesc & " " & t + 1 & "/" & _dtTP.Rows.Count, Masterform)
            End If

            _tauschpartner = New clsTauschpartner
            _tauschpartner.kurzbez = _dtTP.Rows(t)("kurzbez").ToString
            'Anschrift aufsplitten
            Dim _s As String = _dtTP.Rows(t)("anschrift").ToString
            ' Line breaks become "|". Each Replace roughly halves a run of pipes, so the four
            ' passes reduce up to 16 in a row to one, which removes blank lines: "Firm||Street"
            ' becomes "Firm|Street".
            _s = _s.Replace(vbCrLf, "|")
            _s = _s.Replace("||", "|")
            _s = _s.Replace("||", "|")
            _s = _s.Replace("||", "|")
            _s = _s.Replace("||", "|")
            _addressSplit = _s.Split("|")

            ' Only the first four address lines are used, for bez1, bez2, strasse and ort. Any
            ' further lines are dropped, and missing ones leave the fields unset.
            If _addressSplit.Length - 1 >= 0 Then
                _tauschpartner.bez1 = _addressSplit(0)
            End If
            If _addressSplit.Length - 1 >= 1 Then
                _tauschpartner.bez2 = _addressSplit(1)
            End If
            If _addressSplit.Length - 1 >= 2 Then
                _tauschpartner.strasse = _addressSplit(2)
            End If
            If _addressSplit.Length - 1 >= 3 Then
                _tauschpartner.ort = _addressSplit(3)
            End If
            _tauschpartner.text_info = _dtTP.Rows(t)("text_info").ToString
            _tauschpartner.text_auswertung = _dtTP.Rows(t)("text_extern").ToString
            _tauschpartner.text_tauschbeleg = _dtTP.Rows(t)("text_quittung").ToString
            _tauschpartner.Update()

            ' Keyed by mandant_key, which the movements use to find their partner.
            _tpList.Add(CInt(_dtTP.Rows(t)("mandant_key")))

            _tauschpartner = Nothing
        Next
        ' An extra MYSELF partner is written after all imported partners, so it does not shift
        ' their list-based keys. Its key becomes tp1_key of every imported movement.
        _selfTauschpartner = New clsTauschpartner
        _selfTauschpartner.kurzbez = "MYSELF"
        _selfTauschpartner.bez1 = "MYSELF"
        _selfTauschpartner.Update()
        _selfKey = _selfTauschpartner.key
        _selfTauschpartner = Nothing
        _dtTP = Nothing


        '####################################
        '###           BEWEGUNGEN         ###
        '####################################
        Dim _dtMov As DataTable = _Data25.Tables("bewegungen")

        'Datenbanktabellen sperren (Transaction) damit das Insert, das gleich folgt, keine Probleme bekommt (Synchronisation kann nicht ausgelöst werden)
        _SQL = "BEGIN TRANSACTION"
        Database.DBSpecial.ExecuteNonQuery(_SQL, , , False)

        _progressDesc = ml.getML("BWimport")
        For b As Integer = 0 To _dtMov.Rows.Count - 1
            If _dtMov.Rows.Count < 100 Then
                frmProgressbar.FillProgress(b + 1, _dtMov.Rows.Count, _progressDesc & " " & b + 1 & "/" & _dtMov.Rows.Count, Masterform)
            ElseIf (b + 1) Mod (_dtMov.Rows.Count \ 100) = 0 Then
                frmProgressbar.FillProgress(b + 1, _dtMov.Rows.Count, _progressDesc & " " & b + 1 & "/" & _dtMov.Rows.Count, Masterform)
            End If

            ' Empty create_time or edit_time values get a fixed fallback date instead of NULL.
            If IsDBNull(_dtMov.Rows(b)("create_time")) Then
                _time1 = New Date(1970, 1, 1)
            Else
                ' The text is converted to Date implicitly, using the current culture's date
                ' format.
                _time1 = _dtMov.Rows(b)("create_time").ToString
            End If
            If IsDBNull(_dtMov.Rows(b)("edit_time")) Then
                _time2 = New Date(1970, 1, 1)
            Else
                _time2 = _dtMov.Rows(b)("edit_time").ToString
            End If

            ' Each old movement becomes a header row. tp2_key comes from the partner list, and an
            ' unknown mandant_key gives IndexOf -1, which becomes key 0. The detail insert below
            ' uses _datasetKey as the header key, so it depends on this call filling in the new
            ' header's key.
            _SQL = "INSERT INTO bewegungen_kopf (belegnr, text, zeit, tp1_key, tp2_key, create_user, create_time, edit_user, edit_time, userfield1, userfield2, userfield3) VALUES ('" & SQLConform(_dtMov.Rows(b)("ls_nr").ToString) & "', '', " & GetTimestamp(_dtMov.Rows(b)("zeit")) & ", " & _selfKey & ", " & _tpList.IndexOf(_dtMov.Rows(b)("mandant_key")) + 1 & ", '" & SQLConform(_dtMov.Rows(b)("create_user").ToString) & "', " & GetTimestamp(_time1) & ", '" & SQLConform(_dtMov.Rows(b)("edit_user").ToString) & "', " & GetTimestamp(_time2) & ", '" & SQLConform(_dtMov.Rows(b)("benutzer").ToString) & "', '', '')"
            _datasetKey = 0
            Database.DBSpecial.ExecuteNonQuery(_SQL, _datasetKey)

            ' Example: a pal_key that was imported third gives IndexOf 2, which becomes lt_key 3.
            ' eingang and ausgang are inserted without quotes as the numbers for tp1_lt and
            ' tp2_lt.
            _SQL = "INSERT INTO bewegungen (bewegungen_kopf_key, lt_key, tp1_lt, tp2_lt, bemerkung) VALUES (" & _datasetKey & ", " & _ltList.IndexOf(_dtMov.Rows(b)("pal_key")) + 1 & ", " & _dtMov.Rows(b)("eingang") & ", " & _dtMov.Rows(b)("ausgang") & ", '" & SQLConform(_dtMov.Rows(b)("bemerkung").ToString) & "')"
            Database.DBSpecial.ExecuteNonQuery(_SQL)
        Next
        frmProgressbar.FillProgress(1, 1, "", Masterform)

        'Sperre Tabellen wieder aufzeichnen (Transaction Ende) damit das Insert auch an andere Datenbanken Synchronisiert wird
        _SQL = "COMMIT TRANSACTION"
        Database.DBSpecial.ExecuteNonQuery(_SQL, , False)

        _dtMov = Nothing
        Masterform.Cursor = Cursors.Default
        MessageBox.Show(ml.getML("ConvertSuccess"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Writes a text file of INSERT statements for each table listed in the db_migrate_tables
    ''' resource, plus a MAXKEY comment for each auto-increment column. Returns False on any
    ''' exception.
    ''' </summary>
    Public Function BackupDatabase(backuppath As String, Form As Form) As Boolean
        Dim _backupfile As String
        Dim _datetime As Date
        Dim _SQLgetColmn As String = ""
        Dim _ColumnName As String = ""
        Dim _ColumnType As String = ""

        Try
            ' SQLite and PostgreSQL each read a table's columns with a different query and
            ' different result column names. The %TABLENAME% placeholder is filled in for each
            ' table.
            If Database.DBType = clsDatenbank.DBTypes.SQLite Then
                _SQLgetColmn = "PRAGMA table_info(%TABLENAME%)"
                _ColumnName = "name"
                _ColumnType = "type"
            ElseIf Database.DBType = clsDatenbank.DBTypes.PostgreSQL Then
                _SQLgetColmn = "SELECT * FROM information_schema.columns WHERE table_schema = 'public' AND table_name = '%TABLENAME%'"
                _ColumnName = "column_name"
                _ColumnType = "data_type"
            End If

            _datetime = Now()
            Dim stimestamp As String = Format(_datetime, "yyyyMMddHHmmss")

            If Not IO.Directory.Exists(backuppath) Then
                IO.Directory.CreateDirectory(backuppath)
            End If
            ' The file name carries a timestamp to the second, for example
            ' ...Backup_yyyyMMddHHmmss.pkt3backup, so backups taken in different seconds do not
            ' overwrite each other.
            _backupfile = backuppath & "\Palettenkonto_v3_Backup_" & stimestamp & ".pkt3backup"

            Dim sw As IO.StreamWriter = IO.File.CreateText(_backupfile)
            sw.WriteLine("-- Backup File Palettenkonto " & Application.ProductVersion & " (" & Format(_datetime, "dd.MM.yyyy HH:mm:ss") & ")")
            sw.Flush()
            sw.Close()

            sw = IO.File.AppendText(_backupfile)

            ' Each comma-separated entry has the form "table|keycolumn". The key column is empty
            ' for tables without an auto-increment key.
            Dim _tables() As String = Split(My.Resources.db_migrate_tables, ",")
            ' Each table gets an equal share of 100 percent. With 5 tables, each gets 20, and the
            ' third table starts at 40.
            Dim _progstep As Double = 100 / _tables.Count
            Dim _progressvalue As Double
            For _count As Integer = 0 To _tables.Count - 1
                _progressvalue = _progstep * _count
                Dim _col() As String = Split(_tables(_count), "|")

                'Schema der Tabelle ermitteln
                Dim _SQL As String = ""
                sw.WriteLine("-- Table: " & _col(0))

                Dim _SQLtmp As String = _SQLgetColmn.Replace("%TABLENAME%", _col(0))
                Dim _dtSchema As DataTable = Database.DBSpecial.GetDataset(_SQLtmp).Tables("table")
                ' A table whose column query returns no rows is written only as its "-- Table:"
                ' comment line.
                If _dtSchema.Rows.Count > 0 Then
                    'Inhalt
                    Dim _dt As DataTable = Database.DBSpecial.GetDataset("SELECT * FROM " & _col(0)).Tables("table")
                    If _dt.Rows.Count > 0 Then
                        For i As Integer = 0 To _dt.Rows.Count - 1
                            ' The table's share is spread over its rows. With 200 rows and a share
                            ' of 20, row 100 adds 10.
                            Dim _valInc As Double = (i + 1) / (_dt.Rows.Count / _progstep)
                            frmProgressbar.FillProgress(_progressvalue + _valInc, 100, ml.getML("backupprocess") & " " & Format(_progressvalue + _valInc, "0") & "%", Form)
                            _SQL = "INSERT INTO " & _col(0) & " VALUES ("
                            ' Values are written in schema order without a column list, so a
                            ' restore needs the target table to have the same column order.
                            For t As Integer = 0 To _dtSchema.Rows.Count - 1
                                Dim _spaceHelper As String = ""
                                ' Only columns of type "text" are quoted. All others are written
                                ' bare.
                                If _dtSchema.Rows(t)(_ColumnType).ToString.ToLower = "text" Then
                                    _spaceHelper = "'"
                                End If
                                _SQL = _SQL & _spaceHelper
                                Dim _ColName As String = _dtSchema.Rows(t)(_ColumnName)
                                _SQL = _SQL & SQLConform(_dt.Rows(i)(_ColName))
                                _SQL = _SQL & _spaceHelper
                                If t < _dtSchema.Rows.Count - 1 Then
                                    _SQL = _SQL & ", "
                                End If
                            Next
                            _SQL = _SQL & ");"

                            ' Line breaks inside values are replaced by a marker so each statement
                            ' stays on one line. RestoreDatabase turns the marker back into line
                            ' breaks.
                            If _SQL.IndexOf(vbCrLf) > -1 Then
                                _SQL = _SQL.Replace(vbCrLf, "%**vbcrlf**%")
                            End If

                            sw.WriteLine(_SQL)
                        Next
                    End If
                End If

                ' Writes lines such as "-- MAXKEY |benutzer|key|12". Empty tables, where max() is
                ' NULL, get no such line.
                If _col(1) <> "" Then
                    'auto-increment key 
                    Dim _comment As Integer = 0
                    _SQL = "SELECT max(" & _col(1) & ") AS maxkey FROM " & _col(0)
                    Dim _dt As DataTable = Database.DBSpecial.GetDataset(_SQL).Tables("table")
                    If _dt.Rows.Count = 1 Then
                        If Not IsDBNull(_dt.Rows(0)("maxkey")) Then
                            _comment = _dt.Rows(0)("maxkey")
                            sw.WriteLine("-- MAXKEY |" & _col(0) & "|" & _col(1) & "|" & _comment.ToString)
                        End If
                    End If
                End If


            Next

            frmProgressbar.FillProgress(100, 100, ml.getML("backupprocess") & " 100", Form)

            sw.Flush()
            sw.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replays a file written by BackupDatabase. Comment lines are skipped, MAXKEY lines reset
    ''' sequences and all other lines run as SQL. Everything after the system table is cleared runs
    ''' in one transaction.
    ''' </summary>
    Public Function RestoreDatabase(backupfile As String, Form As Form) As Boolean
        Dim _SQL As String = ""
        Dim _sr As IO.StreamReader
        Dim _cnt As Integer
        Dim _progressAllowNum As Integer
        Dim _progressPercentNum As Integer

        ' The system table is emptied before the transaction begins, so a later rollback does not
        ' bring its rows back.
        _SQL = "DELETE FROM system"
        If Not Database.DBSpecial.ExecuteNonQuery(_SQL, , False, False) Then
            Return False
        End If

        _SQL = "BEGIN TRANSACTION"
        If Not Database.DBSpecial.ExecuteNonQuery(_SQL, , True, False) Then
            Return False
        End If

        ' The whole file is read once only to count its lines for the progress display.
        Dim _linecount As Integer = IO.File.ReadAllLines(backupfile).Length

        _sr = New IO.StreamReader(backupfile)
        Do
            _cnt += 1
            ' Division in Visual Basic gives a Double that is rounded on assignment. 1000 lines
            ' give 10, so progress updates every 10th line at _cnt/10 percent. Files of 50 lines
            ' or fewer round to 0 and update on every line.
            _progressAllowNum = _linecount / 100
            _progressPercentNum = _cnt / (_linecount / 100)
            If _progressAllowNum = 0 OrElse _cnt Mod _progressAllowNum = 0 Then
                frmProgressbar.FillProgress(_progressPercentNum, 100, ml.getML("restoreprocess") & " " & Format(_progressPercentNum, "0") & "%", Form)
            End If

            ' ReadLine returns Nothing at the end of the file, and that ends the loop.
            _SQL = _sr.ReadLine
            If Not IsNothing(_SQL) Then
                ' After splitting on "|", index 1 holds the table, 2 the column and 3 the highest
                ' key.
                If _SQL.StartsWith("-- MAXKEY") Then
                    Dim _s() As String = Split(_SQL, "|")
                    If Database.DBType = clsDatenbank.DBTypes.SQLite Then
                        ' SQLite hands out seq+1 next, so setting seq to the saved maximum
                        ' continues after the restored rows.
                        If Not Database.DBSpecial.ExecuteNonQuery("UPDATE sqlite_sequence SET seq=" & CLng(_s(3)) & " WHERE name='" & _s(1) & "';", , True, True) Then
                            Return RestoreFailed(_sr, Form)
                        End If
                    ElseIf Database.DBType = clsDatenbank.DBTypes.PostgreSQL Then
                        ' Uses PostgreSQL's table_column_seq naming. For example, benutzer|key|12
                        ' gives ALTER SEQUENCE benutzer_key_seq RESTART WITH 13.
                        If Not Database.DBSpecial.ExecuteNonQuery("ALTER SEQUENCE " & _s(1) & "_" & _s(2) & "_seq RESTART WITH " & CLng(_s(3)) + 1 & ";", , True, True) Then
                            Return RestoreFailed(_sr, Form)
                        End If
                    End If
                ElseIf Not _SQL.StartsWith("--") Then
                    If _SQL.IndexOf("%**vbcrlf**%") > -1 Then
                        _SQL = _SQL.Replace("%**vbcrlf**%", vbCrLf)
                    End If
                    ' The first statement that fails stops the restore and hands over to
                    ' RestoreFailed.
                    If Not Database.DBSpecial.ExecuteNonQuery(_SQL, , True, True) Then
                        Return RestoreFailed(_sr, Form)
                    End If
                End If
            End If

        Loop Until _SQL Is Nothing
        _sr.Close()

        _SQL = "COMMIT TRANSACTION"
        If Not Database.DBSpecial.ExecuteNonQuery(_SQL, , False, True) Then
            Return False
        End If

        frmProgressbar.FillProgress(100, 100, ml.getML("restoreprocess") & " 100", Form)
        Return True
    End Function

    ''' <summary>
    ''' Ends a restore whose statement failed: the backup file is closed, the open transaction
    ''' rolled back and the progress window closed, so the form is enabled again.
    ''' </summary>
    Private Function RestoreFailed(_sr As IO.StreamReader, Form As Form) As Boolean
        _sr.Close()
        ' Undoes the inserts and sequence changes made since BEGIN TRANSACTION. The DELETE FROM
        ' system that ran before it is not undone.
        Database.DBSpecial.ExecuteNonQuery("ROLLBACK TRANSACTION", , False, True)
        frmProgressbar.FillProgress(100, 100, ml.getML("restoreprocess"), Form)
        Return False
    End Function

End Module
