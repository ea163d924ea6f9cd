' Builds and refreshes the form's DataGridViews: a sum grid bound to a supplied table, plus the
' multi-select Tauschpartner and Ladungstraeger grids, which are loaded through a "key IN (...)"
' query. tp_keysGet and lt_keysGet feed that clause with either a SELECT statement of matching
' keys or a comma list of the selected rows' key values; both shapes fit inside IN. Each Fill
' method detaches its SelectionChanged handler, rebinds the grid, styles the rows, and then calls
' RestoreGridSelection to put back the current row and the earlier selection before reattaching
' the handler. The New and Edit routines check a record limit when the licence is not valid and
' check the user's rights, then show a modal dialog. After that they signal a database change, and
' the New routines also refresh all grids with the new key.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Summebetween"
    ''' <summary>
    ''' A Nothing table leaves the tab and grid untouched. Otherwise the Summebetween page is added
    ''' to tabSumgrids and then looked up by the name "Summebetween", so that page's Name must match
    ''' this string.
    ''' </summary>
    Private Sub FillKontoSummebetween(ByVal dt As DataTable)
        If IsNothing(dt) Then Exit Sub

        Me.tabSumgrids.TabPages.Add(Summebetween)
        With Me.tabSumgrids.TabPages("Summebetween")
            ' DateValue drops the time part of the picker value, so the caption shows only the
            ' date.
            .Text = ml.getML("SumBetween") & " " & ml.getML("SumBetweenPrefixFROM", CStr(DateValue(Me.dtpabdatum.Value)))
            ' When an end date is active, the caption gains a "to" part and the image key is
            ' calendar_between; otherwise only the start date is shown and the image key is
            ' calendar_next.
            If Me.cb_bisdatum.Checked Then
                With Me.tabSumgrids.TabPages("Summebetween")
                    .Text &= " " & ml.getML("SumBetweenPrefixTO", CStr(DateValue(Me.dtpbisdatum.Value)))
                End With


                Me.tabSumgrids.TabPages("Summebetween").ImageKey = "calendar_between"
            Else
                Me.tabSumgrids.TabPages("Summebetween").ImageKey = "calendar_next"
            End If
        End With
        ' Binding must come before SetSumColumns, because that method looks up the columns the
        ' table generated by name.
        Me.grdKontosummebetween.DataSource = dt
        SetSumColumns(Me.grdKontosummebetween)
    End Sub
#End Region

    ''' <summary>
    ''' The columns Eingang, Ausgang, Saldo, vEingang, vAusgang, vSaldo and lt_kurzbez must exist in
    ''' the bound table, because Columns(name) gives Nothing for a missing name and reading .Index
    ''' then throws. Only Bestand is optional and guarded with Contains.
    ''' </summary>
    Private Sub SetSumColumns(ByVal SumGrid As DataGridView)
        ' A single style object is shared by every numeric column, so a later change to it would
        ' affect all of them at once.
        Dim rightStyle As New DataGridViewCellStyle()
        rightStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        With SumGrid
            ' ReadOnly False together with EditProgrammatically means the user cannot start an
            ' edit from the UI, while code still can.
            .ReadOnly = False
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .MultiSelect = False
            .RowHeadersVisible = False

            ' Set COlumn Header Text
            .Columns(.Columns("Eingang").Index).HeaderText = ml.getML("grdKontoColumnltinput") 'Eingang
            .Columns(.Columns("Eingang").Index).DefaultCellStyle = rightStyle
            .Columns(.Columns("Ausgang").Index).HeaderText = ml.getML("grdKontoColumnltoutput") 'Ausgang
            .Columns(.Columns("Ausgang").Index).DefaultCellStyle = rightStyle
            .Columns(.Columns("Saldo").Index).HeaderText = ml.getML("grdKontoColumnltSum") 'Gesamt
            .Columns(.Columns("Saldo").Index).DefaultCellStyle = rightStyle
            .Columns(.Columns("vEingang").Index).HeaderText = ml.getML("grdKontoColumnltVinput") 'vEingang
            .Columns(.Columns("vEingang").Index).DefaultCellStyle = rightStyle
            .Columns(.Columns("vAusgang").Index).HeaderText = ml.getML("grdKontoColumnltVoutput") 'vAusgang
            .Columns(.Columns("vAusgang").Index).DefaultCellStyle = rightStyle
            .Columns(.Columns("vSaldo").Index).HeaderText = ml.getML("grdKontoColumnltVSum") 'vGesamt
            .Columns(.Columns("vSaldo").Index).DefaultCellStyle = rightStyle

            .Columns(.Columns("lt_kurzbez").Index).HeaderText = ml.getML("grdKontoColumnPalett") 'Palett

            If .Columns.Contains("Bestand") Then .Columns(.Columns("Bestand").Index).HeaderText = ml.getML("grdKontoColumnBestand") 'Bestand
            If .Columns.Contains("Bestand") Then .Columns(.Columns("Bestand").Index).DefaultCellStyle = rightStyle

            ' Runs after the headers and styles are set, so it works on the fully configured
            ' columns.
            grd_SetColumnState(SumGrid)
            .Refresh()
        End With
    End Sub


    ''' <summary>
    ''' The booking number is passed only when the text is numeric, otherwise 0. For example "12a"
    ''' gives 0, and fractional text such as "2.5" passes IsNumeric and is rounded by CLng. A number
    ''' beyond the Long range passes IsNumeric but makes CLng throw.
    ''' </summary>
    Function GetFilterfelderSQL() As String
        Dim fs As Long = 0

        If IsNumeric(Me.tb_buchungnr.Text) Then fs = CLng(Me.tb_buchungnr.Text)
        Return mdlAuswertung.GenerateFilterfelderSQL(fs, Me.tb_belegnr.Text, Me.tb_comment.Text, Me.tb_text.Text, Me.cb_userfield1.Text, Me.cb_userfield2.Text, Me.cb_userfield3.Text)
    End Function

    ''' <summary>
    ''' Returns one of two shapes that both fit into "key IN (...)". The first is a SELECT over
    ''' non-deleted tauschpartner rows with the status, name and group filters. The second is a
    ''' comma list of the selected rows' keys.
    ''' </summary>
    Private Function tp_keysGet(Optional ByVal AllKeys As Boolean = False) As String
        Dim str_key As String = ""
        Try
            ' AreAllCellsSelected(False) ignores invisible cells, so a full selection of the
            ' visible cells counts as "all". AllKeys forces the query shape whatever the selection
            ' is.
            If Me.grdTauschpartner.AreAllCellsSelected(False) Or AllKeys Then
                str_key = "SELECT key FROM tauschpartner WHERE killed = 0"
                ' An Indeterminate checkbox applies no status filter. Checked keeps rows with
                ' inaktiv = 0, and unchecked keeps rows with inaktiv = 1.
                If Me.cb_tpstatus.CheckState <> CheckState.Indeterminate Then str_key &= " AND inaktiv = " & IIf(Me.cb_tpstatus.Checked, 0, 1)

                Dim Filter As String = Me.tbFilterTP.Text
                ' The trimmed filter text matches anywhere inside kurzbez.
                If Not Trim(Filter) = "" Then str_key &= " AND kurzbez LIKE '%" & SQLConform(Trim(Filter)) & "%'"

                ' Without a selected group item, Exit Try jumps past the Catch and returns the
                ' query built so far, with no group condition.
                If IsNothing(Me.cb_groupTP.SelectedItem) = True Then Exit Try
                ' A group key of 0 means no group restriction; any other key limits the result to
                ' members of that 'tp' group.
                If Me.cb_groupTP.SelectedItem.key <> 0 Then str_key &= " AND key IN (SELECT type_key as key FROM grouprelations WHERE type = 'tp' AND group_key = " & Me.cb_groupTP.SelectedItem.key & ")"
            Else
                ' Builds the list in selection order. For example, rows with keys 3 and 7 give
                ' "3,7", and no selected rows give "".
                For i As Integer = 0 To Me.grdTauschpartner.SelectedRows.Count - 1
                    If str_key <> "" Then str_key &= ","
                    str_key &= Me.grdTauschpartner.SelectedRows.Item(i).Cells.Item(Me.grdTauschpartner.Columns("key").Index).Value
                Next
            End If
        Catch
            ' Any exception while building the list yields an empty string.
            str_key = ""
        End Try


        Return str_key
    End Function


    ''' <summary>
    ''' Works like tp_keysGet for ladungstraeger with group type 'lt'. It has no AllKeys option, so
    ''' the query shape is returned only when every visible cell is selected.
    ''' </summary>
    Private Function lt_keysGet() As String
        Dim str_key As String = ""

        Try
            If Me.grdLadungstraeger.AreAllCellsSelected(False) Then
                str_key = "SELECT key FROM ladungstraeger WHERE killed = 0"
                If Me.cb_ltstatus.CheckState <> CheckState.Indeterminate Then str_key &= " AND inaktiv = " & IIf(Me.cb_ltstatus.Checked, 0, 1)

                Dim Filter As String = Me.tbFilterLT.Text
                If Not Trim(Filter) = "" Then str_key &= " AND kurzbez LIKE '%" & SQLConform(Trim(Filter)) & "%'"

                If IsNothing(Me.cb_groupLT.SelectedItem) = True Then Exit Try
                If Me.cb_groupLT.SelectedItem.key <> 0 Then str_key &= " AND key IN (SELECT type_key as key FROM grouprelations WHERE type = 'lt' AND group_key = " & Me.cb_groupLT.SelectedItem.key & ")"
            Else
                For i As Integer = 0 To Me.grdLadungstraeger.SelectedRows.Count - 1
                    If str_key <> "" Then str_key &= ","
                    str_key &= Me.grdLadungstraeger.SelectedRows.Item(i).Cells.Item(Me.grdLadungstraeger.Columns("key").Index).Value
                Next
            End If
        Catch ex As Exception
            str_key = ""
        End Try

        Return str_key
    End Function

    ''' <summary>
    ''' Reloads the Tauschpartner grid from the filter query and returns RestoreGridSelection's
    ''' result. That result is True when every key in SelectedKeys and CurrentKey was found again.
    ''' </summary>
    Private Function grdTauschpartner_Fill(Optional ByVal SelectedKeys As List(Of Integer) = Nothing, Optional ByVal CurrentKey As Integer = 0) As Boolean
        Me.gb_tauschpartner.Text = ml.getML("tauschpartner")
        Dim select_all As Boolean = False

        ' The handler is removed so that rebinding and restoring the selection do not fire it at
        ' each step; it is added back once the grid is rebuilt.
        RemoveHandler Me.grdTauschpartner.SelectionChanged, AddressOf Me.grdTauschpartner_SelectionChanged
        Me.grdTauschpartner.DataSource = Nothing


        With Me.grdTauschpartner
            If IsNothing(Database) Then Return select_all
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .MultiSelect = True
            .RowHeadersVisible = True
            .RowHeadersWidth = 35
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            ' AllKeys True means the rows always come from the filter query, never from the
            ' current selection.
            Dim str_key As String = tp_keysGet(True)
            Dim str_sql As String = "SELECT key, kurzbez, bez1, bez2, inaktiv, text_info, lock FROM tauschpartner WHERE key IN (" & str_key & ")  ORDER BY kurzbez ASC"
            .DataSource = Database.DBSpecial.GetDataset(str_sql).Tables("table")

            ' Set COlumn Header Text
            .Columns(.Columns("kurzbez").Index).HeaderText = ml.getML("grdTPColumnKurzbez")
            .Columns(.Columns("bez1").Index).HeaderText = ml.getML("grdTPColumnBez1")
            .Columns(.Columns("bez2").Index).HeaderText = ml.getML("grdTPColumnBez2")
            .Columns(.Columns("text_info").Index).HeaderText = ml.getML("grdTPColumnInfo")
            .Columns(.Columns("inaktiv").Index).HeaderText = ml.getML("grdTPColumnInactive")
            .Columns(.Columns("lock").Index).HeaderText = ml.getML("grdTPColumnLock") 'Locked

            If .Rows.Count > 0 Then
                For r As Integer = 0 To .Rows.Count - 1

                    ' The row whose key equals Database.mainkey gets a yellow background.
                    If .Rows.Item(r).Cells.Item(.Columns("key").Index).Value = Database.mainkey Then
                        .Rows.Item(r).DefaultCellStyle.BackColor = Color.Yellow
                    End If

                    ' Rows marked inaktiv = 1 are drawn in gray.
                    If .Rows.Item(r).Cells.Item(.Columns("inaktiv").Index).Value = 1 Then
                        .Rows.Item(r).DefaultCellStyle.ForeColor = Color.Gray
                    End If
                Next
            End If

            grd_SetColumnState(Me.grdTauschpartner)
            select_all = RestoreGridSelection(Me.grdTauschpartner, SelectedKeys, CurrentKey)
            ' For example, 12 loaded rows give the caption text followed by "[12 " plus the
            ' records text and "]".
            Me.gb_tauschpartner.Text = String.Format(ml.getML("tauschpartner") & " [{0} {1}]", .Rows.Count, ml.getML("records"))
        End With

        AddHandler Me.grdTauschpartner.SelectionChanged, AddressOf Me.grdTauschpartner_SelectionChanged
        Return select_all
    End Function

    ''' <summary>
    ''' Mirrors grdTauschpartner_Fill for ladungstraeger, without the text_info column and the
    ''' mainkey highlight. Its key list comes from lt_keysGet without AllKeys.
    ''' </summary>
    Private Function grdLadungstraeger_Fill(Optional ByVal SelectedKeys As List(Of Integer) = Nothing, Optional ByVal CurrentKey As Integer = 0) As Boolean
        Me.gb_palett.Text = ml.getML("palett")
        Dim select_all As Boolean = False

        RemoveHandler Me.grdLadungstraeger.SelectionChanged, AddressOf Me.grdLadungstraeger_SelectionChanged
        Me.grdLadungstraeger.DataSource = Nothing

        With Me.grdLadungstraeger
            If IsNothing(Database) Then Return select_all
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .MultiSelect = True
            .RowHeadersVisible = True
            .RowHeadersWidth = 35
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            Dim str_key As String = lt_keysGet()
            Dim str_sql As String = "SELECT key, kurzbez, bez1, bez2, inaktiv, lock FROM ladungstraeger WHERE key IN (" & str_key & ") ORDER BY kurzbez ASC"
            .DataSource = Database.DBSpecial.GetDataset(str_sql).Tables("table")

            ' Set COlumn Header Text
            .Columns(.Columns("kurzbez").Index).HeaderText = ml.getML("grdLTColumnKurzbez")
            .Columns(.Columns("bez1").Index).HeaderText = ml.getML("grdLTColumnBez1")
            .Columns(.Columns("bez2").Index).HeaderText = ml.getML("grdLTColumnBez2")
            .Columns(.Columns("inaktiv").Index).HeaderText = ml.getML("grdLTColumnInactive")
            .Columns(.Columns("lock").Index).HeaderText = ml.getML("grdLTColumnLock") 'Locked

            If .Rows.Count > 0 Then
                For r As Integer = 0 To .Rows.Count - 1
                    If .Rows.Item(r).Cells.Item(.Columns("inaktiv").Index).Value = 1 Then
                        .Rows.Item(r).DefaultCellStyle.ForeColor = Color.Gray
                    End If
                Next
            End If

            grd_SetColumnState(Me.grdLadungstraeger)
            select_all = RestoreGridSelection(Me.grdLadungstraeger, SelectedKeys, CurrentKey)
            Me.gb_palett.Text = String.Format(ml.getML("palett") & " [{0} {1}]", .Rows.Count, ml.getML("records"))
        End With

        AddHandler Me.grdLadungstraeger.SelectionChanged, AddressOf Me.grdLadungstraeger_SelectionChanged
        Return select_all
    End Function

    ''' <summary>
    ''' Restores the current cell and the selected rows after a reload. It changes the caller's
    ''' SelectedKeys list by removing every key it finds.
    ''' </summary>
    Function RestoreGridSelection(ByVal grd As DataGridView, Optional ByVal SelectedKeys As List(Of Integer) = Nothing, Optional ByVal CurrentKey As Integer = 0) As Boolean
        Dim Key, ColumnIndex As Integer

        Dim select_all As Boolean = False
        With grd
            ' The first visible column is used for CurrentCell because a hidden cell cannot be
            ' made current. If no column is visible, ColumnIndex stays 0.
            For c As Integer = 0 To .Columns.Count - 1
                If .Columns(c).Visible Then
                    ColumnIndex = c
                    Exit For
                End If
            Next

            If .Rows.Count > 0 Then
                ' CurrentKey is passed ByVal, so setting it to 0 here only marks locally that the
                ' current row was found. Later steps rely on that mark.
                If CurrentKey > 0 Then
                    For r As Integer = 0 To .Rows.Count - 1
                        Key = .Rows(r).Cells.Item(.Columns("key").Index).Value

                        ' setze CurrentKey
                        If Key = CurrentKey Then
                            .CurrentCell = .Rows(r).Cells(ColumnIndex)
                            CurrentKey = 0
                            Exit For
                        End If
                    Next
                Else
                    ' Without a CurrentKey, the first row becomes current.
                    .CurrentCell = .Rows(0).Cells(ColumnIndex)
                End If
                If IsNothing(SelectedKeys) = False Then
                    Dim found As Boolean = False
                    For r As Integer = 0 To .Rows.Count - 1
                        Key = .Rows(r).Cells.Item(.Columns("key").Index).Value

                        ' setze selected Keys
                        If SelectedKeys.Contains(Key) Then
                            .Rows(r).Selected = True
                            ' If CurrentKey was not found, the first row matching a selected key
                            ' becomes current instead.
                            If CurrentKey > 0 And found = False Then
                                .CurrentCell = .Rows(r).Cells(ColumnIndex)
                                found = True
                            End If
                            SelectedKeys.Remove(Key)
                        End If
                    Next

                    ' For example, with SelectedKeys {4, 9} and CurrentKey 9, both present:
                    ' CurrentKey becomes 0 and the list empties, so the result is True. If 9 is
                    ' missing, the result is False. With no rows or no SelectedKeys, the result
                    ' stays False.
                    If SelectedKeys.Count = 0 And CurrentKey = 0 Then
                        select_all = True
                    End If
                End If
            End If
        End With

        Return select_all
    End Function

    ''' <summary>
    ''' Creates a Tauschpartner through the modal dialog after checking the licence limit and the
    ''' create right.
    ''' </summary>
    Private Sub Tauschpartner_New()
        If IsNothing(Database) = True Then Exit Sub


        ' Test for createable entities
        If Licence.Valid = False Then
            Dim SEL As String = "SELECT COUNT(*) FROM tauschpartner"
            ' Without a valid licence, creation stops at 5 rows. The COUNT has no WHERE clause, so
            ' rows with killed set also count.
            If Database.DBSpecial.GetDataset(SEL).Tables("table").Rows(0).Item(0) >= 5 Then
                MessageBox.Show(ml.getML("message026", CStr(5)), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If


        ' A user key of 0 skips the rights check entirely.
        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupTauschpartner.rightCreate = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        frmTauschpartner.TP = New clsTauschpartner
        frmTauschpartner.ShowDialog(Me)
        ' A nonzero key after the dialog means the new record was saved. It is then passed as the
        ' first argument to RefreshAllGrids so the grid can restore it.
        If frmTauschpartner.TP.key <> 0 Then
            Database.CheckDBchangeState(False)
            Me.RefreshAllGrids(frmTauschpartner.TP.key, 0, Nothing, 0)
        End If
        frmTauschpartner.TP = Nothing
        frmTauschpartner = Nothing
    End Sub

    ''' <summary>
    ''' Edits exactly one selected Tauschpartner while holding its lock. If the edit right is
    ''' missing, the selection is empty or more than one row is selected, nothing is opened.
    ''' </summary>
    Private Sub Tauschpartner_Edit()
        If IsNothing(Database) = True Then Exit Sub

        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupTauschpartner.rightEdit = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim SelectedKey As Integer
        Dim SelectedKeys As List(Of Integer) = New List(Of Integer)
        SelectedKeys = GetSelectedKeys(Me.grdTauschpartner, SelectedKey, "key")

        If SelectedKey = 0 Or SelectedKeys.Count > 1 Then Exit Sub
        frmTauschpartner.TP = New clsTauschpartner
        frmTauschpartner.TP.Load(SelectedKey)
        ' A record whose lock flag is already set, or one that Locking(True) fails to lock, is not
        ' opened. Otherwise the lock is released with Locking(False) after the dialog closes.
        If frmTauschpartner.TP.lock = True Then
            MessageBox.Show(ml.getML("message017"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf frmTauschpartner.TP.Locking(True) = False Then
            MessageBox.Show(ml.getML("message018"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            frmTauschpartner.ShowDialog(Me)
            frmTauschpartner.TP.Locking(False)
            Database.CheckDBchangeState(True)
        End If

        frmTauschpartner.TP = Nothing
        frmTauschpartner = Nothing
    End Sub

    ''' <summary>
    ''' Same flow as Tauschpartner_New, with a limit of 2 rows and the palett create right. The new
    ''' key goes to RefreshAllGrids as the second argument.
    ''' </summary>
    Private Sub Ladungstraeger_New()
        If IsNothing(Database) = True Then Exit Sub

        ' Test for createable entities
        If Licence.Valid = False Then
            Dim SEL As String = "SELECT COUNT(*) FROM ladungstraeger"
            If Database.DBSpecial.GetDataset(SEL).Tables("table").Rows(0).Item(0) >= 2 Then
                MessageBox.Show(ml.getML("message027", CStr(2)), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If


        If DBBenutzer.key <> 0 And DBBenutzer.Rechtgruppe.rightGroupPalett.rightCreate = False Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        frmLadungstraeger.LT = New clsLadungstraeger
        frmLadungstraeger.ShowDialog(Me)
        If frmLadungstraeger.LT.key <> 0 Then
            Database.CheckDBchangeState(False)
            Me.RefreshAllGrids(0, frmLadungstraeger.LT.key, Nothing, 0)
        End If
        frmLadungstraeger.LT = Nothing
        frmLadungstraeger = Nothing
    End Sub


End Class
