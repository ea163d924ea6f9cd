''' <summary>
''' Fills the base list with every tauschpartner or ladungstraeger row, sorted by name, using
''' kurzbez as the name. This happens already in the constructor. For any other type, Load just
''' empties the list.
''' </summary>
Friend Class clsGruppeWithElements
    Inherits clsGruppeBase

    Public Sub New(ByVal Type As Elementtypes)

        MyBase.New(Type)
        Me.Load(Type)

    End Sub

    Public Sub Load(ByVal Type As Elementtypes)
        Dim tbl As DataTable
        Dim strSQL As String = ""

        Me.Groupelements.Clear()

        Select Case Type
            Case Elementtypes.tp
                strSQL = "SELECT key, kurzbez AS name FROM tauschpartner ORDER BY name"
            Case Elementtypes.lt
                strSQL = "SELECT key, kurzbez AS name FROM ladungstraeger ORDER BY name"
            Case Else
                Exit Sub
        End Select

        tbl = Database.DBSpecial.GetDataset(strSQL).Tables("table")
        If tbl.Rows.Count > 0 Then
            For i As Integer = 0 To tbl.Rows.Count - 1
                ' Each Add sets DataChanged, so DataHasChanged fires once per loaded row.
                Me.Add(tbl.Rows(i).Item("name").ToString, CLng(tbl.Rows(i).Item("key")))
            Next
        End If
        tbl = Nothing
    End Sub

End Class
