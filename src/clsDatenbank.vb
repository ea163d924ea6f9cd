' Runs the program's data operations against one database and leaves connections and dialect to an
' IDBSpecial backend, chosen in the constructor as SQLite or PostgreSQL. The data methods build
' SQL strings and send them through that backend; most catch errors and return False, an empty
' string or Nothing instead. Settings are key/value rows in the system table, and the standard
' mainkey and the check interval are read from there. CheckDBchangeState polls counters in
' tablechanges to raise DBContentChange. The connections table holds one row per client with a
' tick counter.
Imports System.Data
Imports System.Data.SqlClient
Public Class clsDatenbank
    Public Enum DBTypes
        SQLite = 1
        PostgreSQL = 2
    End Enum

    Private eDBType As DBTypes
    ''' <summary>
    ''' Every query of this class goes through this backend. The parameterless constructor leaves it
    ''' Nothing, so the data methods only work after the other constructor.
    ''' </summary>
    Public DBSpecial As IDBSpecial

    ''' <summary>
    ''' Last counter value seen per table in tablechanges; CheckDBchangeState compares fresh
    ''' readings against these.
    ''' </summary>
    Private ilt_change_count As Long
    Private itp_change_count As Long
    Private ibewegungen_change_count As Long
    Private ibewegungen_kopf_change_count As Long

    Private imainkey As Integer
    Private istandardmainkey As Integer                     'Standardeinstellung des Nutzers
    Public Event DBContentChange()
    Public ClientID As Long

#Region "Properties"
    Private iDBcheckIntervall As Integer                    'Anzahl sekunden zwischen DB Checks

    Private sDBName As String
    Private sDBserver As String
    Private sDBport As String
    Private sDBusername As String
    Private sDBpassword As String
    Public ReadOnly Property DBpassword() As String         'Passwort für die Verbindung zur DB
        Get
            Return sDBpassword
        End Get
    End Property
    Public ReadOnly Property DBusername() As String         'Benutzername für die Verbindung zur DB
        Get
            Return sDBusername
        End Get
    End Property
    Public ReadOnly Property DBport() As String             'Port für die Verbindung zur DB
        Get
            Return sDBport
        End Get
    End Property
    Public ReadOnly Property DBServer() As String           'Server für die Verbindung zur DB
        Get
            Return sDBserver
        End Get
    End Property
    Public ReadOnly Property DBType() As DBTypes            'Angeben, ob SQLite oder DB Server
        Get
            Return eDBType
        End Get
    End Property
    Public ReadOnly Property DBName() As String             'Datenbankname - Datenquelle, da bei PostgresSQL kein Pfad möglich ist
        Get
            Return sDBName
        End Get
    End Property
    Public Property DBcheckIntervall() As Integer           'Anzahl sekunden zwischen DB Checks
        Get
            Return iDBcheckIntervall
        End Get
        Set(value As Integer)
            iDBcheckIntervall = value

            ' Only the timer is clamped. Setting 2 stores 2, but the timer fires every 5000 ms; 10
            ' gives 10000 ms.
            If value < 5 Then value = 5
            frmMain.tmrDBcheck.Interval = (value * 1000)
        End Set
    End Property
#End Region

