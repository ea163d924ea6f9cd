' Keeps a database settings form tied to a working copy, tmpEinstellungen, which Load creates,
' fills from storage and then binds to the controls, so each edit lands in that copy at once. Load
' also shows or hides admin-only controls, fills the trash, autonumber, double-check and group
' lists, and checks the radio buttons of the three user fields by their saved fill types.
' FormClosing either writes the copy and the changed group assignments back, or asks before
' dropping changes, and then releases the copy. Fill_cb_numfield must run before the combo box's
' SelectedItem binding is added, because the binding needs the matching item to be in the list.
Partial Public Class frmEinstellungenDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a TVITEM for the node's handle and sends it with TVM_SETITEM to the owning tree view,
    ''' changing only the state image bits.
    ''' </summary>
    Public Sub TreeNode_SetStateImageIndex(ByVal node As TreeNode, ByVal index As Integer)
        Dim tvi As New TVITEM()
        tvi.hItem = node.Handle
        tvi.mask = TVIF_STATE
        tvi.stateMask = TVIS_STATEIMAGEMASK
        ' The state image index sits in bits 12 to 15 of the item state, so index 2 becomes
        ' &H2000. TVIF_STATE marks only the state field as valid.
        tvi.state = index << 12
        SendMessage(node.TreeView.Handle, TVM_SETITEM, IntPtr.Zero, tvi)
    End Sub

    Private Sub frmEinstellungenDB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Abspeichern
        If closeWithOK Then
            If tmpEinstellungen.changed Then
                'Veränderungen sichern
                Me.Cursor = Cursors.WaitCursor
                tmpEinstellungen.UpdateAll()
                tmpEinstellungen.changed = False
                'Save GruppenZuordnungen
                If (Not SaveGruppenzuordnungen(grdGroupTP) And Not SaveGruppenzuordnungen(grdGroupLT)) Then clsGrouprelationBase.CleanGarbageInDB()
                Me.Cursor = Cursors.Arrow
            End If
        Else
            If tmpEinstellungen.changed Then
                'Veränderungen verwerfen
                If Not RealyLooseChanges() Then e.Cancel = True : Exit Sub
            End If
        End If
        ' Reached on every close that is not cancelled, so a later Load always starts from a fresh
        ' copy.
        tmpEinstellungen = Nothing
    End Sub

    ''' <summary>
    ''' Returns True as soon as any row in the grid had a changed tag and was written; rows with no
    ''' Tag are skipped. The Tag members are late-bound.
    ''' </summary>
    Private Function SaveGruppenzuordnungen(ByVal DataGrid As DataGridView) As Boolean
        Dim retval As Boolean = False
        Dim row As DataGridViewRow
        For Each row In DataGrid.Rows
            If Not IsNothing(row.Tag) AndAlso row.Tag.colInKeyHasChanged = True Then
                ' A GroupKey of 0 takes the key of the row's bound item before the write.
                If row.Tag.GroupKey = 0 Then row.Tag.groupkey = row.DataBoundItem.key.ToString
                row.Tag.writetodb()
                retval = True
            End If
        Next
        Return retval
    End Function

    Private Sub frmEinstellungenDB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ml.Language_Set(Me)
        'Init Setup-Treeview
        SetupListFromTabControl1.Init(tabSetup)
        'Eig Control Visibility nach Benutzerrolle
        Dim i As Integer
        Dim DBtab As Object
        For i = 0 To tabSetup.TabCount - 1
            DBtab = tabSetup.TabPages(i)
            For Each c As Control In DBtab.controls
                ' A Tag of Nothing compares equal to "" in VB, so untagged controls are skipped.
                ' Only direct children of each tab page are checked. When DBBenutzer.key is 0,
                ' visibility is left as designed. Otherwise "AdminOnly…1" hides a control and any
                ' other AdminOnly tag shows it.
                If c.Tag <> "" AndAlso c.Tag.ToString.StartsWith("AdminOnly") AndAlso DBBenutzer.key <> 0 Then
                    If c.Tag.ToString.EndsWith("1") Then
                        c.Visible = False
                    Else
                        c.Visible = True
                    End If
                End If
            Next
        Next

        'Init TrashList
        Dim MyImageList As New ImageList(New System.ComponentModel.Container)
        ' Images are added under names that the trash tab pages then pick by ImageKey.
        With MyImageList
            .Images.Add("building", My.Resources.building)
            .Images.Add("wooden_box", My.Resources.wooden_box)
            .ColorDepth = ColorDepth.Depth32Bit
            .ImageSize = New Size(16, 16)
            .TransparentColor = Color.Transparent
        End With
        tabTrash.ImageList = MyImageList
        tabTrash.TabPages("_palett").ImageKey = "wooden_box"
        tabTrash.TabPages("_tauschpartner").ImageKey = "building"

        'Init tmp Einstellungsklasse
        tmpEinstellungen = New clsEinstellungenDB
        ' Must come before any binding below, which reads its values from this object.
        tmpEinstellungen.load()

        'Init te & tb Fields
        lblDBIntervallInfo.DataBindings.Add("Text", tmpEinstellungen, "DBcheckIntervall", True, DataSourceUpdateMode.OnPropertyChanged)
        tbDBIntervall.DataBindings.Add("Value", tmpEinstellungen, "DBcheckIntervall", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        'Init tvbenutzer
        cb_usercontrol.DataBindings.Add("Checked", tmpEinstellungen, "Benutzersteuerung", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        ' Applies the loaded user-control switch once; later changes arrive through the checkbox
        ' binding.
        switch_usercontrols(tmpEinstellungen.Benutzersteuerung)
        tvBenutzer.Nodes.Add("Dummy")
        TreeNode_SetStateImageIndex(tvBenutzer.Nodes(0), 0)
        tvBenutzer.Nodes.Clear()
        FillUserList("")

        tbadminpassword.DataBindings.Add("Text", tmpEinstellungen, "Adminkennwort", True, DataSourceUpdateMode.OnPropertyChanged)

        'Init Userfields
        Dim myMapping As BindingMap
        Dim newmapping As Binding
        ' Each BindingMap pairs tmpEinstellungen, a property name and an index, and the binding
        ' reads and writes its MapValue. Here, "userfield_name" with index 1 feeds tb_userfield1.
        ' A fresh map is made for every control.
        myMapping = New BindingMap(tmpEinstellungen, "userfield_name", 1)
        newmapping = New Binding("Text", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        tb_userfield1.DataBindings.Add(newmapping)
        myMapping = New BindingMap(tmpEinstellungen, "userfield_active", 1)
        newmapping = New Binding("Checked", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        cb_ActivateUserfield1.DataBindings.Add(newmapping)
        myMapping = New BindingMap(tmpEinstellungen, "userfield_name", 2)
        newmapping = New Binding("Text", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        tb_userfield2.DataBindings.Add(newmapping)
        myMapping = New BindingMap(tmpEinstellungen, "userfield_active", 2)
        newmapping = New Binding("Checked", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        cb_ActivateUserfield2.DataBindings.Add(newmapping)
        myMapping = New BindingMap(tmpEinstellungen, "userfield_name", 3)
        newmapping = New Binding("Text", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        tb_userfield3.DataBindings.Add(newmapping)
        myMapping = New BindingMap(tmpEinstellungen, "userfield_active", 3)
        newmapping = New Binding("Checked", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        cb_ActivateUserfield3.DataBindings.Add(newmapping)

        myMapping = New BindingMap(tmpEinstellungen, "Userfield_FillFromSelection", 1)
        newmapping = New Binding("Checked", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        cb_fillfromselectionUserfield_1.DataBindings.Add(newmapping)
        myMapping = New BindingMap(tmpEinstellungen, "Userfield_FillFromSelection", 2)
        newmapping = New Binding("Checked", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        cb_fillfromselectionUserfield_2.DataBindings.Add(newmapping)
        myMapping = New BindingMap(tmpEinstellungen, "Userfield_FillFromSelection", 3)
        newmapping = New Binding("Checked", myMapping, "MapValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        cb_fillfromselectionUserfield_3.DataBindings.Add(newmapping)

        ' Sets the enabled state of each user field's controls from its loaded active flag, for
        ' fields 1 to 3.
        For i = 1 To 3
            SwitchUserfieldControls(i, tmpEinstellungen.userfield_active(i))
        Next

        Dim RadioBTNGrp As GroupBox
        For i = 1 To 3
            Dim FieldTabControl As TabControl = tabSetup.TabPages("_setupUserfields").Controls("tabUserfields")
            ' User fields are numbered from 1 and tab pages from 0, so field 2 is page 1.
            Dim FieldTabPage As TabPage = FieldTabControl.TabPages(i - 1)
            ' The default indexed property gives the fill type of field i. A value matching none
            ' of the cases leaves every radio button on that page unchecked.
            Select Case tmpEinstellungen(i)
                Case clsEinstellungenDB.UserfieldFillTypes.autofill
                    ' Controls are found by name with the field number appended, as in
                    ' "rb_autofillUserfield_3".
                    Dim rb_autofill As RadioButton = FieldTabPage.Controls("rb_autofillUserfield_" & i.ToString)
                    rb_autofill.Checked = True
                    RadioBTNGrp = FieldTabPage.Controls("gbautofilltype_Userfield_" & i.ToString)
                    ' Only for autofill is the sub-type shown. Any other sub-type value leaves
                    ' both buttons in the group unchecked.
                    Select Case tmpEinstellungen.Userfield_Autofilltype(i)
                        Case clsEinstellungenDB.UserfieldAutoFillTypes.fillfromTP
                            Dim rb_autofilltype As RadioButton = RadioBTNGrp.Controls("rb_fillfromtpUserfield_" & i.ToString)
                            rb_autofilltype.Checked = True
                        Case clsEinstellungenDB.UserfieldAutoFillTypes.fillglobal
                            Dim rb_autofilltype As RadioButton = RadioBTNGrp.Controls("rb_fillglobalUserfield_" & i.ToString)
                            rb_autofilltype.Checked = True
                    End Select
                    rb_autofill = Nothing
                Case clsEinstellungenDB.UserfieldFillTypes.Userlist
                    Dim rb_userlist As RadioButton = FieldTabPage.Controls("rb_fillfromuserlistUserfield_" & i.ToString)
                    rb_userlist.Checked = True
                    rb_userlist = Nothing
                Case clsEinstellungenDB.UserfieldFillTypes.noautofill
                    Dim rb_noautofill As RadioButton = FieldTabPage.Controls("rb_noautofillUserfield_" & i.ToString)
                    rb_noautofill.Checked = True
                    rb_noautofill = Nothing
            End Select
            FieldTabPage = Nothing
            FieldTabControl = Nothing
        Next

        'Init sonstiges
        cb_withouttime.DataBindings.Add("Checked", tmpEinstellungen, "BuchungOhneZeit", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        cb_allowmultilt.DataBindings.Add("Checked", tmpEinstellungen, "BuchungAllowMultiLT", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
        ' Mono binds a grid anew once its handle is made, which a hidden page does only when it is
        ' shown; headers and column states set before would be lost, so the handles come first.
        For Each grid As DataGridView In {grdTrashTauschpartner, grdTrashLadungstraeger, grdGroupTP, grdGroupLT}
            ' Reading Handle forces the grid to create it now, even on a page not yet shown.
            Dim handle As IntPtr = grid.Handle
        Next
        ' Fills the trash grids only after their handles exist, per the comment above.
        grdTrash_Fill()

        tb_nextnum.DataBindings.Add("Text", tmpEinstellungen, "AutonumberNextNum", True, DataSourceUpdateMode.OnPropertyChanged)
        tb_nummask.DataBindings.Add("Text", tmpEinstellungen, "AutonumberMask", True, DataSourceUpdateMode.OnPropertyChanged)
        ' Puts the items in the combo box first, so the SelectedItem binding on the next line
        ' finds the stored object among them.
        Fill_cb_numfield()
        cb_numfield.DataBindings.Add("SelectedItem", tmpEinstellungen, "AutonumberField", True, DataSourceUpdateMode.OnPropertyChanged)
        cb_numeditable.DataBindings.Add("Checked", tmpEinstellungen, "AutonumberEditable", True, DataSourceUpdateMode.OnPropertyChanged)

        'Init Doublechecklliste
        RemoveHandler clb_doublecheck.SelectedValueChanged, AddressOf clb_doublecheck_SelectedValueChanged
        clb_doublecheck.Items.Clear()
        For Each j As clsDoubleCheckField In tmpEinstellungen.colDoublecheckfields
            clb_doublecheck.Items.Add(j, j.Checked)
        Next
        AddHandler clb_doublecheck.SelectedValueChanged, AddressOf clb_doublecheck_SelectedValueChanged

        'Init Groupsliste
        grdGroups_Fill()

    End Sub

    ''' <summary>
    ''' Lists every autonumber field, then selects the one whose ENUMName matches the stored field.
    ''' If none matches, SelectedItem stays Nothing after the clear, and Nothing is stored.
    ''' </summary>
    Public Sub Fill_cb_numfield()
        cb_numfield.Items.Clear()
        For Each n As clsAutonumfield In tmpEinstellungen.colAutonumfields
            cb_numfield.Items.Add(n)
        Next
        For i = 0 To cb_numfield.Items.Count - 1
            ' Matches by ENUMName rather than by reference, since the stored field and the listed
            ' items need not be the same objects.
            If cb_numfield.Items(i).ENUMName = tmpEinstellungen.AutonumberField.ENUMName Then
                cb_numfield.SelectedItem = cb_numfield.Items(i)
            End If
        Next
        ' The binding selects by reference, so it is handed the matching item itself.
        tmpEinstellungen.AutonumberField = cb_numfield.SelectedItem
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user picks an item, not when the code sets
    ''' SelectedItem, so this copies only user choices into the settings.
    ''' </summary>
    Private Sub cb_numfield_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_numfield.SelectionChangeCommitted
        tmpEinstellungen.AutonumberField = cb_numfield.SelectedItem
    End Sub

End Class
