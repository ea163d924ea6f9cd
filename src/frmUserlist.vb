''' <summary>
''' Provides a dialog for editing the list of values that belong to one numbered user field. On load
''' it titles the window from the settings, builds a clsUserlist that reads that field's rows, and
''' binds the list's Data to the grid through a BindingSource. The add and delete buttons change the
''' list and then reset the binding. Edits in the grid mark a row as changed when its text differs
''' from the text captured at the click. On closing, OK writes through WriteToDB and keeps the form
''' open if that fails, while other closes ask before dropping unsaved changes.
''' </summary>
Public Class frmUserlist
    ''' <summary>
    ''' The caller sets this before the form loads, because it chooses the title, which rows are
    ''' loaded and the field number that inserts use.
    ''' </summary>
    Public UserfieldNo As Integer
    Dim DBEinstellungen As New clsEinstellungenDB
    Dim Userlist As clsUserlist
    Dim bindingSource As BindingSource
    ''' <summary>
    ''' Holds the cell text captured in CellClick, which CellEndEdit compares against to decide
    ''' whether the row really changed.
    ''' </summary>
    Dim OldValue As String
    ''' <summary>
    ''' Only the OK button sets this to True, so closing through the window box or the exit button
    ''' follows the cancel path in FormClosing.
    ''' </summary>
    Dim CloseWithOk As Boolean = False

    Private Sub frmUserlist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBEinstellungen.Load()
        ml.Language_Set(Me)

        Dim UserfieldName As String = DBEinstellungen.userfield_name(UserfieldNo)
        ' When no custom name is stored, a localized default keyed by the number is used, so field
        ' 3 looks up "userfield3".
        If UserfieldName = "" Then UserfieldName = ml.getML("userfield" & UserfieldNo)

        Me.Text = Me.Text & " " & UserfieldName

        grdUserlist_Fill()
    End Sub
    Private Sub grdUserlist_Fill()
        ' The grid is cleared first, so without a database it stays empty and Userlist stays
        ' Nothing, which FormClosing checks.
        Me.grdUserlist.DataSource = Nothing

        If IsNothing(Database) Then Exit Sub

        With grdUserlist
            ' Users cannot start editing directly, so CellClick starts it and only for the value
            ' column.
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .MultiSelect = False
            .RowHeadersVisible = True
            .RowHeadersWidth = 35
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            Userlist = New clsUserlist(UserfieldNo)

            bindingSource = New BindingSource()
            ' The BindingSource wraps a plain List, so the add and delete handlers call
            ' ResetBindings to make the grid show their changes.
            bindingSource.DataSource = Userlist.Data

            .DataSource = bindingSource

            ' This assumes the grid generated a column named after the value property.
            .Columns(.Columns("value").Index).HeaderText = ml.getML("grdUserlistValue")

            grd_SetColumnState(grdUserlist)
        End With
    End Sub

    Private Sub grdUserlist_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdUserlist.ColumnHeaderMouseClick
        If e.Button = MouseButtons.Right Then
            ' The header rectangle's origin plus the mouse offset inside the header gives the
            ' click point relative to the grid.
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub
    Private Sub btnadduserlistdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadduserlistdata.Click
        Dim NewData As New clsUserlistData
        ' Key 0 marks a row that is not yet stored: RemoveData does not queue it for deletion, and
        ' WriteToDB inserts it rather than updating it.
        NewData.key = 0
        NewData.value = ""

        Userlist.AddData(NewData)
        bindingSource.ResetBindings(False)

        NewData = Nothing
    End Sub
    Private Sub grdUserlist_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdUserlist.CellClick
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub

        If Not grdUserlist.Columns(e.ColumnIndex).DataPropertyName = "value" Then Exit Sub

        grdUserlist.BeginEdit(True)

        ' The text before the edit is captured here, and an empty cell counts as "".
        If IsNothing(grdUserlist.Item(e.ColumnIndex, e.RowIndex).Value) Then
            OldValue = ""
        Else
            OldValue = grdUserlist.Item(e.ColumnIndex, e.RowIndex).Value.ToString()
        End If
    End Sub
    Private Sub grdUserlist_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdUserlist.CellEndEdit
        If IsNothing(grdUserlist.Item(e.ColumnIndex, e.RowIndex).Value) Then
            Exit Sub
        End If

        ' e.RowIndex is used directly as the index into Data, which matches the order of the bound
        ' list.
        If Not grdUserlist.Item(e.ColumnIndex, e.RowIndex).Value.ToString() = OldValue Then
            Userlist.DataChanged = True
            Userlist.Data.Item(e.RowIndex).changed = True
        End If
    End Sub

    Private Sub btnkilluserlistdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkilluserlistdata.Click
        If grdUserlist.SelectedRows.Count = 0 Then Exit Sub

        ' The index of the selected grid row picks the matching item in Data, and MultiSelect is
        ' off, so there is at most one selected row.
        Userlist.RemoveData(Userlist.Data(grdUserlist.SelectedRows(0).Index))
        bindingSource.ResetBindings(False)
    End Sub

    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        CloseWithOk = False
        Me.Close()
    End Sub
    Private Sub btnok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnok.Click
        CloseWithOk = True
        Me.Close()
    End Sub
    Private Sub frmUserlist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Without a database no list was made.
        If IsNothing(Userlist) Then Exit Sub

        If CloseWithOk Then
            If Userlist.DataChanged Then
                Me.Cursor = Cursors.WaitCursor

                ' Deletes are written first, then inserts and updates, and the method returns
                ' False at the first statement that fails.
                Dim Written As Boolean = Userlist.WriteToDB()

                Me.Cursor = Cursors.Arrow
                ' A failed save is reported and the dialog stays open with the edits.
                If Not Written Then
                    MessageBox.Show(ml.getML("message000", Me.Text), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Else
            If Userlist.DataChanged Then
                ' Declining to lose the changes cancels the close, so the edits remain in the
                ' grid.
                If Not RealyLooseChanges() Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        Userlist = Nothing
    End Sub
End Class

''' <summary>
''' Holds one list entry, where key is the stored row's key (0 until saved) and changed marks it for
''' writing.
''' </summary>
Public Class clsUserlistData
    Public Property value As String
        Get
            value = svalue
        End Get
        Set(value As String)
            svalue = value
        End Set
    End Property
    Private svalue As String
    Public key As Integer
    Public changed As Boolean
End Class
Public Class clsUserlist
    Public Data As New List(Of clsUserlistData)
    Public DataChanged As Boolean = False
    ''' <summary>
    ''' Collects the keys of stored rows removed in the dialog so that WriteToDB can issue a DELETE
    ''' for each one.
    ''' </summary>
    Private iErasedKeys As New Collection

    Private iUserfieldNo As Integer

    Public Sub New(ByVal UserfieldNo As Integer)
        Dim dst As DataTable
        Dim sSQL As String
        Dim item As clsUserlistData

        iUserfieldNo = UserfieldNo
        Me.Data.Clear()

        ' The integer field number is put straight into the SQL, and rows come back sorted by
        ' value.
        sSQL = "SELECT key, value FROM userlist WHERE userfield_number = " & UserfieldNo & " ORDER BY value ASC"
        dst = Database.DBSpecial.GetDataset(sSQL).Tables("table")

        For i As Integer = 0 To dst.Rows.Count - 1
            item = New clsUserlistData

            item.key = dst.Rows(i)("key")
            item.value = dst.Rows(i)("value")
            item.changed = False

            Me.Data.Add(item)

            item = Nothing
        Next

        dst = Nothing
    End Sub
    Public Sub AddData(ByVal Item As clsUserlistData)
        Me.Data.Add(Item)
        Me.DataChanged = True
    End Sub
    Public Sub RemoveData(ByVal Item As clsUserlistData)
        ' Comparing an Integer with Nothing compares it with 0, so only rows with a nonzero key
        ' are queued for deletion.
        If Not Item.key = Nothing Then
            iErasedKeys.Add(Item.key)
        End If

        Me.Data.Remove(Item)
        Me.DataChanged = True
    End Sub

    Public Function WriteToDB() As Boolean
        Try
            Dim sSQL As String
            sSQL = ""

            For Each Key As Object In iErasedKeys
                sSQL = "DELETE FROM userlist WHERE key = " & Key
                If Not Database.DBSpecial.ExecuteNonQuery(sSQL, -1, False, False) Then Return False
            Next

            For Each Item As clsUserlistData In Me.Data
                If Item.changed Then
                    ' A nonzero key updates the existing row, and key 0 inserts a new row under
                    ' this field's number.
                    If Not Item.key = Nothing Then
                        sSQL = "UPDATE userlist " & _
                               " SET value= '" & SQLConform(Item.value) & "'" & _
                               " WHERE key = " & Item.key
                    Else
                        sSQL = "INSERT INTO userlist (userfield_number, value) VALUES (" & iUserfieldNo & ", '" & SQLConform(Item.value) & "')"
                    End If

                    If Not Database.DBSpecial.ExecuteNonQuery(sSQL, -1, False, False) Then Return False
                End If
            Next

            Return True
        Catch ex As Exception
            ' Any exception also yields False, so the dialog reports the failure and stays open.
            Return False
        End Try
    End Function
End Class
