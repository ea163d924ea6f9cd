Imports System.Data.SQLite

''' <summary>
''' Datenbank SQLite
''' </summary>
Public Class clsDBSQLite
    Implements IDBSpecial


    Private DBConnection As SQLiteConnection
    Private sDBName As String

    ''' <summary>
    ''' Bildet den SQLite-datenbankstring (Pfad) für die Verbindung
    ''' </summary>
    Public Function constring() As String Implements IDBSpecial.constring
        Return "Data Source=" & sDBName
    End Function

    ''' <summary>
    ''' Initialisiert die Datenbank
    ''' </summary>
    ''' <param name="DBname">Name der Datenbank</param>
    Public Sub New(ByVal DBname As String)
        sDBName = DBname
        DBConnection = New SQLiteConnection(constring)
    End Sub


    ''' <summary>
    ''' Löscht die Datenbank
    ''' </summary>
    Public Function DBRefresh() As String Implements IDBSpecial.DBRefresh
        Return DBCreate()
    End Function

    ''' <summary>
    ''' Erstellt die benötigten Datenbanktabellen
    ''' </summary>
    Public Function DBCreate() As String Implements IDBSpecial.DBCreate

        Dim sRet As String = ""

        Dim sSQL() As String

        sSQL = Split(My.Resources.create_SQLiteDB, "GO!")


        Dim sUpdate As String


        sUpdate = Init.ml.getML("databaseupdate")

        Dim objCommand As SQLiteCommand


        objCommand = New SQLiteCommand
        objCommand.Connection = DBConnection

        objCommand.Connection.Open()

        'Creationskript ausführen
        For i = 0 To sSQL.Length - 2
            If sSQL(i) <> "" Then
                sSQL(i) = sSQL(i).Replace("%%VERSION%%", Application.ProductVersion)
                Try
                    objCommand.CommandText = sSQL(i)
                    objCommand.ExecuteNonQuery()
                Catch
                    sRet &= Err.Description & vbCrLf
                    Err.Clear()
                End Try
            End If
            frmProgressbar.FillProgress(i, sSQL.Length - 2, sUpdate, frmMain, False)

        Next

        objCommand.Connection.Close()
        objCommand.Dispose()
        objCommand = Nothing
        Return sRet
    End Function

    ''' <summary>
    ''' Testet die Verbindung zur Datenbank
    ''' </summary>
    ''' <returns>Leer, falls erfolgreich. Wenn Fehler aufgetreten ist, Fehlerbeschreibung.</returns>
    Public Function TestConnection() As String Implements IDBSpecial.TestConnection
        If sDBName = "" Then Return False


        Try
            DBConnection.Open()
            DBConnection.Close()
            Return ""
        Catch
            Dim sRet As String = Err.Description
            Err.Clear()
            Return sRet

        End Try

    End Function

    ''' <summary>
    ''' enthält ein Datenset mit Daten zu einem SQL-Statement
    ''' </summary>
    ''' <param name="stm">SQL-Statement</param>
    ''' <returns>Datenset mit Daten</returns>
    Public Function GetDataset(ByVal stm As String) As DataSet Implements IDBSpecial.GetDataset

        Dim ds As New DataSet

        DBConnection.Open()

        Try
            Using da As New SQLiteDataAdapter(stm, Me.constring())
                da.Fill(ds, "table")
            End Using
        Finally
            DBConnection.Close()
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Füllt das Dataadapter stm in das Dataset DS mit Tabellennamen tablename
    ''' </summary>
    ''' <param name="stm">SQL-Statement</param>
    ''' <param name="ds">Beinhaltendes Dataset, welches gefüllt wird</param>
    ''' <param name="tablename">Optionaler Name der Tabelle, die gefüllt wird</param>
    Public Sub FillDatasetWithDataAdapter(ByVal stm As String, ByRef ds As System.Data.DataSet, ByVal tablename As String) Implements IDBSpecial.FillDatasetWithDataAdapter
        DBConnection.Open()
        Dim da As SQLiteDataAdapter
        da = New SQLiteDataAdapter(stm, Me.constring())
        Try
            da.Fill(ds, tablename)
        Finally
            da.Dispose()
            DBConnection.Close()
        End Try
        da = Nothing


    End Sub

    ''' <summary>
    ''' Führt einen Query aus.
    ''' </summary>
    ''' <param name="stm">SQL-Statement</param>
    ''' <param name="Last_insert_key">Variable mit Referenz, die Schlüsselwert der neuen Zeile zugewiesen wird (Postgres ausserdem zählfelder)</param>
    ''' <param name="stayopen">Backendvariable: Verbindung nicht schließen</param>
    ''' <param name="isopen">Backendvariable: Verbindung ist bereits offen</param>
    ''' <returns>Erfolgt die Ausführung erfolgreich?</returns>
    Public Function ExecuteNonQuery(ByVal stm As String, Optional ByRef Last_insert_key As Integer = -1, Optional ByVal stayopen As Boolean = False, Optional ByVal isopen As Boolean = False) As Boolean Implements IDBSpecial.ExecuteNonQuery

        Dim command

        Try
            With DBConnection
                If Not isopen Then .Open()
                command = New System.Data.SQLite.SQLiteCommand(stm, Me.DBConnection)
                command.ExecuteNonQuery()

                If Last_insert_key = Nothing Then
                    stm = "SELECT last_insert_rowid()"
                    command.CommandText = stm
                    Last_insert_key = command.ExecuteScalar()
                End If

                If Not stayopen Then
                    command.Dispose()
                    command = Nothing
                    .Close()
                End If
            End With
            Return True
        Catch
            If Not stayopen Then DBConnection.Close()
            Return False
        End Try

    End Function
End Class
