''' <summary>
''' Edits the groups rows of one element type through the base list. Load reads them sorted by name.
''' WriteToDB first deletes the rows whose keys RemoveData collected, then inserts elements with key
''' 0 and updates the others. Only elements whose changed flag is True are written. Add sets that
''' flag to False, so a caller must set changed on new or renamed elements.
''' </summary>
Friend Class clsGruppeWithGroups
    Inherits clsGruppeBase

    Public Sub New(ByVal Type As Elementtypes)

        MyBase.New(Type)
        Me.Load(Type)

    End Sub

    Public Sub Load(ByVal Type As Elementtypes)
        Dim tbl As DataTable
        Dim strSQL As String = ""

        ' The list and the erased keys are cleared first, so calling Load again replaces the
        ' elements instead of appending them, and discards removals not yet written.
        Me.Groupelements.Clear()
        Me.iErasedKeys.Clear()

        strSQL = "SELECT key, name FROM groups WHERE type = '" & _
                    Type.ToString & "' ORDER BY name"

        tbl = Database.DBSpecial.GetDataset(strSQL).Tables("table")
        If tbl.Rows.Count > 0 Then
            For i As Integer = 0 To tbl.Rows.Count - 1
                ' Add sets DataChanged, so after loading at least one group the list already
                ' counts as changed.
                Me.Add(tbl.Rows(i).Item("name").ToString, CLng(tbl.Rows(i).Item("key")))
            Next
        End If
        tbl = Nothing
    End Sub

    Private Sub RemoveAllGroupsFromDB()
        Dim strSQL As String = ""

        For Each key As Object In Me.iErasedKeys
            strSQL = "DELETE FROM groups WHERE key = " & key

            Database.DBSpecial.ExecuteNonQuery(strSQL)
        Next

    End Sub

    Public Function WriteToDB() As Boolean

        ' When DataChanged is False, nothing is written and False is returned.
        If Me.DataChanged Then
        Else
            Return False
        End If

        Try
            ' Deletes run before inserts and updates, so removed groups are gone even if a later
            ' statement fails.
            Me.RemoveAllGroupsFromDB()

            For Each element As clsGruppenelement In Me.Groupelements
                If element.changed Then
                    Dim strSQL As String = ""

                    ' New data
                    If element.Key = 0 Then
                        ' The new row's key comes from the database; element.Key stays 0 in this
                        ' method.
                        strSQL = "INSERT INTO groups (type, name) VALUES ('" & _
                                    Me.Type.ToString & "', '" & _
                                    SQLConform(element.name) & _
                                 "')"
                    Else
                        strSQL = "UPDATE groups " & _
                                 " SET name = '" & SQLConform(element.name) & _
                                 "' WHERE key = " & element.Key
                    End If
                    Database.DBSpecial.ExecuteNonQuery(strSQL, element.Key)
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


End Class
