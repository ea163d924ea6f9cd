' Reads four tables from an Access database file into one new DataSet, naming each DataSet table
' for its role, through one module-level connection.
Imports System.Data.OleDb

Module mdlDBAccess

    Private con As New OleDbConnection
    Private da As OleDbDataAdapter
    Private sql As String

    Function OpenAccessDB(ByVal sourceDB As String) As DataSet
        Dim ds As New DataSet
        con.ConnectionString = csAcess(sourceDB)

        sql = "SELECT * FROM mandant"
        da = New OleDbDataAdapter(sql, con)
        ' Rows from table mandant are stored as DataSet table tauschpartner, so callers must use
        ' the new names.
        da.Fill(ds, "tauschpartner")

        sql = "SELECT * FROM paletten"
        da = New OleDbDataAdapter(sql, con)
        da.Fill(ds, "ladungstraeger")

        sql = "SELECT * FROM bewegungen"
        da = New OleDbDataAdapter(sql, con)
        da.Fill(ds, "bewegungen")

        sql = "SELECT * FROM system"
        da = New OleDbDataAdapter(sql, con)
        da.Fill(ds, "system")

        con.Close()
        Return ds
    End Function

    Function csAcess(ByVal sourceDB As String) As String
        ' Uses the Jet 4.0 provider, with sourceDB as the database file path, appended unquoted.
        csAcess = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sourceDB
    End Function

End Module