#Region "Mainkey"
    ''' <summary>
    ''' Held only in memory and set without any check, unlike standardmainkey.
    ''' </summary>
    Public Property mainkey() As Integer                   'Derzeitige aktive Berechnungsstrecke
        Get
            Return imainkey
        End Get
        Set(ByVal value As Integer)
            imainkey = value
        End Set
    End Property
    Public Property standardmainkey() As Integer
        Get
            Return istandardmainkey
        End Get
        Set(ByVal value As Integer)
            istandardmainkey = value
            ' The standard is also written to the system table under mainkey, so it is read back
            ' by RefreshStandardmainkey next time.
            SystemSet("mainkey", value)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Sets fields to zero or empty without touching the database or creating a backend.
    ''' </summary>
    Public Sub New()
        istandardmainkey = 0

        ilt_change_count = 0
        itp_change_count = 0
        ibewegungen_change_count = 0
        ibewegungen_kopf_change_count = 0

        imainkey = 0
        istandardmainkey = 0
        sDBName = ""
    End Sub

    Public Sub New(ByVal DBType As DBTypes, ByVal DBName As String, Optional DBServer As String = "", Optional DBport As String = "", Optional DBusername As String = "", Optional DBpassword As String = "")
        eDBType = DBType
        sDBName = DBName

        ' Any type other than SQLite, including a value outside the enum, gets the PostgreSQL
        ' backend.
        If eDBType = DBTypes.SQLite Then
            DBSpecial = New clsDBSQLite(sDBName)
        Else
            DBSpecial = New clsDBPostgreSQL(DBName, DBServer, DBport, DBusername, DBpassword)
        End If

        sDBserver = DBServer
        sDBport = DBport
        sDBusername = DBusername
        sDBpassword = DBpassword

        istandardmainkey = 0

        ilt_change_count = 0
        itp_change_count = 0
        ibewegungen_change_count = 0
        ibewegungen_kopf_change_count = 0

        ' DBSpecial must exist before these queries. The first change check runs without the
        ' event, so it only records the current counters as a baseline.
        CheckDBchangeState(False)
        RefreshStandardmainkey()
        ' The active mainkey starts as the checked standard, 0 when none is valid.
        imainkey = istandardmainkey

        ' Goes through the property setter, which also sets the interval of frmMain.tmrDBcheck.
        DBcheckIntervall = getDBcheckIntervall()
    End Sub

    ''' <summary>
    ''' Adds, over the four watched tables, each counter's rise since the last reading, then stores
    ''' the new readings. For example, tauschpartner going from 3 to 5 adds 2 and raises
    ''' DBContentChange. Rows for other table names are ignored.
    ''' </summary>
    Public Sub CheckDBchangeState(Optional ByVal WithEvent As Boolean = True)
        ' Errors are swallowed: counters stored before the failure keep their new values and no
        ' event fires.
        Try
            Dim sqlstring As String
            sqlstring = "SELECT * FROM tablechanges"

            Dim ds As DataTable
            ds = DBSpecial.GetDataset(sqlstring).Tables("table")

            Dim Result As Integer = 0
            If ds.Rows.Count > 0 Then
                'Tauschpartner
                For i = 0 To ds.Rows.Count - 1
                    Select Case ds.Rows(i).Item("tablename").ToString
                        Case "tauschpartner"
                            Result += CLng(ds.Rows(i).Item("value")) - itp_change_count
                            itp_change_count = ds.Rows(i).Item("value")

                        Case "ladungstraeger"
                            Result += CLng(ds.Rows(i).Item("value")) - ilt_change_count
                            ilt_change_count = ds.Rows(i).Item("value")

                        Case "bewegungen"
                            Result += CLng(ds.Rows(i).Item("value")) - ibewegungen_change_count
                            ibewegungen_change_count = ds.Rows(i).Item("value")

                        Case "bewegungen_kopf"
                            Result += CLng(ds.Rows(i).Item("value")) - ibewegungen_kopf_change_count
                            ibewegungen_kopf_change_count = ds.Rows(i).Item("value")
                    End Select
                Next

            End If

            If WithEvent AndAlso Result <> 0 Then RaiseEvent DBContentChange()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A non-numeric value resets the standard to 0, and 0 leaves the current value untouched. Any
    ''' other number is kept only if that tauschpartner row exists and is not killed; for example,
    ''' "12" for a killed partner gives 0.
    ''' </summary>
    Public Sub RefreshStandardmainkey()
        Dim tmp As String
        tmp = SystemGet("mainkey")

        If IsNumeric(tmp) Then
            Dim result As Integer = CInt(Val(tmp))
            Select Case result
                Case 0
                    'Undefiniert
                Case Else
                    If CheckIfTPkeyExists(result) = False Then
                        istandardmainkey = 0
                    Else
                        istandardmainkey = result
                    End If
            End Select
        Else
            istandardmainkey = 0
        End If
    End Sub

    Public Function CheckIfTPkeyExists(key As Integer) As Boolean
        'Prüft, ob ein Tauschpartnerkey noch existiert - WICHTIG für Sub RefreshStandardmainkey!
        'Returns: Existenz als Boolean
        Try
            Dim sqlstring As String
            ' killed = 0 makes soft-deleted partners count as missing.
            sqlstring = "SELECT * FROM tauschpartner WHERE killed = 0 AND key = " & key
            Dim ds As DataTable
            ds = DBSpecial.GetDataset(sqlstring).Tables("table")

            If ds.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch
            ' A query error reads as not existing, which makes RefreshStandardmainkey fall back to
            ' 0.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Upserts the opening stock for one pair of tp_key and lt_key: a lookup decides between UPDATE
    ''' of the existing row and INSERT of a new one.
    ''' </summary>
    Public Function AnfangsbestandSet(ByVal tp_key As Integer, ByVal lt_key As Integer, ByVal value As Integer) As Boolean
        Try
            Dim sql As String
            sql = "SELECT value FROM bestand WHERE tp_key = " & tp_key & " AND lt_key = " & lt_key
            Dim ds As DataTable
            ds = DBSpecial.GetDataset(sql).Tables("table")

            Dim istvorhanden As Boolean
            If ds.Rows.Count > 0 Then istvorhanden = True Else istvorhanden = False

            If istvorhanden Then
                sql = "UPDATE bestand " & _
                          " SET value = " & value & _
                          " WHERE tp_key = " & tp_key & _
                          " AND lt_key = " & lt_key
            Else
                sql = "INSERT INTO bestand (tp_key, lt_key, value) " & _
                           "VALUES (" & tp_key & "," & lt_key & "," & value & ")"
            End If

            Return DBSpecial.ExecuteNonQuery(sql)
        Catch
            Return False
        End Try
    End Function

    Public Function AnfangsbestandKill(ByVal tp_key As Integer, ByVal lt_key As Integer) As Boolean
        Try
            Dim sql As String
            'Datensatz löschen
            sql = "DELETE FROM bestand WHERE tp_key = " & tp_key & _
                                      " AND lt_key = " & lt_key

            ' True is returned whatever ExecuteNonQuery reports.
            DBSpecial.ExecuteNonQuery(sql)

            Return True
        Catch
            Return False
        End Try
    End Function

