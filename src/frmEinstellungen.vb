''' <summary>
''' Settings dialog that edits a working settings object, tmpEinstellungen, which is created and
''' loaded in Load and then tied to most controls by data binding, so typing or checking writes
''' straight into it. Handlers that change something outside a binding set its Changed flag. On
''' closing, the OK path calls UpdateAll only when Changed is set, while every other close goes
''' through CloseReally and may be cancelled. A borderless tab control is driven by a grid bound to
''' its own TabPages. A three-level checkbox tree built by reflection mirrors each user's rights
''' object and writes ticks back through CallByName. The flags NoCheckEvent and
''' NoSelectionChangeEvent mute the tree and list handlers while the code itself refills those
''' controls.
''' </summary>
Public Class frmEinstellungen
    ''' <summary>
    ''' Set while FillUserList rebuilds the tree, so tvBenutzer_AfterCheck neither writes the
    ''' programmatic Checked values back into the rights objects nor marks the settings as changed.
    ''' </summary>
    Private NoCheckEvent As Boolean = False

    ''' <summary>
    ''' Set during FillSetupList, so the row selections caused by binding and by the final
    ''' first-cell select neither switch tabs nor show the no-access message.
    ''' </summary>
    Private NoSelectionChangeEvent As Boolean = False

    ''' <summary>
    ''' Only the OK button sets this to True; the Exit button and a close from the window caption
    ''' leave it False, which routes FormClosing through CloseReally.
    ''' </summary>
    Private CloseWithOk As Boolean = False

    ''' <summary>
    ''' Working copy of the settings, created in Load and set to Nothing once the form really
    ''' closes; all bindings and handlers read and write this instance.
    ''' </summary>
    Public tmpEinstellungen As clsEinstellungen

#Region "treeview"
    ''' <summary>
    ''' Win32 tree-view values: TVM_SETITEM works out to &amp;H1100 + 63 = &amp;H113F, the Unicode
    ''' set-item message, which matches the Auto charset of the SendMessage declaration below.
    ''' </summary>
    Public Const TVIF_STATE As Int32 = &H8
    Public Const TVIS_STATEIMAGEMASK As Int32 = &HF000
    Public Const TV_FIRST As Int32 = &H1100
    Public Const TVM_SETITEM As Int32 = TV_FIRST + 63

    ''' <summary>
    ''' Mirrors the native TVITEM layout field for field, because SendMessage passes it by reference
    ''' to the control; reordering or removing fields would corrupt the call. Only mask, hItem,
    ''' state and stateMask are filled in here.
    ''' </summary>
    Public Structure TVITEM
        Public mask As Int32
        Public hItem As IntPtr
        Public state As Int32
        Public stateMask As Int32
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> _
        Public lpszText As String
        Public cchTextMax As Int32
        Public iImage As Int32
        Public iSelectedImage As Int32
        Public cChildren As Int32
        Public lParam As IntPtr
    End Structure

    ''' <summary>
    ''' Sets a node's state image directly, because TreeNode exposes no such property. The state
    ''' image index lives in bits 12 to 15 of the item state, so the mask &amp;HF000 limits the
    ''' change to those bits. Index 0 means no state image, which removes the checkbox from that
    ''' node while tvBenutzer.CheckBoxes stays on. The node must already be in a tree so that both
    ''' handles exist.
    ''' </summary>
    Public Sub TreeNode_SetStateImageIndex(ByVal node As TreeNode, ByVal index As Int32)
        Dim tvi As New TVITEM()
        tvi.hItem = node.Handle
        tvi.mask = TVIF_STATE
        tvi.stateMask = TVIS_STATEIMAGEMASK
        ' Example: index 0 gives state 0, and index 2 gives 2 << 12 = &H2000, which stays inside
        ' the &HF000 mask.
        tvi.state = index << 12
        SendMessage(node.TreeView.Handle, TVM_SETITEM, IntPtr.Zero, tvi)
    End Sub

    ''' <summary>
    ''' Passing lParam ByRef hands the control a pointer to the marshalled TVITEM, which is what
    ''' TVM_SETITEM expects.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "User32.dll" (ByVal hwnd As IntPtr, _
                                                               ByVal msg As Int32, _
                                                               ByVal wParam As IntPtr, _
                                                               ByRef lParam As TVITEM) _
                                                               As Int32
