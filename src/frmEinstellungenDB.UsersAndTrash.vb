' Edits a settings working copy on several tabs of the database settings form: a three-level user
' tree (user, rights group, single right), the load-carrier and exchange-partner group grids, the
' trash lists of records marked killed, and the activation and fill mode of three user fields.
' Changes to users and rights go only into tmpEinstellungen and set its Changed flag, while trash
' actions and the grid-layout reset write to Database at once. FillUserList and
' tvBenutzer_AfterCheck share the NoCheckEvent flag, so rebuilding the tree never writes back into
' the users. The edit, kill and check handlers all depend on the node names FillUserList gives:
' the user key on user nodes, property names below.
Imports Palettenkonto_v3.mdlDatenbank
Imports Palettenkonto_v3.Init

Partial Public Class frmEinstellungenDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the tree from tmpEinstellungen.colBenutzer by reflection: each public property of a
    ''' user's Rechtgruppe becomes a group node, and each property of the object that group property
    ''' returns becomes a right node, ticked from its Boolean value. Only the user whose name equals
    ''' UserToExpand is opened, together with its groups; with the default empty string nothing is
    ''' opened unless a user has an empty name.
    ''' </summary>
    Sub FillUserList(Optional ByVal UserToExpand As String = "")
        ''' <summary>Laedt Benutzerliste + Rechtegruppen</summary>

        NoCheckEvent = True

        '--- Tree clearen und Parameter setzen
        tvBenutzer.Nodes.Clear()
        tvBenutzer.CheckBoxes = True
        tvBenutzer.Sort()
        '--- Benutzernamen durchlaufen
        Dim Benutzerknoten As TreeNode
        For Each Benutzer As clsBenutzer In tmpEinstellungen.colBenutzer
            Dim aktBenutzer As clsBenutzer = Benutzer
            ' The node's Name is the user key as text, for example key 7 gives the name "7". The
            ' edit and kill handlers use IsNumeric on this name to recognise a user node, and
            ' AfterCheck converts it back to find the user.
            Benutzerknoten = tvBenutzer.Nodes.Add(aktBenutzer.key, aktBenutzer.benutzername)  'fügt neuen Knoten unterhalb ein (oder den ersten Knoten, wenn vorher nix da war)

            TreeNode_SetStateImageIndex(Benutzerknoten, 0)

            For Each PropGroupname As System.Reflection.PropertyInfo In aktBenutzer.Rechtgruppe.GetType.GetProperties
                '--- Gruppennamen eintragen
                Dim Gruppenname As String = PropGroupname.Name
                Dim Gruppenknoten As TreeNode = Benutzerknoten.Nodes.Add(Gruppenname, ml.getML(Gruppenname))
                TreeNode_SetStateImageIndex(Gruppenknoten, 0)

                ' The group property is read at run time with CallByName; the object it returns
                ' must not be Nothing, since GetType is called on it to list the individual
                ' rights.
                For Each PropRights As System.Reflection.PropertyInfo In CallByName(aktBenutzer.Rechtgruppe, PropGroupname.Name, CallType.Get).GetType.GetProperties
                    '--- Rechte eintragen
                    Dim right As String = ""
                    Dim newTreeNode As TreeNode

                    right = PropRights.Name

                    newTreeNode = Gruppenknoten.Nodes.Add(right, ml.getML(right))
                    ' Two nested CallByName reads fetch the right's value from the group object;
                    ' the IIf only yields the same Boolean again.
                    newTreeNode.Checked = CBool(IIf(CBool(CallByName(CallByName(aktBenutzer.Rechtgruppe, Gruppenname, CallType.Get), right, CallType.Get)), True, False))
                Next

                If aktBenutzer.benutzername = UserToExpand Then Gruppenknoten.Expand()


            Next

            If aktBenutzer.benutzername = UserToExpand Then Benutzerknoten.Expand()
        Next

        NoCheckEvent = False
    End Sub

    Private Sub btn_adduser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbtnadduser.Click

        ' The dialog receives a brand-new user object, so it starts empty.
        frmBenutzerAdd.Benutzer = New clsBenutzer

        frmBenutzerAdd.ShowDialog()

        frmBenutzerAdd = Nothing
    End Sub

    Private Sub btn_btnedituser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbtnedituser.Click
        If IsNothing(tvBenutzer.SelectedNode) Then Exit Sub

        ' Group and right nodes are named after properties, and such names never start with a
        ' digit, so only user nodes pass this test.
        If IsNumeric(tvBenutzer.SelectedNode.Name) = False Then Exit Sub


        frmBenutzerAdd.Benutzer = New clsBenutzer

        '--- ausgewählten Benutzernamen und Kennwort an neue Form übergeben
        For Each Benutzer As clsBenutzer In tmpEinstellungen.colBenutzer
            ' The user is found by the node's display text, that is by name and not by key; the
            ' first user with that name is taken.
            If Benutzer.benutzername = tvBenutzer.SelectedNode.Text Then

                ' A key of 0 is changed to -1 on the stored user itself, not only on the copy
                ' passed to the dialog.
                If Benutzer.key = 0 Then Benutzer.key = -1
                ' Only name, password and key are handed over; the rights stay in the user held by
                ' tmpEinstellungen.
                frmBenutzerAdd.Benutzer.benutzername = Benutzer.benutzername
                frmBenutzerAdd.Benutzer.kennwort = Benutzer.kennwort
                frmBenutzerAdd.Benutzer.key = Benutzer.key
                Exit For
            End If
        Next

        frmBenutzerAdd.ShowDialog()

        frmBenutzerAdd = Nothing
    End Sub

    Private Sub tvBenutzer_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvBenutzer.AfterCheck
        ' Only a right node, on the third level, carries a right; a tick on a user or group node
        ' changes nothing.
        If NoCheckEvent = True OrElse e.Node.Level <> 2 Then Exit Sub

        For Each Benutzer As clsBenutzer In tmpEinstellungen.colBenutzer

            ' A user must match both the key, read back from the user node's Name, and the name.
            ' The loop does not stop at the first hit, so every user matching both gets the
            ' change.
            If Benutzer.key = CDbl(e.Node.Parent.Parent.Name) And Benutzer.benutzername = e.Node.Parent.Parent.Text Then
                ' Writes the tick into the property named like the right node on the object named
                ' like the group node, e.g. right node R under group node G sets Rechtgruppe.G.R
                ' to Checked.
                CallByName(CallByName(Benutzer.Rechtgruppe, e.Node.Parent.Name, CallType.Get), e.Node.Name, CallType.Set, CBool(e.Node.Checked))
            End If
        Next

        ' Changed is set even if no user matched the node.
        tmpEinstellungen.Changed = True
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' Records which button closed the form before Close runs.
        Me.CloseWithOk = True
        Me.Close()
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.CloseWithOk = False
        Me.Close()
    End Sub

    Private Sub btn_btnkilluser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbtnkilluser.Click
        If IsNothing(tvBenutzer.SelectedNode) Then Exit Sub

        If IsNumeric(tvBenutzer.SelectedNode.Name) = False Then Exit Sub

        For Each Benutzer As clsBenutzer In tmpEinstellungen.colBenutzer

            ' As in the edit handler, the user is matched by name only.
            If Benutzer.benutzername = tvBenutzer.SelectedNode.Text Then

                '--- Wenn der Benutzer in der DB existiert, diese Benutzerinfor killen. Nicht in der Datenbank existierende Benutzer wirds nach der Bestätigung auf Speichern nicht mehr geben.
                If Benutzer.key <> 0 Then tmpEinstellungen.colKilledBenutzer.Add(Benutzer)

                ' Leaving the loop right after Remove avoids going on with an enumeration over a
                ' collection that has just changed.
                tmpEinstellungen.colBenutzer.Remove(Benutzer)

                Exit For
            End If
        Next

        ' Called without a name, so the rebuilt tree comes up fully collapsed.
        FillUserList()

        tmpEinstellungen.Changed = True
    End Sub

    Private Sub tvBenutzer_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvBenutzer.NodeMouseDoubleClick
        ' An expanded node opens its whole subtree; any other node is collapsed.
        If e.Node.IsExpanded Then
            e.Node.ExpandAll()
        Else
            e.Node.Collapse()
        End If
    End Sub

    ''' <summary>
    ''' Binds both group grids to the Groupelements of tmpEinstellungen through new binding sources
    ''' kept in LTbindingSource and TPbindingSource. Both grids are cleared first, so without a
    ''' database they stay empty. The bound data must offer a "name" column, or the header lookup
    ''' fails.
    ''' </summary>
    Private Sub grdGroups_Fill()
        '--- Clear
        grdGroupTP.DataSource = Nothing
        grdGroupLT.DataSource = Nothing

        If IsNothing(Database) Then Exit Sub

        With grdGroupLT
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

            LTbindingSource = New BindingSource
            LTbindingSource.DataSource = tmpEinstellungen.LTGruppen.Groupelements

            .DataSource = LTbindingSource

            .Columns((.Columns("name").Index)).HeaderText = ml.getML("grdGroupnameLTColumnName")

        End With

        With grdGroupTP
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

            TPbindingSource = New BindingSource
            TPbindingSource.DataSource = tmpEinstellungen.TPGruppen.Groupelements

            .DataSource = TPbindingSource

            .Columns((.Columns("name").Index)).HeaderText = ml.getML("grdGroupnameTPColumnName")

        End With

        '--- Spaltenanstand und Reihenfolge wieder herstellen
        grd_SetColumnState(grdGroupLT)
        grd_SetColumnState(grdGroupTP)
    End Sub

    ''' <summary>
    ''' Loads the records marked killed = 1 from ladungstraeger and tauschpartner into the two trash
    ''' grids. MultiSelect is on so several records can be restored or deleted in one action. The
    ''' key column is loaded without a header text because the buttons read the keys from it.
    ''' </summary>
    Private Sub grdTrash_Fill()
        '--- Clear
        grdTrashLadungstraeger.DataSource = Nothing
        grdTrashTauschpartner.DataSource = Nothing

        If IsNothing(Database) Then Exit Sub

        '--- Ladungsträger
        With grdTrashLadungstraeger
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

            Dim LTqs As String = ""
            LTqs = "SELECT key, kurzbez, bez1, bez2 FROM ladungstraeger WHERE killed = 1"

            ' The query result is taken from the dataset's table named "table"; the columns named
            ' below must be in the SELECT.
            .DataSource = Database.DBSpecial.GetDataset(LTqs).Tables("table")

            .Columns((.Columns("kurzbez").Index)).HeaderText = ml.getML("grdLTColumnKurzbez")
            .Columns((.Columns("bez1").Index)).HeaderText = ml.getML("grdLTColumnBez1")
            .Columns((.Columns("bez2").Index)).HeaderText = ml.getML("grdLTColumnBez2")
        End With

        '--- Tauschpartner
        With grdTrashTauschpartner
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

            Dim TPqs As String = ""
            TPqs = "SELECT key, kurzbez, bez1, bez2 FROM tauschpartner WHERE killed = 1"

            .DataSource = Database.DBSpecial.GetDataset(TPqs).Tables("table")

            .Columns((.Columns("kurzbez").Index)).HeaderText = ml.getML("grdTPColumnKurzbez")
            .Columns((.Columns("bez1").Index)).HeaderText = ml.getML("grdTPColumnBez1")
            .Columns((.Columns("bez2").Index)).HeaderText = ml.getML("grdTPColumnBez2")
        End With


        '--- Spaltenanstand und Reihenfolge wieder herstellen
        grd_SetColumnState(grdTrashTauschpartner)
        grd_SetColumnState(grdTrashLadungstraeger)
    End Sub

    Private Sub btnunTrash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnunTrash.Click
        Dim grd As New DataGridView
        ' Tab index 0 is the exchange-partner page and any other index the load-carrier page; the
        ' table name below must follow the same mapping.
        grd = IIf(tabTrash.SelectedIndex = 0, grdTrashTauschpartner, grdTrashLadungstraeger)

        Dim selKeys As List(Of Integer) = GetSelectedKeys(grd, 0, "key")
        ' With nothing selected nothing happens.
        If selKeys.Count = 0 Then Exit Sub

        Dim tablename As String
        tablename = IIf(tabTrash.SelectedIndex = 0, "tauschpartner", "ladungstraeger")

        ' Distinct drops duplicate keys before the call.
        Database.killRecord(tablename, selKeys.Distinct.ToList, False)

        ' Re-querying both trash grids shows the database state after the call.
        grdTrash_Fill()

    End Sub

    Private Sub btnTrashForever_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrashForever.Click
        Dim grd As New DataGridView
        grd = IIf(tabTrash.SelectedIndex = 0, grdTrashTauschpartner, grdTrashLadungstraeger)

        Dim selKeys As List(Of Integer) = GetSelectedKeys(grd, 0, "key")
        If selKeys.Count = 0 Then Exit Sub

        ' Each table has its own confirmation, and answering No leaves the database untouched.
        If tabTrash.SelectedIndex = 0 Then
            If MessageBox.Show(ml.getML("message020"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            Database.killTauschpartner(selKeys.Distinct.ToList)
            Me.Cursor = Cursors.Arrow
        Else
            If MessageBox.Show(ml.getML("message021"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            Database.killLadungstraeger(selKeys.Distinct.ToList)
            Me.Cursor = Cursors.Arrow
        End If

        ' Runs after either deletion, once the records themselves are gone.
        clsGrouprelationBase.CleanGarbageInDB()

        grdTrash_Fill()
    End Sub

    Private Sub grdTrashLadungstraeger_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdTrashLadungstraeger.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The column's display rectangle gives the header cell's origin in the grid, and the
            ' event's X and Y are relative to that cell, so their sum places the menu at the mouse
            ' in grid coordinates. The call is late bound, since sender is typed Object.
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

    Private Sub grdTrashTauschpartner_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdTrashTauschpartner.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

    ''' <summary>
    ''' With user control on, the admin password box is locked and masked while the user buttons and
    ''' the tree are enabled; with it off, the reverse.
    ''' </summary>
    Private Sub switch_usercontrols(ByVal usercontrol_state As Boolean)
        tbadminpassword.Enabled = IIf(usercontrol_state = True, False, True)
        tbadminpassword.UseSystemPasswordChar = IIf(usercontrol_state = True, True, False)
        btnbtnadduser.Enabled = IIf(usercontrol_state = True, True, False)
        btnbtnkilluser.Enabled = IIf(usercontrol_state = True, True, False)
        btnbtnedituser.Enabled = IIf(usercontrol_state = True, True, False)
        tvBenutzer.Enabled = IIf(usercontrol_state = True, True, False)
    End Sub

    ''' <summary>
    ''' Turning user control on needs an admin password of at least five characters, e.g. a
    ''' four-character password is refused and the box is unticked again. After a refusal the method
    ''' returns before switch_usercontrols, so the controls keep their previous state. On success
    ''' the password is shown in a message; unticking skips both checks.
    ''' </summary>
    Private Sub Check_Adminkennwort()
        If cb_usercontrol.Checked = True Then
            If tmpEinstellungen.Adminkennwort.Length < 5 Then
                MessageBox.Show(ml.getML("message009"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cb_usercontrol.Checked = False
                Exit Sub
            End If

            MessageBox.Show(ml.getML("message028", tmpEinstellungen.Adminkennwort), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        switch_usercontrols(cb_usercontrol.Checked)
    End Sub

    ''' <summary>
    ''' The check hangs on MouseUp and KeyUp, not on a checked event, so unticking the box from code
    ''' does not run it again. KeyUp fires on every released key while the box has focus, so the
    ''' check repeats then.
    ''' </summary>
    Private Sub cb_usercontrol_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cb_usercontrol.MouseUp
        Check_Adminkennwort()
    End Sub

    Private Sub cb_usercontrol_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cb_usercontrol.KeyUp
        Check_Adminkennwort()
    End Sub

    Private Sub btn_resetgrids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnresetgrids.Click
        ' Deletes this user's saved grid layouts from the system table: the pattern matches keys
        ' starting with grd and ending in benutzerkey_ plus the key, e.g. ending in benutzerkey_7
        ' for key 7. In LIKE, _ also matches any single character.
        Database.DBSpecial.ExecuteNonQuery("DELETE FROM system WHERE key LIKE 'grd%benutzerkey_" & DBBenutzer.key & "'", -1, False, False)
        frmMain.RefreshAllGrids(0, 0, Nothing, 0)

        MessageBox.Show(ml.getML("message031"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnunlocknextnum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnunlocknextnum.Click
        ' The No button is the default, so pressing Enter does not unlock.
        Dim Eingabe As Windows.Forms.DialogResult = MessageBox.Show(ml.getML("message032"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Eingabe = Windows.Forms.DialogResult.Yes Then
            btnunlocknextnum.Visible = False
            tb_nextnum.Enabled = True

            tmpEinstellungen.UnlockAutonumberNextNum()
        End If
    End Sub

    ''' <summary>
    ''' UserfieldNo counts from 1 while tab pages count from 0. Only the page's direct child
    ''' controls are visited, selected by a Tag containing ControlUserfield plus the number. Since
    ''' the sub-control tags also contain that text, they pass the first test and are then handed to
    ''' SwitchSubControls, which also takes the radio buttons into account.
    ''' </summary>
    Private Sub SwitchUserfieldControls(ByVal UserfieldNo As Integer, ByVal ControlEnabled As Boolean)
        For Each ctrl As Control In TabUserfields.TabPages(UserfieldNo - 1).Controls
            If IsNothing(ctrl.Tag) Then Continue For
            If ctrl.Tag.ToString.Contains("ControlUserfield" & UserfieldNo) Then
                If ctrl.Tag.ToString.Contains("AutoFillSubControlUserfield" & UserfieldNo) Or ctrl.Tag.ToString.Contains("FillFromUserlistSubControlUserfield" & UserfieldNo) Then
                    SwitchSubControls(UserfieldNo)
                Else
                    ctrl.Enabled = ControlEnabled
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The radio buttons and the activation box are looked up by name among the page's direct
    ''' controls and must exist there, or reading Checked fails. Both flags start False and become
    ''' True only for the checked radio button; an unticked activation box forces both back to
    ''' False. Example: field 2 active with the autofill option chosen enables its autofill
    ''' sub-controls and disables the user-list ones.
    ''' </summary>
    Private Sub SwitchSubControls(ByVal UserfieldNo As Integer)
        Dim Enabled_Autofill As Boolean
        Dim Enabled_FillfromUserlist As Boolean
        Dim CheckedActivation As Windows.Forms.CheckBox
        Dim ParentTabPage As TabPage = TabUserfields.TabPages(UserfieldNo - 1)

        Dim rb_AutoFill As RadioButton = ParentTabPage.Controls.Item("rb_autofillUserfield_" & UserfieldNo)
        If rb_AutoFill.Checked Then
            Enabled_Autofill = IIf(rb_AutoFill.Checked = True, True, False)
        End If
        Dim rb_FillfromUserlist As RadioButton = ParentTabPage.Controls.Item("rb_fillfromuserlistUserfield_" & UserfieldNo)
        If rb_FillfromUserlist.Checked Then
            Enabled_FillfromUserlist = IIf(rb_FillfromUserlist.Checked = True, True, False)
        End If

        CheckedActivation = ParentTabPage.Controls.Item("cb_ActivateUserfield" & UserfieldNo)
        If CheckedActivation.Checked = False Then
            Enabled_Autofill = False
            Enabled_FillfromUserlist = False
        End If

        For Each ctrl As Control In ParentTabPage.Controls
            If IsNothing(ctrl.Tag) Then Continue For
            If ctrl.Tag.ToString.Contains("AutoFillSubControlUserfield" & UserfieldNo) Then ctrl.Enabled = Enabled_Autofill
            If ctrl.Tag.ToString.Contains("FillFromUserlistSubControlUserfield" & UserfieldNo) Then ctrl.Enabled = Enabled_FillfromUserlist
        Next
    End Sub

    Private Sub cb_ActivateUserfield1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_ActivateUserfield1.CheckStateChanged
        ' CBool of CheckState gives False only for Unchecked (0), while Checked (1) and
        ' Indeterminate (2) both give True. Field 1 reacts to CheckStateChanged, fields 2 and 3 to
        ' CheckedChanged.
        SwitchUserfieldControls(1, CBool(cb_ActivateUserfield1.CheckState))
    End Sub

    Private Sub cb_ActivateUserfield2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_ActivateUserfield2.CheckedChanged
        SwitchUserfieldControls(2, CBool(cb_ActivateUserfield2.CheckState))
    End Sub

    Private Sub cb_ActivateUserfield3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_ActivateUserfield3.CheckedChanged
        SwitchUserfieldControls(3, CBool(cb_ActivateUserfield3.CheckState))
    End Sub

    Private Sub rb_noautofillUserfield_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_noautofillUserfield_1.Validating
        Dim rb As RadioButton = sender
        ' The fill type is written into the settings' default indexed property for field 1, only
        ' when this radio button is checked. Validating runs when focus leaves the button, so a
        ' choice takes effect only then.
        If rb.Checked Then tmpEinstellungen(1) = clsEinstellungenDB.UserfieldFillTypes.NoAutoFill
    End Sub

    Private Sub rb_autofillUserfield_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_autofillUserfield_1.Validating
        Dim rb As RadioButton = sender
        If rb.Checked Then tmpEinstellungen(1) = clsEinstellungenDB.UserfieldFillTypes.AutoFill
    End Sub

    Private Sub rb_fillfromuserlistUserfield_1_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_fillfromuserlistUserfield_1.Validating
        Dim rb As RadioButton = sender
        If rb.Checked Then tmpEinstellungen(1) = clsEinstellungenDB.UserfieldFillTypes.Userlist
    End Sub

    Private Sub rb_noautofillUserfield_2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_noautofillUserfield_2.Validating
        Dim rb As RadioButton = sender
        If rb.Checked Then tmpEinstellungen(2) = clsEinstellungenDB.UserfieldFillTypes.NoAutoFill
    End Sub

    Private Sub rb_autofillUserfield_2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_autofillUserfield_2.Validating
        Dim rb As RadioButton = sender
        If rb.Checked Then tmpEinstellungen(2) = clsEinstellungenDB.UserfieldFillTypes.AutoFill
    End Sub

    Private Sub rb_fillfromuserlistUserfield_2_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_fillfromuserlistUserfield_2.Validating
        Dim rb As RadioButton = sender
        If rb.Checked Then tmpEinstellungen(2) = clsEinstellungenDB.UserfieldFillTypes.Userlist
    End Sub

    ''' <summary>
    ''' Same rule as the handlers above, for the no-autofill choice of field 3.
    ''' </summary>
    Private Sub rb_noautofillUserfield_3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_noautofillUserfield_3.Validating
        Dim rb As RadioButton = sender
        If rb.Checked Then tmpEinstellungen(3) = clsEinstellungenDB.UserfieldFillTypes.NoAutoFill
    End Sub

End Class