#Region "System"
    Public Function SystemGet(ByVal key As String) As String
        Try
            ' Keys are lower-cased here and in SystemSet, so settings match regardless of case.
            key = key.ToLower()
            Dim sql As String
            ' Doubling single quotes keeps the key inside one SQL string literal.
            sql = "SELECT * FROM system WHERE key = '" & key.Replace("'", "''") & "'"
            Dim ds As DataTable
            ds = DBSpecial.GetDataset(sql).Tables("table")

            If ds.Rows.Count > 0 Then
                Return ds.Rows(0).Item("value").ToString
            Else
                ' A missing key and a failed query both yield an empty string.
                Return ""
            End If
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Upserts one setting the same way as AnfangsbestandSet, with the value passed through
    ''' SQLConform.
    ''' </summary>
    Public Function SystemSet(ByVal key As String, ByVal value As String) As Boolean
        Try
            key = key.ToLower()

            Dim sql As String
            sql = "SELECT * FROM system WHERE key = '" & key.Replace("'", "''") & "'"
            Dim ds As DataTable
            ds = DBSpecial.GetDataset(sql).Tables("table")
            Dim istvorhanden As Boolean
            If ds.Rows.Count > 0 Then istvorhanden = True Else istvorhanden = False

            If istvorhanden Then
                sql = "UPDATE system " & _
                         " SET value='" & SQLConform(value) & "'" & _
                         " WHERE key = '" & key.Replace("'", "''") & "'"

            Else
                sql = "INSERT INTO system (key, value) " & _
                           "VALUES ('" & key.Replace("'", "''") & "','" & SQLConform(value) & "')"
            End If

            Return DBSpecial.ExecuteNonQuery(sql)

        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Accepts whole numbers from 5 to 60 seconds. "30" gives 30, while "90", "abc" or a missing
    ''' key give 5.
    ''' </summary>
    Public Function getDBcheckIntervall() As Integer
        Dim tmp As String
        tmp = SystemGet("dbcheckintervall")

        If IsNumeric(tmp) Then
            If Not (CInt(tmp) >= 5 And CInt(tmp) <= 60) Then tmp = "5"
        Else
            tmp = "5"
        End If

        getDBcheckIntervall = CInt(tmp)
    End Function