#End Region

    Private Sub FillSetupList()
        '+++ This Sub fills the list and set the default View
        'Controls, which are only readable for adminlogged users
        NoSelectionChangeEvent = True
        ' A fixed item size 1 pixel high with button appearance hides the tab headers, so the grid
        ' on the left becomes the only way to switch pages.
        With tabSetup
            .SuspendLayout()
            .SizeMode = TabSizeMode.Fixed
            .ItemSize = New Size(0, 1)
            .Appearance = TabAppearance.Buttons
            .ResumeLayout()
        End With
        ' Binding to the TabPages collection gives one row per page, in page order.
        ' lstEinstellungen_SelectionChanged depends on that order to map a row index to a tab
        ' index. Columns are generated from TabPage properties, so the loop below hides all of
        ' them except the icon and the caption.
        lstEinstellungen.DataSource = tabSetup.TabPages
        With lstEinstellungen
            .ColumnHeadersVisible = False
            .RowHeadersVisible = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .BackgroundColor = Color.White

            Dim i As Integer
            For i = 0 To .Columns.Count - 1
                If .Columns(i).DataPropertyName = "Text" Then
                    .Columns(i).DisplayIndex = 1
                    .Columns(i).Width = 15
                ElseIf .Columns(i).DataPropertyName = "BackgroundImage" Then
                    .Columns(i).DisplayIndex = 0
                    .Columns(i).Width = 3
                Else
                    .Columns(i).Visible = False
                End If
            Next
        End With

        ' OrElse binds more loosely than And, so this reads as "no database, or a user whose key
        ' is not 0 and who lacks setup access". A user with key 0 is never restricted here.
        If IsNothing(Database) OrElse DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupSetup.rightAccess Then
            Dim i As Integer
            Dim s() As String = {"_setupUser", "_setupUserfields", "_setupBuchung", "_setupTrash", "_setupDatabase"}
            For i = 0 To s.Length - 1
                tabSetup.TabPages(s(i)).Enabled = False
                ' The matching grid row is found by comparing its Text cell with the page caption,
                ' then greyed to show that the page is disabled.
                If lstEinstellungen.Rows.Count > 0 Then
                    Dim ii As Integer
                    For ii = 0 To lstEinstellungen.Rows.Count - 1
                        If lstEinstellungen.Rows(ii).Cells(lstEinstellungen.Columns("Text").Index).Value = tabSetup.TabPages(s(i)).Text Then
                            lstEinstellungen.Rows(ii).DefaultCellStyle.ForeColor = Color.Gray
                        End If
                    Next
                End If
            Next
        End If

        ' Tag convention: a tag starting with "DBon" and ending in "1" enables the control only
        ' while a database is open, and any other "DBon" tag enables it only while none is open.
        ' An unset Tag compares equal to "" and is skipped. Only direct children of each page are
        ' checked, not nested controls.
        For Each Tab As Object In tabSetup.TabPages
            For Each ctrl As Control In Tab.controls 'alle steuerelemente durchlaufen
                If ctrl.Tag <> "" AndAlso ctrl.Tag.ToString.StartsWith("DBon") Then
                    If ctrl.Tag.ToString.EndsWith("1") Then
                        ctrl.Enabled = Not IsNothing(Database)
                    Else
                        ctrl.Enabled = IsNothing(Database)
                    End If
                End If
            Next
        Next

        ' Tags starting with "AdminOnly" change visibility only for a user whose key is not 0: a
        ' tag ending in "1" is hidden and any other is shown. For key 0 the designer visibility is
        ' kept.
        If Not IsNothing(Database) Then
            For Each Tab As Object In tabSetup.TabPages
                For Each ctrl As Control In Tab.controls 'alle steuerelemente durchlaufen
                    If ctrl.Tag <> "" AndAlso ctrl.Tag.ToString.StartsWith("AdminOnly") Then
                        If DBBenutzer.key <> 0 Then
                            If ctrl.Tag.ToString.EndsWith("1") Then
                                ctrl.Visible = False
                            Else
                                ctrl.Visible = True
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Selecting the first cell while the flag is still set leaves the first tab page current
        ' without running the selection handler.
        lstEinstellungen.FirstDisplayedCell.Selected = True
        NoSelectionChangeEvent = False
    End Sub

    Private Sub frmEinstellungen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saving happens only on the OK path and only if something was changed; the flag is
        ' cleared after UpdateAll returns.
        If CloseWithOk Then
            If tmpEinstellungen.Changed Then
                Me.Cursor = Cursors.WaitCursor
                Call tmpEinstellungen.UpdateAll()
                tmpEinstellungen.Changed = False
                Me.Cursor = Cursors.Arrow
            End If
        Else
            ' Cancelling returns before tmpEinstellungen is cleared, so the still-open form keeps
            ' working on the same object.
            If Not CloseReally() Then
                e.Cancel = True
                Return
            End If
        End If
        tmpEinstellungen = Nothing
    End Sub

    Private Sub frmEinstellungen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The licence-clearing button appears only while a debugger is attached.
        If System.Diagnostics.Debugger.IsAttached Then
            btncleanlicence.Visible = True
        Else
            btncleanlicence.Visible = False
        End If

        Call Init.ml.Language_Set(Me)
        Call FillSetupList()

        ' The settings object must exist and be loaded before the bindings below, because each
        ' binding reads its initial value from it.
        tmpEinstellungen = New clsEinstellungen
        Call tmpEinstellungen.Load()

        ' Formatting is enabled on every binding. OnPropertyChanged writes to the settings on
        ' every control change. The two radio buttons use OnValidation instead, so they write only
        ' when the control is validated.
        cb_dbautoconnect.DataBindings.Add("Checked", tmpEinstellungen, "DBAutoconnect", True, DataSourceUpdateMode.OnPropertyChanged)

        rb_SQLite.DataBindings.Add("Checked", tmpEinstellungen, "IsDBTypeSQLite", True, DataSourceUpdateMode.OnValidation)
        rb_PostgreSQL.DataBindings.Add("Checked", tmpEinstellungen, "IsDBTypePostgreSQL", True, DataSourceUpdateMode.OnValidation)

        ' The label and the track bar share one property, so the label shows the interval as the
        ' bar moves.
        lblDBIntervallInfo.DataBindings.Add("Text", tmpEinstellungen, "DBcheckIntervall", True, DataSourceUpdateMode.OnPropertyChanged)
        tbDBIntervall.DataBindings.Add("Value", tmpEinstellungen, "DBcheckIntervall", True, DataSourceUpdateMode.OnPropertyChanged)

        cb_usercontrol.DataBindings.Add("Checked", tmpEinstellungen, "Benutzersteuerung", True, DataSourceUpdateMode.OnPropertyChanged)
        ' Sets the enabled state of the user controls from the loaded value; later changes come
        ' through Check_Adminkennwort.
        Call switch_usercontrols(tmpEinstellungen.Benutzersteuerung)

        ' The state-image call runs once on a throwaway node, which is removed before FillUserList
        ' builds the real nodes.
        Call tvBenutzer.Nodes.Add("Dummy")
        Call TreeNode_SetStateImageIndex(tvBenutzer.Nodes.Item(0), 0)
        tvBenutzer.Nodes.Clear()
        Call FillUserList("")

        tbadminpassword.DataBindings.Add("Text", tmpEinstellungen, "Adminkennwort", True, DataSourceUpdateMode.OnPropertyChanged)

        lbllicensekey.Text = GetLicenceInfo(tmpEinstellungen.Licence)

        tb_standardtbeleg.DataBindings.Add("Text", tmpEinstellungen, "standardTBeleg", True, DataSourceUpdateMode.OnPropertyChanged)
        tb_analyspath.DataBindings.Add("Text", tmpEinstellungen, "analyspath", True, DataSourceUpdateMode.OnPropertyChanged)

        ' Runs after the settings are loaded, because it reads colLanguages and Language from
        ' them.
        Call FillLanguageList()

        tb_userfield1.DataBindings.Add("Text", tmpEinstellungen, "userfield1_name", True, DataSourceUpdateMode.OnPropertyChanged)
        cb_userfield1.DataBindings.Add("Checked", tmpEinstellungen, "userfield1_active", True, DataSourceUpdateMode.OnPropertyChanged)
        tb_userfield2.DataBindings.Add("Text", tmpEinstellungen, "userfield2_name", True, DataSourceUpdateMode.OnPropertyChanged)
        cb_userfield2.DataBindings.Add("Checked", tmpEinstellungen, "userfield2_active", True, DataSourceUpdateMode.OnPropertyChanged)
        tb_userfield3.DataBindings.Add("Text", tmpEinstellungen, "userfield3_name", True, DataSourceUpdateMode.OnPropertyChanged)
        cb_userfield3.DataBindings.Add("Checked", tmpEinstellungen, "userfield3_active", True, DataSourceUpdateMode.OnPropertyChanged)

        cb_withouttime.DataBindings.Add("Checked", tmpEinstellungen, "BuchungOhneZeit", True, DataSourceUpdateMode.OnPropertyChanged)

        Call grdTrash_Fill()
    End Sub

    ''' <summary>
    ''' Refills the combo from the settings and selects the entry equal to the current language. If
    ''' several entries match, the last one stays selected; if none matches, nothing is selected.
    ''' Setting SelectedIndex fires cbLanguages_SelectedIndexChanged, which writes that same text
    ''' back to Language.
    ''' </summary>
    Private Sub FillLanguageList()
        cbLanguages.Items.Clear()
        Dim i As Integer
        For i = 0 To tmpEinstellungen.colLanguages.Count - 1
            cbLanguages.Items.Add(tmpEinstellungen.colLanguages.Item(i))
            If tmpEinstellungen.Language = tmpEinstellungen.colLanguages.Item(i) Then
                cbLanguages.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds three levels per user. The user node has the key as Name and the user name as Text.
    ''' Below it comes one node per public property of Rechtgruppe, named after that property. Below
    ''' that comes one leaf per property of that property's value, checked from its value.
    ''' tvBenutzer_AfterCheck relies on these Names to find its way back to the property. Only nodes
    ''' whose text equals UserToExpand are expanded.
    ''' </summary>
    Public Sub FillUserList(Optional ByVal UserToExpand As String = "")
        NoCheckEvent = True
        tvBenutzer.Nodes.Clear()
        ' CheckBoxes gives every node a box; the state image 0 set below removes it again from
        ' user and category nodes, leaving boxes only on the leaves.
        tvBenutzer.CheckBoxes = True
        tvBenutzer.Sort()
        For Each Benutzer As clsBenutzer In tmpEinstellungen.colBenutzer
            ' The numeric key becomes the node Name as a string, which the edit and delete
            ' handlers test with IsNumeric to tell user nodes from the rest.
            Dim AddedNode As TreeNode = tvBenutzer.Nodes.Add(Benutzer.key, Benutzer.benutzername)
            Call TreeNode_SetStateImageIndex(AddedNode, 0)
            For Each prop As Reflection.PropertyInfo In Benutzer.Rechtgruppe.GetType.GetProperties()
                Dim propname As String = prop.Name
                Dim AddedNode2 As TreeNode = AddedNode.Nodes.Add(propname, Init.ml.getML(propname))
                Call TreeNode_SetStateImageIndex(AddedNode2, 0)
                ' CallByName reads the category object from Rechtgruppe, and its own properties
                ' become the leaves.
                For Each prop2 As Reflection.PropertyInfo In CallByName(Benutzer.Rechtgruppe, propname, CallType.Get).GetType.GetProperties()
                    Dim propname2 As String = ""
                    propname2 = prop2.Name
                    Dim AddedNode3 As TreeNode = AddedNode2.Nodes.Add(propname2, Init.ml.getML(propname2))

                    ' IIf turns the property value into a plain Boolean for the checkbox; this
                    ' assignment raises AfterCheck, which NoCheckEvent suppresses.
                    AddedNode3.Checked = IIf(CallByName(CallByName(Benutzer.Rechtgruppe, propname, CallType.Get), propname2, CallType.Get), True, False)
                Next
                If Benutzer.benutzername = UserToExpand Then
                    AddedNode2.Expand()
                End If
            Next
            If Benutzer.benutzername = UserToExpand Then
                AddedNode.Expand()
            End If
        Next
        NoCheckEvent = False
    End Sub

    Private Sub btn_adduser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbtnadduser.Click
        ' The default form instance receives a fresh, empty user. Assigning Nothing afterwards
        ' disposes that instance, so the next use creates a new form.
        frmBenutzerAdd.Benutzer = New clsBenutzer
        Call frmBenutzerAdd.ShowDialog()
        frmBenutzerAdd = Nothing
    End Sub

    Private Sub btn_btnedituser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbtnedituser.Click
        If IsNothing(tvBenutzer.SelectedNode) Then Return
        ' Only user nodes carry a numeric Name; category and right nodes carry property names and
        ' are ignored.
        If Not IsNumeric(tvBenutzer.SelectedNode.Name) Then Return
        frmBenutzerAdd.Benutzer = New clsBenutzer
        For Each Benutzer As clsBenutzer In tmpEinstellungen.colBenutzer
            ' The user is matched by name, not by key. If no name matches, the dialog opens with
            ' the empty user.
            If Benutzer.benutzername = tvBenutzer.SelectedNode.Text Then
                ' A key of 0 is rewritten to -1 on the stored user itself, before the values are
                ' copied into the dialog's user.
                If Benutzer.key = 0 Then Benutzer.key = -1
                frmBenutzerAdd.Benutzer.benutzername = Benutzer.benutzername
                frmBenutzerAdd.Benutzer.kennwort = Benutzer.kennwort
                frmBenutzerAdd.Benutzer.key = Benutzer.key
                Exit For
            End If
        Next
        Call frmBenutzerAdd.ShowDialog()
        frmBenutzerAdd = Nothing
    End Sub

    ''' <summary>
    ''' Fires only for leaf nodes in practice, since the other levels have no visible box. The
    ''' grandparent is the user node and the parent is the category. Example: ticking leaf
    ''' "rightAccess" under "rightGroupSetup" for the user with key 3 sets
    ''' Rechtgruppe.rightGroupSetup.rightAccess = True on that user. Key and name must both match.
    ''' </summary>
    Private Sub tvBenutzer_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvBenutzer.AfterCheck
        If NoCheckEvent Then Return
        For Each Benutzer As clsBenutzer In tmpEinstellungen.colBenutzer
            If Benutzer.key = CDbl(CStr(e.Node.Parent.Parent.Name)) And Benutzer.benutzername = e.Node.Parent.Parent.Text Then
                CallByName(CallByName(Benutzer.Rechtgruppe, CStr(e.Node.Parent.Name), CallType.Get), CStr(e.Node.Name), CallType.Set, CBool(e.Node.Checked))
            End If
        Next
        tmpEinstellungen.Changed = True
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        CloseWithOk = True
        Me.Close()
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        CloseWithOk = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True when nothing changed. Otherwise it asks Yes/No: No returns False and keeps the
    ''' form open, while Yes lets it close without saving.
    ''' </summary>
    Private Function CloseReally() As Boolean
        If tmpEinstellungen.Changed Then
            If MessageBox.Show(Init.ml.getML("message011"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If
        Return True

    End Function

    Private Sub btn_btnkilluser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbtnkilluser.Click
        If IsNothing(tvBenutzer.SelectedNode) Then Return
        If Not IsNumeric(tvBenutzer.SelectedNode.Name) Then Return
        ' The first user with the selected name is removed. Exit For right after Remove stops the
        ' loop before the collection is enumerated again. Users with a non-zero key are also
        ' queued in colKilledBenutzer, while a key of 0 is only dropped from the list.
        For Each Benutzer As clsBenutzer In tmpEinstellungen.colBenutzer
            If Benutzer.benutzername = tvBenutzer.SelectedNode.Text Then
                If Benutzer.key <> 0 Then tmpEinstellungen.colKilledBenutzer.Add(Benutzer)
                tmpEinstellungen.colBenutzer.Remove(Benutzer)
                Exit For
            End If
        Next
        ' The tree is rebuilt from the shortened collection, so the removed user's nodes
        ' disappear.
        Call FillUserList("")
        tmpEinstellungen.Changed = True
    End Sub

    ''' <summary>
    ''' If the node is expanded when the handler runs, its whole subtree is expanded; otherwise it
    ''' is collapsed.
    ''' </summary>
    Private Sub tvBenutzer_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvBenutzer.NodeMouseDoubleClick
        If e.Node.IsExpanded Then
            e.Node.ExpandAll()
        Else
            e.Node.Collapse()
        End If
    End Sub

    Private Sub cbLanguages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLanguages.SelectedIndexChanged
        tmpEinstellungen.Language = cbLanguages.Text
    End Sub

    Private Sub btnselecttbeleg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselecttbeleg.Click
        ' Clearing FileName first makes a cancelled dialog leave an empty name, which the check
        ' below treats as no choice.
        frmMain.dlgRPRTopen.FileName = ""
        frmMain.dlgRPRTopen.Filter = "Report files (*.frx)|*.frx"
        Call frmMain.dlgRPRTopen.ShowDialog()
        Dim rprtFile As String = frmMain.dlgRPRTopen.FileName
        If rprtFile = "" Then Return
        ' Assigning the text box fires its binding, so standardTBeleg is updated at once.
        Me.tb_standardtbeleg.Text = rprtFile
    End Sub

    Private Sub lstEinstellungen_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEinstellungen.SelectionChanged
        If NoSelectionChangeEvent Then Return
        ' Row index and tab index match because the grid is bound to TabPages in page order.
        Me.tabSetup.SelectedIndex = lstEinstellungen.CurrentRow.Index
        lstEinstellungen.Focus()

        ' Unlike FillSetupList, no database means no message here, even though those pages are
        ' disabled.
        If Not IsNothing(Database) AndAlso (DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupSetup.rightAccess) AndAlso Not tabSetup.TabPages(tabSetup.SelectedIndex).Enabled Then
            MessageBox.Show(Init.ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#Region "Trash"

    ''' <summary>
    ''' Shows records flagged killed = 1 for both tables. Both grids are unbound first, so with no
    ''' open database they stay empty and the method returns. The key column is hidden but kept,
    ''' because the restore and delete buttons read it.
    ''' </summary>
    Public Sub grdTrash_Fill()
        'Clear grids...
        grdTrashLadungstraeger.DataSource = Nothing
        grdTrashTauschpartner.DataSource = Nothing
        If IsNothing(Database) Then Exit Sub


        'Declare the sql-statements...
        Dim sqlquerystringLadungstraeger As String = ""
        Dim sqlquerystringTauschpartner As String = ""


        With grdTrashLadungstraeger
            'Prepare the grid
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

            'Fill the statements...
            sqlquerystringLadungstraeger = ""

            sqlquerystringLadungstraeger = "SELECT key, kurzbez, bez1, bez2 FROM ladungstraeger WHERE killed = 1"

            'Create the sql-query...
            .DataSource = Database.DBSpecial.GetDataset(sqlquerystringLadungstraeger).Tables("table")

            .Columns(.Columns("key").Index).Visible = False
            .Columns(.Columns("kurzbez").Index).HeaderText = Init.ml.getML("grdLTColumnKurzbez")
            .Columns(.Columns("bez1").Index).HeaderText = Init.ml.getML("grdLTColumnBez1")
            .Columns(.Columns("bez2").Index).HeaderText = Init.ml.getML("grdLTColumnBez2")
        End With


        With grdTrashTauschpartner
            'Prepare the grid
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

            'Fill the statements...
            sqlquerystringTauschpartner = ""

            sqlquerystringTauschpartner = "SELECT key, kurzbez, bez1, bez2 FROM tauschpartner WHERE killed = 1"

            'Create the sql-query...
            .DataSource = Database.DBSpecial.GetDataset(sqlquerystringTauschpartner).Tables("table")

            .Columns(.Columns("key").Index).Visible = False
            .Columns(.Columns("kurzbez").Index).HeaderText = Init.ml.getML("grdTPColumnKurzbez")
            .Columns(.Columns("bez1").Index).HeaderText = Init.ml.getML("grdTPColumnBez1")
            .Columns(.Columns("bez2").Index).HeaderText = Init.ml.getML("grdTPColumnBez2")
        End With

        grd_SetColumnState(Me.grdTrashTauschpartner)
        grd_SetColumnState(Me.grdTrashLadungstraeger)
    End Sub

    Private Sub btnunTrash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnunTrash.Click
        ' Tab 0 holds the Tauschpartner grid and any other tab the Ladungstraeger grid; the table
        ' name below follows the same rule.
        Dim tmpPasseGrid As New DataGridView()

        tmpPasseGrid = IIf(tabTrash.SelectedIndex = 0, grdTrashTauschpartner, grdTrashLadungstraeger)

        ' Keys are read from the "key" column of the selected rows; an empty selection does
        ' nothing.
        Dim selectedkeys As List(Of Integer) = GetSelectedKeys(tmpPasseGrid, 0, "key")
        If selectedkeys.Count = 0 Then Return

        Dim basetype As String = IIf(tabTrash.SelectedIndex = 0, "tauschpartner", "ladungstraeger")

        ' Distinct drops repeated keys before the call, and the grids are refilled afterwards to
        ' show the new state.
        Call Database.killRecord(basetype, selectedkeys.Distinct.ToList, False)
        Call grdTrash_Fill()
    End Sub

    Private Sub btnTrashForever_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrashForever.Click
        Dim tmpPasseGrid As New DataGridView()

        tmpPasseGrid = IIf(tabTrash.SelectedIndex = 0, grdTrashTauschpartner, grdTrashLadungstraeger)
        Dim selectedkeys As List(Of Integer) = GetSelectedKeys(tmpPasseGrid, 0, "key")
        If selectedkeys.Count = 0 Then Return
        ' Each table has its own confirmation text and removal call. Answering No returns before
        ' any change, and the wait cursor covers only the removal.
        If tabTrash.SelectedIndex = 0 Then
            If MessageBox.Show(Init.ml.getML("message020"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

            Me.Cursor = Cursors.WaitCursor
            Call Database.killTauschpartner(selectedkeys.Distinct.ToList)
            Me.Cursor = Cursors.Arrow
        Else
            If MessageBox.Show(Init.ml.getML("message021"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

            Me.Cursor = Cursors.WaitCursor
            Call Database.killLadungstraeger(selectedkeys.Distinct.ToList)
            Me.Cursor = Cursors.Arrow
        End If
        Call grdTrash_Fill()
    End Sub

    ''' <summary>
    ''' A right click on a header opens the grid menu at grid coordinates. e.X is relative to the
    ''' column, so the column's left edge is added: a column starting at 120 px clicked 15 px in
    ''' opens the menu at x = 135.
    ''' </summary>
    Private Sub grdTrashLadungstraeger_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdTrashLadungstraeger.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If

    End Sub

    Private Sub grdTrashTauschpartner_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdTrashTauschpartner.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If

    End Sub
#End Region

#Region "cleanlicence"
    Private Sub btnselectlicencekey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectlicencekey.Click
        frmMain.dlgRPRTopen.FileName = ""
        frmMain.dlgRPRTopen.Filter = "Licence files (*.licpkt3)|*.licpkt3"
        Call frmMain.dlgRPRTopen.ShowDialog()
        Dim selectedFile As String = frmMain.dlgRPRTopen.FileName
        If selectedFile = "" Then Return
        ' The whole file's text is handed to the licence object, which decides validity. Only a
        ' valid licence updates the label and marks the settings changed.
        tmpEinstellungen.Licence.CodedString = IO.File.ReadAllText(selectedFile)
        MessageBox.Show(IIf(tmpEinstellungen.Licence.Valid, Init.ml.getML("message024"), Init.ml.getML("message025")), My.Application.Info.Title, MessageBoxButtons.OK, IIf(tmpEinstellungen.Licence.Valid, MessageBoxIcon.Asterisk, MessageBoxIcon.Error))
        If tmpEinstellungen.Licence.Valid Then
            lbllicensekey.Text = Allgemein.GetLicenceInfo(tmpEinstellungen.Licence)
            tmpEinstellungen.Changed = True
        End If
    End Sub

    Private Sub btncleanlicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncleanlicence.Click
        ' This button is visible only under a debugger (see Load); clearing marks the settings
        ' changed so it is saved on OK.
        tmpEinstellungen.Licence.Clean()
        lbllicensekey.Text = Allgemein.GetLicenceInfo(tmpEinstellungen.Licence)
        tmpEinstellungen.Changed = True
    End Sub
#End Region


    ''' <summary>
    ''' The two modes are opposites: with user control on, the admin password box is disabled and
    ''' masked, and the user buttons and tree are enabled; with it off, the reverse.
    ''' </summary>
    Private Sub switch_usercontrols(ByVal usercontrol_state As Boolean)
        tbadminpassword.Enabled = IIf(usercontrol_state, False, True)
        tbadminpassword.UseSystemPasswordChar = IIf(usercontrol_state, True, False)
        btnbtnadduser.Enabled = IIf(usercontrol_state, True, False)
        btnbtnkilluser.Enabled = IIf(usercontrol_state, True, False)
        btnbtnedituser.Enabled = IIf(usercontrol_state, True, False)
        tvBenutzer.Enabled = IIf(usercontrol_state, True, False)
    End Sub

    ''' <summary>
    ''' Called after mouse-up or key-up, so Checked already holds the new state. Turning user
    ''' control on needs an admin password of at least 5 characters: "abcd" (4) is rejected and the
    ''' box unchecked, which writes False back through its binding. "abcde" is accepted and shown to
    ''' the user. The early exit skips switch_usercontrols, leaving the controls as they were.
    ''' </summary>
    Private Sub Check_Adminkennwort()
        If cb_usercontrol.Checked Then
            If tmpEinstellungen.Adminkennwort.Length < 5 Then
                MessageBox.Show(Init.ml.getML("message009"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cb_usercontrol.Checked = False
                Exit Sub
            Else
                MessageBox.Show(Init.ml.getML("message028", tmpEinstellungen.Adminkennwort), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Call switch_usercontrols(cb_usercontrol.Checked)
    End Sub

    Private Sub cb_usercontrol_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cb_usercontrol.MouseUp
        Call Check_Adminkennwort()
    End Sub

    ''' <summary>
    ''' Any key released on the checkbox, not only the one that toggles it, runs the check again.
    ''' </summary>
    Private Sub cb_usercontrol_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cb_usercontrol.KeyUp
        Call Check_Adminkennwort()
    End Sub

    Private Sub btnselectanalyspath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectanalyspath.Click
        ' The dialog result is not checked. A cancelled dialog that still holds a path from an
        ' earlier pick writes that path again, and an empty path leaves the text box unchanged.
        FolderBrowserDialog1.ShowDialog()

        Dim selectedPath As String = ""
        If FolderBrowserDialog1.SelectedPath <> "" Then
            selectedPath = FolderBrowserDialog1.SelectedPath
            tb_analyspath.Text = selectedPath
        End If
    End Sub
End Class
