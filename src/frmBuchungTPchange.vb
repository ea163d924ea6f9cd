''' <summary>
''' A dialog that lets the user pick a replacement record from table tauschpartner, leaving out the
''' two keys the caller sets through TPKey_forbidden_1 and TPKey_forbidden_2. On Load it translates
''' the form, fills the group combo from TPGruppen and fills the grid. After that, the text filter,
''' status checkbox and group combo each rebuild the grid query. The user confirms with the OK
''' button or a double-click on a data row, which stores the selected key in TPKey and sets
''' DialogResult to OK. Cancelling stores 0 in TPKey, so callers should set the excluded keys and
''' TPGruppen before showing the form.
''' </summary>
Public Class frmBuchungTPchange

    ' internal owner
    Private _itpnumber As Integer          ' tp-number to exchange
    ''' <summary>
    ''' Only Load reads this, passing it into the translated window title.
    ''' </summary>
    Private Property itpnumber() As Integer
        Get
            Return _itpnumber
        End Get
        Set(ByVal value As Integer)
            _itpnumber = value
        End Set
    End Property

    ''' <summary>
    ''' in/out: key of TP to which should changed or to change
    ''' </summary>
    Private _lTPKey_changeto_result As Long
    ''' <summary>
    ''' Holds the caller's value until the dialog ends, then the chosen key, or 0 after cancel or
    ''' when no row is selected.
    ''' </summary>
    Private Property lTPKey_changeto_result() As Long
        Get
            Return _lTPKey_changeto_result
        End Get
        Set(ByVal value As Long)
            _lTPKey_changeto_result = value
        End Set
    End Property

    Private _lTPKey_forbidden_1 As Long
    Private Property lTPKey_forbidden_1() As Long
        Get
            Return _lTPKey_forbidden_1
        End Get
        Set(ByVal value As Long)
            _lTPKey_forbidden_1 = value
        End Set
    End Property

    Private _lTPKey_forbidden_2 As Long
    Private Property lTPKey_forbidden_2() As Long
        Get
            Return _lTPKey_forbidden_2
        End Get
        Set(ByVal value As Long)
            _lTPKey_forbidden_2 = value
        End Set
    End Property

    ''' <summary>
    ''' Load hands this to Fill_GroupCombo, so it must be assigned before the form is shown.
    ''' </summary>
    Friend TPGruppen As clsGruppeBase

    Public Property TPKey_forbidden_2() As Long
        Get
            Return lTPKey_forbidden_2
        End Get
        Set(ByVal value As Long)
            lTPKey_forbidden_2 = value
        End Set
    End Property

    ''' <summary>
    ''' tp_keysGet reads these exclusion keys on every refill, so a change after Load only shows at
    ''' the next refill.
    ''' </summary>
    Public Property TPKey_forbidden_1() As Long
        Get
            Return lTPKey_forbidden_1
        End Get
        Set(ByVal value As Long)
            lTPKey_forbidden_1 = value
        End Set
    End Property

    ''' <summary>
    ''' Works as both input and output: read it after the dialog closes and pair it with
    ''' DialogResult, because only a confirmed selection sets OK.
    ''' </summary>
    Public Property TPKey() As Long
        Get
            TPKey = lTPKey_changeto_result
        End Get
        Set(ByVal value As Long)
            lTPKey_changeto_result = value
        End Set
    End Property

    Public Property tpnumber() As Integer
        Get
            tpnumber = itpnumber
        End Get
        Set(ByVal value As Integer)
            itpnumber = value
        End Set
    End Property

    ''' <summary>
    ''' grid filling
    ''' </summary>
    ''' <remarks>sets own datasource, headers and row colours</remarks>
    Private Sub grdBuchungTP_Fill(Optional ByVal CurrentKey As Integer = 0)

        If IsNothing(grdBuchungTP) Then Exit Sub

        ' The grid is cleared before the database check, so without a database it stays empty
        ' instead of showing stale rows.
        grdBuchungTP.DataSource = Nothing

        If IsNothing(mdlDatenbank.Database) Then Exit Sub

        ' set layout
        With grdBuchungTP
            ' Read-only cells, full-row selection and no multiselect mean SelectedRows holds at
            ' most one row, which NewTPSelected relies on.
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
        End With

        ' This returns a complete SELECT that is nested as an IN subquery, not a comma list of
        ' keys.
        Dim sTPkeys As String = tp_keysGet()


        ' set dataset
        Dim strselect As String = "SELECT key, kurzbez, bez1, bez2, inaktiv, text_info, lock FROM tauschpartner WHERE key IN (" & sTPkeys & ") " & " ORDER BY kurzbez ASC"

        ' The header and colour code below looks columns up by name, so the select list must keep
        ' key, kurzbez, bez1, bez2, inaktiv, text_info and lock.
        grdBuchungTP.DataSource = mdlDatenbank.Database.DBSpecial.GetDataset(strselect).Tables("table")

        ' set sexy headers
        grdBuchungTP.Columns(grdBuchungTP.Columns("kurzbez").Index).HeaderText = ml.getML("grdTPColumnKurzbez")
        grdBuchungTP.Columns(grdBuchungTP.Columns("bez1").Index).HeaderText = ml.getML("grdTPColumnBez1")
        grdBuchungTP.Columns(grdBuchungTP.Columns("bez2").Index).HeaderText = ml.getML("grdTPColumnBez2")
        grdBuchungTP.Columns(grdBuchungTP.Columns("text_info").Index).HeaderText = ml.getML("grdTPColumnInfo")
        grdBuchungTP.Columns(grdBuchungTP.Columns("inaktiv").Index).HeaderText = ml.getML("grdTPColumnInactive")
        grdBuchungTP.Columns(grdBuchungTP.Columns("lock").Index).HeaderText = ml.getML("grdTPColumnLock")

        'set row-colours
        With grdBuchungTP
            If .Rows.Count > 0 Then
                ' Both styles can apply to one row: a row whose key equals mainkey and has inaktiv
                ' = 1 gets a yellow background and gray text.
                For i As Integer = 0 To .Rows.Count - 1
                    'mainkey (colour yellow)
                    If .Rows(i).Cells(.Columns("key").Index).Value = mdlDatenbank.Database.mainkey Then
                        .Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.Yellow
                    End If
                    ' inactive (colour gray)
                    If .Rows(i).Cells(.Columns("inaktiv").Index).Value = 1 Then
                        .Rows(i).DefaultCellStyle.ForeColor = System.Drawing.Color.Gray
                    End If
                Next
            End If
        End With

        ' set column state
        Allgemein.grd_SetColumnState(grdBuchungTP)
    End Sub
    ''' <summary>
    ''' subquery selecting the valid TP-keys
    ''' </summary>
    Private Function tp_keysGet() As String
        Dim strout As String = ""

        ' set  active/inactive - TPs
        strout = "SELECT key FROM tauschpartner WHERE killed = 0"
        ' This is a three-state filter. Indeterminate adds no clause and shows both states,
        ' Checked adds inaktiv = 0 and Unchecked adds inaktiv = 1.
        If Not cb_tpstatus.CheckState = CheckState.Indeterminate Then
            strout &= " AND inaktiv = " & IIf(cb_tpstatus.Checked, 0, 1)
        End If

        ' seach filter
        Dim str_tbfiltertp As String = tbFilterTP.Text
        If Trim(str_tbfiltertp) <> "" Then
            ' Single quotes are doubled so the text stays inside the SQL literal, e.g. O'Neil
            ' becomes O''Neil. The match is a substring anywhere in kurzbez, and blank input adds
            ' nothing.
            strout &= " AND kurzbez LIKE '%" & Replace(Trim(str_tbfiltertp), "'", "''") & "%' "
        End If

        ' apply group/cb_groupTP
        If Not IsNothing(cb_groupTP.SelectedItem) Then
            ' A group key of 0 means no group restriction; any other key limits results to members
            ' listed in grouprelations with type 'tp'.
            If cb_groupTP.SelectedItem.key <> 0 Then
                strout &= " AND key IN (SELECT type_key as key FROM grouprelations WHERE type = 'tp' AND group_key = " & cb_groupTP.SelectedItem.key & ")"
            End If
        End If

        ' apply forbidden tp-keys
        strout &= " AND key <> " & lTPKey_forbidden_1 & " AND key <> " & lTPKey_forbidden_2


        ' The two exclusion clauses are always appended, e.g. keys 12 and 15 end the query with
        ' "AND key <> 12 AND key <> 15".
        Return strout

    End Function
    Private Sub grdBuchungTP_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdBuchungTP.ColumnHeaderMouseClick
        ' call context menu strip    
        If e.Button = Windows.Forms.MouseButtons.Right Then 'popup menu on rightclick
            ' The menu position is the click offset inside the header plus the column's displayed
            ' origin, giving coordinates relative to the grid.
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub
    Private Sub frmBuchungTPchange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' translation
        ml.Language_Set(Me)

        ' group fill
        Fill_GroupCombo(cb_groupTP, TPGruppen, AddressOf cb_groupTP_SelectedIndexChanged)

        ' data grid
        grdBuchungTP_Fill()

        ' form Titletext
        Me.Text = ml.getML("frmBuchungTPchange", Me.itpnumber)

    End Sub
    ''' <summary>
    ''' Every keystroke re-runs the database query and rebuilds the grid.
    ''' </summary>
    Private Sub tbFilterTP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFilterTP.TextChanged
        grdBuchungTP_Fill()
    End Sub
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' set result
        NewTPSelected()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Cancel reports 0 and closes without setting DialogResult to OK.
        lTPKey_changeto_result = 0
        Close()
    End Sub

    Private Sub cb_tpstatus_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_tpstatus.CheckStateChanged
        ' The Created check skips refills triggered while the form is still being built; Load
        ' performs the first fill.
        If Me.Created Then
            grdBuchungTP_Fill()
        End If
    End Sub

    Private Sub grdBuchungTP_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdBuchungTP.CellDoubleClick
        ' set result
        If e.RowIndex >= 0 Then
            NewTPSelected()
        End If
    End Sub
    ''' <summary>
    ''' set new TP and quits form
    ''' </summary>
    Private Sub NewTPSelected()

        ' set result
        If grdBuchungTP.SelectedRows.Count > 0 Then
            ' DialogResult OK is set only here, so with no row selected the form closes with a
            ' result of 0 and no OK.
            lTPKey_changeto_result = grdBuchungTP.SelectedRows(0).Cells(grdBuchungTP.Columns("key").Index).Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            lTPKey_changeto_result = 0
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid so the group subquery matches the new selection.
    ''' </summary>
    Private Sub cb_groupTP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_groupTP.SelectedIndexChanged
        grdBuchungTP_Fill()
    End Sub

End Class