#End Region

#Region "Löschen und Sperren"
    ''' <summary>
    ''' Sets the lock flag on the given keys of any table, whose name is inserted as given.
    ''' </summary>
    Public Function LockRecord(ByVal Tablename As String, ByVal Key As List(Of Integer), ByVal Locked As Boolean) As Boolean
        Try
            Dim ID As String
            ID = ""
            For Each sKey As Integer In Key
                ' The first key goes in alone and later ones with a leading comma, so 3, 7 and 9
                ' become "3,7,9" for the IN clause.
                ID = ID & IIf(ID <> "", "," & sKey, sKey)
            Next

            Dim sqlstring As String
            sqlstring = "UPDATE " & Tablename & " SET lock=" & IIf(Locked, 1, 0) & " WHERE key IN (" & ID & ")"

            Return DBSpecial.ExecuteNonQuery(sqlstring)

        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Soft delete: the rows stay and only their killed flag changes. CheckIfTPkeyExists skips rows
    ''' whose flag is set.
    ''' </summary>
    Public Function killRecord(ByVal Tablename As String, ByVal Key As List(Of Integer), ByVal killed As Boolean) As Boolean
        Try
            Dim ID As String
            ID = ""
            For Each sKey As Integer In Key
                ID = ID & IIf(ID <> "", "," & sKey, sKey)
            Next

            Dim sqlstring As String
            sqlstring = "UPDATE " & Tablename & " SET killed = " & IIf(killed, 1, 0) & " WHERE key IN (" & ID & ")"

            Return DBSpecial.ExecuteNonQuery(sqlstring)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Hard delete in three steps: the partner rows, every bewegungen_kopf row naming one of them
    ''' as tp1 or tp2, then movements left without a header. The cleanup comes last because it only
    ''' finds movements whose header is already gone. True comes back unless an exception escapes.
    ''' </summary>
    Public Function killTauschpartner(ByVal Key As List(Of Integer)) As Boolean
        Try
            Dim ID As String
            ID = ""
            For Each sKey As Integer In Key
                ID = ID & IIf(ID <> "", "," & sKey, sKey)
            Next

            Dim sqlstring As String
            sqlstring = "DELETE FROM tauschpartner WHERE key IN (" & ID & ")"

            DBSpecial.ExecuteNonQuery(sqlstring)

            sqlstring = "DELETE FROM bewegungen_kopf WHERE tp1_key IN (" & ID & ")" & _
                          " OR tp2_key IN (" & ID & ")"

            DBSpecial.ExecuteNonQuery(sqlstring)

            CleanVerwaisteBewegungen()

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes carriers and their bewegungen first, then CleanVerwaisteKoepfe removes every header
    ''' that has no movement left. This includes headers that were already empty before the call.
    ''' </summary>
    Public Function killLadungstraeger(ByVal Key As List(Of Integer)) As Boolean
        Try
            Dim ID As String
            ID = ""
            For Each sKey As Integer In Key
                ID = ID & IIf(ID <> "", "," & sKey, sKey)
            Next


            Dim sqlstring As String
            sqlstring = "DELETE FROM ladungstraeger WHERE key IN (" & ID & ")"
            DBSpecial.ExecuteNonQuery(sqlstring)

            sqlstring = "DELETE FROM bewegungen WHERE lt_key IN (" & ID & ")"
            DBSpecial.ExecuteNonQuery(sqlstring)

            CleanVerwaisteKoepfe()

            Return True
        Catch
            Return False
        End Try
    End Function

    Public Function CleanVerwaisteBewegungen() As Boolean
        Try
            Dim sqlstring As String
            ' After the LEFT OUTER JOIN, a NULL header key marks a movement whose header row is
            ' missing, and those movements are deleted. A movement whose own header key is NULL is
            ' never matched, because IN does not match NULL.
            sqlstring = "DELETE FROM bewegungen WHERE bewegungen_kopf_key IN (" &
                "SELECT DISTINCT bewegungen.bewegungen_kopf_key " &
                "FROM bewegungen " &
                "LEFT OUTER JOIN bewegungen_kopf ON bewegungen_kopf.key = bewegungen.bewegungen_kopf_key " &
                "WHERE bewegungen_kopf.key IS NULL)"

            Return DBSpecial.ExecuteNonQuery(sqlstring)
        Catch
            Return False
        End Try
    End Function

    Public Function CleanVerwaisteKoepfe() As Boolean
        Try
            Dim sqlstring As String
            ' Headers with no joined movement get NULL on the movement side and are deleted.
            sqlstring = "DELETE FROM bewegungen_kopf WHERE key IN (" &
            "SELECT DISTINCT bewegungen_kopf.key " &
                "FROM bewegungen_kopf " &
                "LEFT OUTER JOIN bewegungen ON bewegungen_kopf.key = bewegungen.bewegungen_kopf_key " &
                "WHERE bewegungen.bewegungen_kopf_key IS NULL)"

            Return DBSpecial.ExecuteNonQuery(sqlstring)
        Catch
            Return False
        End Try
    End Function
