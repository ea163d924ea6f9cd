''' <summary>
''' Holds the state shared by both kinds of group relation: an element type, plus a list of keys on
''' the other side of the relation. A flag is set whenever that list is edited. Subclasses load and
''' write the list. CleanGarbageInDB deletes grouprelations rows of type lt or tp whose group or
''' element row no longer exists.
''' </summary>
Friend MustInherit Class clsGrouprelationBase

    Private eType As Elementtypes
    Public colInKey As New List(Of Integer)
    Public colInKeyHasChanged As Boolean = False

    Protected Sub New()
    End Sub

    Public Property Type() As Elementtypes
        Get
            Return Me.eType
        End Get
        Set(ByVal value As Elementtypes)
            Me.eType = value
        End Set
    End Property

    Public Shared Sub CleanGarbageInDB()
        Dim strSQL As String = ""

        strSQL = "DELETE FROM grouprelations WHERE type = 'lt'" & _
                 " AND group_key NOT IN (SELECT key FROM groups WHERE type = 'lt')"
        Database.DBSpecial.ExecuteNonQuery(strSQL)

        strSQL = "DELETE FROM grouprelations WHERE type = 'tp'" & _
                 " AND group_key NOT IN (SELECT key FROM groups WHERE type = 'tp')"
        Database.DBSpecial.ExecuteNonQuery(strSQL)

        strSQL = "DELETE FROM grouprelations WHERE type = 'tp'" & _
                 " AND type_key NOT IN (SELECT key FROM tauschpartner)"
        Database.DBSpecial.ExecuteNonQuery(strSQL)

        strSQL = "DELETE FROM grouprelations WHERE type = 'lt'" & _
                 " AND type_key NOT IN (SELECT key FROM ladungstraeger)"
        Database.DBSpecial.ExecuteNonQuery(strSQL)
    End Sub

    Public Sub AddKey(ByVal Key As Integer)
        colInKey.Add(Key)
        colInKeyHasChanged = True
    End Sub

    Public Sub RemoveKey(ByVal Key As Integer)
        ' Remove takes out one occurrence per call, so the loop repeats until it returns False.
        ' This also clears duplicates. The flag is set even when the key was not in the list.
        While colInKey.Remove(Key)
        End While
        colInKeyHasChanged = True
    End Sub

    Public Sub RemoveAllKeys()
        While colInKey.Count > 0
            Call RemoveKey(colInKey.Item(0))
        End While
    End Sub

End Class
