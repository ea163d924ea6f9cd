''' <summary>
''' Declares the database operations an implementation supplies: connection and setup helpers
''' returning strings, plus querying into DataSets and executing statements.
''' </summary>
Public Interface IDBSpecial
    Function constring() As String
    Function DBRefresh() As String
    Function DBCreate() As String
    Function TestConnection() As String

    Function GetDataset(ByVal stm As String) As DataSet

    ''' <summary>
    ''' Because Last_insert_key is ByRef, an implementation can write a generated key back into the
    ''' caller's variable.
    ''' </summary>
    Function ExecuteNonQuery(ByVal stm As String, Optional ByRef Last_insert_key As Integer = -1, Optional ByVal stayopen As Boolean = False, Optional ByVal isopen As Boolean = False) As Boolean

    Sub FillDatasetWithDataAdapter(ByVal stm As String, ByRef ds As DataSet, ByVal tablename As String)

End Interface