#End Region

#Region "Multiuserclient ID"
    ''' <summary>
    ''' An empty table gives an empty list, but a query error gives Nothing, so callers must handle
    ''' both. round is not filled and stays 0.
    ''' </summary>
    Public Function ConnectionsGet() As List(Of clsClient)
        Dim connections As New List(Of clsClient)
        Try
            Dim sql As String
            sql = "SELECT * FROM connections"
            Dim ds As DataTable
            ds = DBSpecial.GetDataset(sql).Tables("table")
            If ds.Rows.Count > 0 Then
                For i = 0 To ds.Rows.Count - 1
                    Dim client As New clsClient
                    client.id = ds.Rows(i).Item("key").ToString
                    client.tick = ds.Rows(i).Item("tick").ToString
                    connections.Add(client)
                    client = Nothing
                Next
            End If

            Return connections
        Catch
            Return Nothing
        End Try
    End Function

    Public Function ConnectionAdd() As Long
        ConnectionAdd = 0

        Dim sql As String
        sql = "INSERT INTO connections (tick) VALUES (0)"
        ' The result variable, preset to 0, is passed ByRef as Last_insert_key, which requests the
        ' new row's key and writes it back as the result. If the insert fails, the result stays 0.
        DBSpecial.ExecuteNonQuery(sql, ConnectionAdd)
    End Function

    Public Function ConnectionTick(ByVal id As Long) As Boolean
        Try
            Dim sql As String
            ' tick = tick+1 is computed in the database, so the increment does not rest on a value
            ' read earlier.
            sql = "UPDATE connections SET tick = tick+1 WHERE key = " & id
            Return DBSpecial.ExecuteNonQuery(sql)
        Catch
            Return False
        End Try
    End Function

    Public Function ConnectionKill(ByVal id As Long) As Boolean
        Try
            Dim sql As String
            ' After this, ConnectionsGet no longer lists the client.
            sql = "DELETE FROM connections WHERE key = " & id
            Return DBSpecial.ExecuteNonQuery(sql)
        Catch
            Return False
        End Try
    End Function
#End Region
End Class

''' <summary>
''' One row of the connections table: id comes from key and tick from tick.
''' </summary>
Public Class clsClient
    Public id As String
    Public tick As Integer
    Public round As Integer
End Class
