' Gives the program a PostgreSQL backend through IDBSpecial. The constructor stores server, port,
' credentials and database name, and builds one NpgsqlConnection that the other methods open and
' close around their work. DBCreate connects without naming a database so it can create one, then
' hands over to DBRefresh, which runs the bundled schema script piece by piece. GetDataset and
' FillDatasetWithDataAdapter return query results. ExecuteNonQuery runs commands and can keep the
' connection open between calls or read back the key of a new row.
Imports System.Data
Imports System.Data.SqlClient
Imports Npgsql
Public Class clsDBPostgreSQL
    Implements IDBSpecial

    Private DBConnection As NpgsqlConnection

    Private sDBName As String
    Private sDBserver As String
    Private sDBport As String
    Private sDBusername As String
    Private sDBpassword As String

    ''' <summary>
    ''' Values are placed into the string as given. CommandTimeout=120 gives each command up to 120
    ''' seconds before it times out.
    ''' </summary>
    Public Function constring() As String Implements IDBSpecial.constring
        Dim result As String = ""

        result = "Server= " & sDBserver & ";"
        result &= "Port= " & sDBport & ";"
        result &= "Username= " & sDBusername & ";"
        result &= "Password= " & sDBpassword & ";"
        result &= "Database= " & sDBName & ";"
        result &= "CommandTimeout=120;"

        Return result
    End Function

    Public Sub New(ByVal DBname As String, ByVal DBServer As String, ByVal DBport As String, ByVal DBusername As String, ByVal DBpassword As String)
        sDBName = DBname
        sDBserver = DBServer
        sDBport = DBport
        sDBusername = DBusername
        sDBpassword = DBpassword

        ' The fields are only set here, so changing any setting needs a new instance.
        DBConnection = New NpgsqlConnection(constring)
    End Sub

    Public Function DBRefresh() As String Implements IDBSpecial.DBRefresh
        Dim strError As String = ""
        ' The schema script is one resource text split on the marker GO!, so each piece runs as
        ' its own command.
        Dim sSQL = Split(My.Resources.create_PostgreSQLDB, "GO!")

        Dim command As NpgsqlCommand
        Dim txtstatus As String

        txtstatus = Init.ml.getML("databaseupdate")

        command = New NpgsqlCommand
        command.Connection = DBConnection
        command.Connection.Open()

        ' The loop ends at Length - 2, so the text after the last GO! is never run. With pieces A,
        ' B and trailing C, i takes 0 and 1.
        For i As Integer = 0 To sSQL.Length - 2
            If sSQL(i) <> "" Then
                sSQL(i) = sSQL(i).Replace("%%VERSION%%", Application.ProductVersion)
                Try
                    command.CommandText = sSQL(i)
                    command.ExecuteNonQuery()
                Catch
                    ' A failing statement does not stop the script. Its message is collected and
                    ' the next piece runs, so the result is empty only when every piece succeeded.
                    strError &= Err.Description & vbNewLine
                    Err.Clear()
                End Try
            End If
            frmProgressbar.FillProgress(i, sSQL.Length - 2, txtstatus, frmMain)
        Next

        command.Connection.Close()
        command.Dispose()
        command = Nothing
        Return strError
    End Function

    Public Function DBCreate() As String Implements IDBSpecial.DBCreate
        Dim strError As String = ""
        Dim command As NpgsqlCommand
        Dim DBConnection As NpgsqlConnection

        Dim constring As String = ""
        constring = "Server= " & sDBserver & ";"
        constring &= "Port= " & sDBport & ";"
        constring &= "Username= " & sDBusername & ";"
        constring &= "Password= " & sDBpassword & ";"

        DBConnection = New NpgsqlConnection(constring)

        command = New NpgsqlCommand

        Try
            command.Connection = DBConnection
            command.Connection.Open()
            ' The name goes in unquoted, so PostgreSQL folds it to lower case like any unquoted
            ' identifier.
            command.CommandText = "CREATE DATABASE " & sDBName
            command.ExecuteNonQuery()
        Catch
            strError = Err.Description & vbNewLine
            Err.Clear()
            DBConnection.Close()
            Return strError
        End Try

        command.Connection.Close()
        command.Dispose()
        command = Nothing

        ' The schema runs through the class connection, whose string names the new database;
        ' DBRefresh's error text becomes the result.
        Return DBRefresh()
    End Function

    Function TestConnection() As String Implements IDBSpecial.TestConnection
        'Überprüft, ob eine Datenbankverbindung hergestellt werden kann
        'Returns: Fehlermeldung als String (Leerstring = Verbindung ok)

        'Leerstring -> SQLite und keine DB ausgewählt
        If sDBName = "" Then Return False

        ' Opening and closing at once checks server, credentials and database name without running
        ' a query.
        Try
            DBConnection.Open()
            DBConnection.Close()
            Return ""
        Catch
            Dim Fehler As String
            Fehler = Err.Description
            Err.Clear()
            Return Fehler
        End Try
    End Function

    Public Function GetDataset(ByVal stm As String) As DataSet Implements IDBSpecial.GetDataset
        'Enthält ein SQL-Statment und gibt als Result das Datenset zurück
        'INPUT: SQL-Statment
        'RESULT: Dataset
        'Vorteil: für Select-Statements - keine Timeoutänderung nötig
        Dim result As New DataSet

        ' The adapter gets the connection string rather than DBConnection, so it opens its own
        ' connection for the fill.
        DBConnection.Open()
        Try
            Using da As New NpgsqlDataAdapter(stm, constring)
                da.Fill(result, "table")
            End Using
        Finally
            DBConnection.Close()
        End Try
        ' PostgreSQL folds unquoted aliases to lower case; the columns get back the case that the
        ' statement gives them ("... as Eingang"), by which the grids look them up.
        For Each column As DataColumn In result.Tables("table").Columns
            ' Word boundaries allow only whole aliases. For column eingang, "as Eingang" renames
            ' it to Eingang, while "as eingang2" leaves it unchanged.
            Dim alias_ = System.Text.RegularExpressions.Regex.Match(stm, "\bas\s+(" & column.ColumnName & ")\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If alias_.Success Then column.ColumnName = alias_.Groups(1).Value
        Next
        Return result
    End Function
    ''' <summary>
    ''' Fills a named table of the caller's DataSet; the adapter is disposed and DBConnection closed
    ''' even when the fill throws.
    ''' </summary>
    Public Sub FillDatasetWithDataAdapter(stm As String, ByRef ds As DataSet, tablename As String) Implements IDBSpecial.FillDatasetWithDataAdapter
        DBConnection.Open()
        Dim da As New NpgsqlDataAdapter(stm, constring)
        Try
            da.Fill(ds, tablename)
        Finally
            da.Dispose()
            DBConnection.Close()
        End Try
        da = Nothing
    End Sub
    Public Function ExecuteNonQuery(ByVal stm As String, Optional ByRef Last_insert_key As Integer = -1, Optional ByVal stayopen As Boolean = False, Optional ByVal isopen As Boolean = False) As Boolean Implements IDBSpecial.ExecuteNonQuery
        'Enthält SQL Statments (ordentliches SQL: mit ; am ende!)
        '	Create tables, update, insert etc.
        'RESULT: True/False als Boolean
        'SCHLECHT: für großere SQL Scripte, Index bug (Deadlock bei Timeout?!)

        Try
            Dim command As Object
            With DBConnection
                ' isopen True skips Open for a connection kept open by an earlier stayopen call. A
                ' later call with stayopen False closes it.
                If Not isopen Then .Open()
                command = New NpgsqlCommand(stm, DBConnection)
                command.ExecuteNonQuery()

                ' A Last_insert_key of 0 asks for the key of the inserted row; the default -1
                ' skips the lookup.
                If Last_insert_key = 0 Then
                    Dim tablename As String = ""

                    If InStr(stm, "INSERT INTO") > 0 Then
                        ' InStr is 1-based, so adding 11 also skips the space. For "INSERT INTO
                        ' connections (tick) VALUES (0)", InStr gives 1, Substring(12) starts at
                        ' "connections", and cutting at the first space leaves connections.
                        tablename = stm.Substring(InStr(stm, "INSERT INTO") + 11)
                        tablename = tablename.Substring(0, tablename.IndexOf(" "))
                    End If

                    ' currval returns the value last drawn in this session, so it must run on the
                    ' same still-open connection as the insert.
                    stm = "SELECT currval(pg_get_serial_sequence('" & tablename & "', 'key'))"
                    command.CommandText = stm
                    Last_insert_key = CInt(command.ExecuteScalar())
                End If

                If Not stayopen Then
                    command.Dispose()
                    command = Nothing
                    .Close()
                End If
            End With
            Return True
        Catch
            ' Any error, including one in the key lookup, gives False. With stayopen the
            ' connection is left open.
            If Not stayopen Then DBConnection.Close()
            Return False
        End Try
    End Function
End Class
