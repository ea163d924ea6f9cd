''' <summary>
''' Holds the group keys assigned to one element (TypeKey) of one element type, the reverse view of
''' clsGrouprelationsForElements. LoadElements reads group_key values for that type and type_key.
''' WriteToDB runs the base cleanup, deletes all rows for the element, and inserts one row per group
''' key in colInKey.
''' </summary>
Friend Class clsGrouprelationsForGroups

    Inherits clsGrouprelationBase

    Private iTypeKey As Integer

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property TypeKey() As Integer
        Get
            Return Me.iTypeKey
        End Get
        Set(ByVal value As Integer)
            Me.iTypeKey = value
        End Set
    End Property

    Public Function Clone() As clsGrouprelationsForGroups
        Dim neu As New clsGrouprelationsForGroups

        neu.Type = Me.Type
        neu.TypeKey = Me.iTypeKey
        neu.colInKey.AddRange(Me.colInKey)
        neu.colInKeyHasChanged = Me.colInKeyHasChanged
        Return neu
    End Function

    ' Type : Typ von TypeKey
    Public Sub LoadElements(ByVal Type As Elementtypes, Optional ByVal TypeKey As Integer = 0)
        Dim strSQL As String = ""
        Dim tbl As DataTable

        Me.colInKey.Clear()
        Me.Type = Type
        Me.iTypeKey = TypeKey

        ' TypeKey defaults to 0, which returns an empty list without querying. clsLadungstraeger
        ' relies on this for a new record.
        If Me.iTypeKey = 0 Then Exit Sub

        strSQL = "SELECT group_key FROM grouprelations WHERE type = '" & Type.ToString & _
                    "' AND type_key = " & Me.iTypeKey

        tbl = Database.DBSpecial.GetDataset(strSQL).Tables("table")

        If tbl.Rows.Count > 0 Then
            For i As Integer = 0 To tbl.Rows.Count - 1
                Me.colInKey.Add(CType(tbl.Rows(i).Item("group_key"), Integer))
            Next
        End If
        tbl = Nothing
    End Sub

    Public Function WriteToDB() As Boolean

        Try
            Dim strSQL As String = ""

            Call clsGrouprelationBase.CleanGarbageInDB()

            ' Deleting before inserting means groups removed from colInKey are dropped from the
            ' table, and the remaining ones are written fresh.
            strSQL = "DELETE FROM grouprelations WHERE type = '" & Me.Type.ToString & _
                        "' AND type_key = " & Me.iTypeKey
            Database.DBSpecial.ExecuteNonQuery(strSQL)

            For Each key As Integer In Me.colInKey
                ' The column list names type_key before group_key, matching the order of the
                ' values that follow.
                strSQL = "INSERT INTO grouprelations (type, type_key, group_key) VALUES ('" & _
                            Me.Type.ToString & "', " & _
                            Me.iTypeKey & ", " & _
                            key & _
                            ")"
                Database.DBSpecial.ExecuteNonQuery(strSQL)
            Next

            Return True
        Catch ex As Exception
            ' Any exception yields False. Rows deleted before the failure are not restored here.
            Return False

        End Try
    End Function

End Class
