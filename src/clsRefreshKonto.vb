''' <summary>
''' Runs one query, meant for a worker thread. The caller waits for ThreadFinish and then reads dt.
''' </summary>
Public Class clsRefreshKonto
    Public dt As DataTable
    Private stm As String
    Public ThreadFinish As Boolean
    Public AllDone As Boolean
    Public Sub Fill_Konto()
        ' An empty statement, or a query that throws, leaves dt Nothing but still sets
        ' ThreadFinish.
        Try
            If stm <> "" Then
                If Database.DBType = clsDatenbank.DBTypes.SQLite Then
                    With New clsDBSQLite(Database.DBName)
                        dt = .GetDataset(stm).Tables("table")
                    End With
                Else
                    With New clsDBPostgreSQL(Database.DBName, Database.DBServer, _
                                             Database.DBport, Database.DBusername, _
                                             Database.DBpassword)
                        dt = .GetDataset(stm).Tables("table")
                    End With
                End If
            End If
        Catch
        Finally
            ' Set after dt is assigned, and also when the query threw.
            ThreadFinish = True
        End Try
    End Sub

    Sub New(ByVal sqlstring As String)
        ThreadFinish = False
        AllDone = False
        stm = sqlstring
    End Sub

End Class
