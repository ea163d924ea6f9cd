''' <summary>
''' Holds the element keys assigned to one group (GroupKey) for one element type. LoadElements fills
''' colInKey from the grouprelations rows that match type and group_key. WriteToDB first runs the
''' base cleanup, then deletes every row for that type and group, and reinserts one row per key in
''' colInKey. The stored set therefore always mirrors the in-memory list.
''' </summary>
Friend Class clsGrouprelationsForElements

    Inherits clsGrouprelationBase

    Private iGroupKey As Integer

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property GroupKey() As Integer
        Get
            Return Me.iGroupKey
        End Get
        Set(ByVal value As Integer)
            Me.iGroupKey = value
        End Set
    End Property

    ''' <summary>
    ''' The copy gets its own list, so editing keys on the clone leaves this instance's list
    ''' unchanged.
    ''' </summary>
    Public Function Clone() As clsGrouprelationsForElements
        Dim neu As New clsGrouprelationsForElements

        neu.Type = Me.Type
        neu.GroupKey = Me.iGroupKey
        neu.colInKey.AddRange(Me.colInKey)
        neu.colInKeyHasChanged = Me.colInKeyHasChanged
        Return neu
    End Function

    ' Type : Typ von TypeKey
    Public Sub LoadElements(ByVal Type As Elementtypes, ByVal GroupKey As Integer)
        Dim strSQL As String = ""
        Dim tbl As DataTable

        Me.colInKey.Clear()
        Me.Type = Type
        Me.iGroupKey = GroupKey

        ' A group key of 0 leaves the list empty without querying, so an unsaved group has no
        ' elements.
        If Me.iGroupKey = 0 Then Exit Sub

        strSQL = "SELECT type_key FROM grouprelations WHERE type = '" & Type.ToString & _
                    "' AND group_key = " & Me.iGroupKey

        tbl = Database.DBSpecial.GetDataset(strSQL).Tables("table")

        If tbl.Rows.Count > 0 Then
            For i As Integer = 0 To tbl.Rows.Count - 1
                Me.colInKey.Add(CType(tbl.Rows(i).Item("type_key"), Integer))
            Next
        End If
        tbl = Nothing
    End Sub

    Public Function WriteToDB() As Boolean

        Try
            Dim strSQL As String = ""

            Call clsGrouprelationBase.CleanGarbageInDB()

            ' The set is replaced as a whole. Keys dropped from colInKey disappear from the table,
            ' and a key listed twice is inserted twice.
            strSQL = "DELETE FROM grouprelations WHERE type = '" & Me.Type.ToString & _
                        "' AND group_key = " & Me.iGroupKey
            Database.DBSpecial.ExecuteNonQuery(strSQL)

            For Each key As Integer In Me.colInKey
                strSQL = "INSERT INTO grouprelations (type, group_key, type_key) VALUES ('" & _
                            Me.Type.ToString & "', " & _
                            Me.iGroupKey & ", " & _
                            key & _
                            ")"
                Database.DBSpecial.ExecuteNonQuery(strSQL)
            Next

            Return True
        Catch ex As Exception
            ' Any exception yields False. Statements that already ran before it are not undone
            ' here.
            Return False

        End Try
    End Function

End Class
