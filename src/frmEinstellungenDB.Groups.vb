' Event handlers for a settings dialog. Radio buttons write each userfield's fill type and
' auto-fill type into tmpEinstellungen, and grids let the user add, rename and delete partner
' groups (TP) and pallet groups (LT). Each group action first checks the user's rights, and the
' name of the selected tab in tabGroups decides which grid, group collection and element type it
' uses. OldGroupValue is shared state: CellClick or btnaddgroup_Click store a name in it, and
' CellEndEdit compares the edited value with it. Group relations are loaded once into the selected
' row's Tag, copied into frmGruppen for editing, and copied back when the dialog returns OK.
Imports System.Runtime.InteropServices

Partial Public Class frmEinstellungenDB
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region


#Region "Controlfilling"

    ''' <summary>
    ''' Validating fires when focus leaves the button, so only a checked button writes its choice,
    ''' and leaving an unchecked sibling never overwrites the stored value. The index 3 is the
    ''' userfield slot in Userfield_FillType.
    ''' </summary>
    Private Sub rb_autofillUserfield_3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_autofillUserfield_3.Validating
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tmpEinstellungen.Userfield_FillType(3) = clsEinstellungenDB.UserfieldFillTypes.AutoFill
        End If
    End Sub
    Private Sub rb_fillfromuserlistUserfield_3_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_fillfromuserlistUserfield_3.Validating
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tmpEinstellungen.Userfield_FillType(3) = clsEinstellungenDB.UserfieldFillTypes.Userlist
        End If
    End Sub

    ''' <summary>
    ''' These pairs store the auto-fill sub-choice per userfield, FillFromTP or FillGlobal, in
    ''' Userfield_AutofillType, indexed by the same userfield number as in the handler's name.
    ''' </summary>
    Private Sub rb_fillfromtpUserfield_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_fillfromtpUserfield_1.Validating
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tmpEinstellungen.Userfield_AutofillType(1) = clsEinstellungenDB.UserfieldAutoFillTypes.FillFromTP
        End If
    End Sub
    Private Sub rb_fillglobalUserfield_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_fillglobalUserfield_1.Validating
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tmpEinstellungen.Userfield_AutofillType(1) = clsEinstellungenDB.UserfieldAutoFillTypes.FillGlobal
        End If
    End Sub

    Private Sub rb_fillfromtpUserfield_2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_fillfromtpUserfield_2.Validating
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tmpEinstellungen.Userfield_AutofillType(2) = clsEinstellungenDB.UserfieldAutoFillTypes.FillFromTP
        End If
    End Sub
    Private Sub rb_fillglobalUserfield_2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_fillglobalUserfield_2.Validating
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tmpEinstellungen.Userfield_AutofillType(2) = clsEinstellungenDB.UserfieldAutoFillTypes.FillGlobal
        End If
    End Sub

    Private Sub rb_fillfromtpUserfield_3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_fillfromtpUserfield_3.Validating
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tmpEinstellungen.Userfield_AutofillType(3) = clsEinstellungenDB.UserfieldAutoFillTypes.FillFromTP
        End If
    End Sub
    Private Sub rb_fillglobalUserfield_3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rb_fillglobalUserfield_3.Validating
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tmpEinstellungen.Userfield_AutofillType(3) = clsEinstellungenDB.UserfieldAutoFillTypes.FillGlobal
        End If
    End Sub

    ''' <summary>
    ''' Both buttons of a userfield pair call SwitchSubControls with the same number. Switching
    ''' between them can therefore run it for both the button being unchecked and the one being
    ''' checked, so it must work from the current control state rather than from the sender.
    ''' </summary>
    Private Sub rb_autofillUserfield_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_autofillUserfield_1.CheckedChanged
        SwitchSubControls(1)
    End Sub
    Private Sub rb_autofillUserfield_2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_autofillUserfield_2.CheckedChanged
        SwitchSubControls(2)
    End Sub
    Private Sub rb_autofillUserfield_3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_autofillUserfield_3.CheckedChanged
        SwitchSubControls(3)
    End Sub

    Private Sub rb_fillfromuserlistUserfield_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_fillfromuserlistUserfield_1.CheckedChanged
        SwitchSubControls(1)
    End Sub
    Private Sub rb_fillfromuserlistUserfield_2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_fillfromuserlistUserfield_2.CheckedChanged
        SwitchSubControls(2)
    End Sub
    Private Sub rb_fillfromuserlistUserfield_3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_fillfromuserlistUserfield_3.CheckedChanged
        SwitchSubControls(3)
    End Sub

    Private Sub btnopenuserlistUserfield_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnopenuserlistUserfield_1.Click
        OpenUserlist(1)
    End Sub
    Private Sub btnopenuserlistUserfield_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnopenuserlistUserfield_2.Click
        OpenUserlist(2)
    End Sub
    Private Sub btnopenuserlistUserfield_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnopenuserlistUserfield_3.Click
        OpenUserlist(3)
    End Sub
    ''' <summary>
    ''' UserfieldNo has to be set before ShowDialog so the dialog knows which userfield's list to
    ''' show. The reference is cleared after the modal dialog returns.
    ''' </summary>
    Private Sub OpenUserlist(ByVal UserfieldNo As Integer)
        frmUserlist.UserfieldNo = UserfieldNo
        frmUserlist.ShowDialog(Me)
        frmUserlist = Nothing
    End Sub

    Private Sub clb_doublecheck_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The selected item is found in colDoublecheckfields by IndexOf, which relies on the list
        ' box holding the same clsDoubleCheckField objects. CheckState Unchecked is 0, Checked is
        ' 1 and Indeterminate is 2, so any state other than unchecked stores True.
        Dim index As Integer = tmpEinstellungen.colDoublecheckfields.IndexOf(DirectCast(Me.clb_doublecheck.SelectedItem, clsDoubleCheckField))
        tmpEinstellungen.colDoublecheckfields(index).Checked = (CInt(Me.clb_doublecheck.GetItemCheckState(Me.clb_doublecheck.SelectedIndex)) <> 0)
    End Sub


#End Region

#Region "DataGridView Stuff"

    Private Sub btnaddgroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaddgroup.Click
        ' A user whose key is 0 skips the rights check. Any other user needs rightCreate on group
        ' rights, or sees message013 and nothing is added.
        If DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupGruppen.rightCreate Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim dgv As New DataGridView
        ' Any tab name other than "_tauschpartnergroup" adds to the LT collection.
        If CStr(tabGroups.SelectedTab.Name) = "_tauschpartnergroup" Then
            ' Add("", 0) appends an empty group. ResetBindings(False) makes the grid show the new
            ' row before it is selected below.
            tmpEinstellungen.TPGruppen.Add("", 0)
            TPbindingSource.ResetBindings(False)
            dgv = Me.grdGroupTP
        Else
            tmpEinstellungen.LTGruppen.Add("", 0)
            LTbindingSource.ResetBindings(False)
            dgv = Me.grdGroupLT
        End If
        ' The new group is expected as the last grid row, so editing starts on its name column
        ' with the text selected. OldGroupValue becomes "" so that any typed name counts as a
        ' change in CellEndEdit.
        dgv.CurrentCell = dgv.Item(dgv.Columns("name").Index, dgv.Rows.Count - 1)
        dgv.BeginEdit(True)
        OldGroupValue = ""
    End Sub


    ''' <summary>
    ''' GetColumnDisplayRectangle gives the header cell's position inside the grid, and e.X and e.Y
    ''' are relative to that cell, so their sum is the click point in grid coordinates. For example,
    ''' a column starting at X=120 and a click at e.X=15 open the menu at X=135.
    ''' </summary>
    Private Sub grdGroupTP_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdGroupTP.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub

    Private Sub grdGroupLT_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdGroupLT.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmnu_grid_Open(sender, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).X + e.X, sender.GetColumnDisplayRectangle(e.ColumnIndex, True).Y + e.Y)
        End If
    End Sub


    Private Sub grdGroupTP_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGroupTP.CellClick
        ' Negative indices mean a header cell was clicked, and such clicks are ignored.
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        ' Editing a name needs rightEdit unless the user's key is 0.
        If DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupGruppen.rightEdit Then Exit Sub

        ' Only the name column starts editing and records the value before the edit, and a Nothing
        ' cell is recorded as "".
        If grdGroupTP.Columns(e.ColumnIndex).DataPropertyName = "name" Then
            grdGroupTP.BeginEdit(True)
            If IsNothing(grdGroupTP.Item(e.ColumnIndex, e.RowIndex).Value) Then
                OldGroupValue = ""
            Else
                OldGroupValue = grdGroupTP.Item(e.ColumnIndex, e.RowIndex).Value.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' The edited value is compared with the name stored at CellClick. For example, "A" edited to
    ''' "A" marks nothing, while "A" to "B" sets DataChanged on the collection and changed on the
    ''' element. The element is taken at the same position as the grid row, so row order must match
    ''' Groupelements order.
    ''' </summary>
    Private Sub grdGroupTP_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGroupTP.CellEndEdit
        ' A cell left empty (Nothing) is never marked as changed.
        If IsNothing(grdGroupTP.Item(e.ColumnIndex, e.RowIndex).Value) Then Exit Sub

        If grdGroupTP.Item(e.ColumnIndex, e.RowIndex).Value.ToString <> OldGroupValue Then
            tmpEinstellungen.TPGruppen.DataChanged = True
            tmpEinstellungen.TPGruppen.Groupelements(e.RowIndex).changed = True
        End If
    End Sub


    Private Sub grdGroupLT_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGroupLT.CellClick
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        If DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupGruppen.rightEdit Then Exit Sub

        If grdGroupLT.Columns(e.ColumnIndex).DataPropertyName = "name" Then
            grdGroupLT.BeginEdit(True)
            If IsNothing(grdGroupLT.Item(e.ColumnIndex, e.RowIndex).Value) Then
                OldGroupValue = ""
            Else
                OldGroupValue = grdGroupLT.Item(e.ColumnIndex, e.RowIndex).Value.ToString
            End If
        End If
    End Sub

    Private Sub grdGroupLT_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGroupLT.CellEndEdit
        If IsNothing(grdGroupLT.Item(e.ColumnIndex, e.RowIndex).Value) Then Exit Sub

        If grdGroupLT.Item(e.ColumnIndex, e.RowIndex).Value.ToString <> OldGroupValue Then
            tmpEinstellungen.LTGruppen.DataChanged = True
            tmpEinstellungen.LTGruppen.Groupelements(e.RowIndex).changed = True
        End If
    End Sub

#End Region

#Region "Grouping"

    ''' <summary>
    ''' TargetTag is passed ByRef, so when the caller passes a row's Tag, the new object is written
    ''' back into that Tag. Relations load only when the Tag is empty, so each row loads them once
    ''' and later edits kept in the Tag survive reopening the dialog.
    ''' </summary>
    Private Sub InsertGrouprelationIntoGridTag(ByRef TargetTag As Object, ByVal Type As Allgemein.Elementtypes, ByVal GroupKey As Integer)
        If IsNothing(TargetTag) Then
            Dim GroupedElements As New clsGrouprelationsForElements
            GroupedElements.LoadElements(Type, GroupKey)
            TargetTag = GroupedElements

            GroupedElements = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Both outputs come from the first selected row of the active tab's grid. For any other tab
    ''' name, neither is assigned and the caller's values stay as they were.
    ''' </summary>
    Private Sub GetGridSpecificStuff(ByRef RowIndex As Integer, ByRef eType As Allgemein.Elementtypes)
        Select Case CStr(tabGroups.SelectedTab.Name)
            Case "_tauschpartnergroup"
                RowIndex = grdGroupTP.SelectedRows(0).Index
                eType = Elementtypes.tp
            Case "_palettgroup"
                RowIndex = grdGroupLT.SelectedRows(0).Index
                eType = Elementtypes.lt
        End Select
    End Sub
    ''' <summary>
    ''' Returns Nothing when the selected tab is neither group tab, and the same holds for
    ''' GetGridSpecificDataGrid.
    ''' </summary>
    Private Function GetGridSpecificGroup() As clsGruppeWithGroups
        Select Case CStr(tabGroups.SelectedTab.Name)
            Case "_tauschpartnergroup"
                Return tmpEinstellungen.TPGruppen
            Case "_palettgroup"
                Return tmpEinstellungen.LTGruppen
        End Select
        Return Nothing
    End Function
    Private Function GetGridSpecificDataGrid() As DataGridView
        Select Case CStr(tabGroups.SelectedTab.Name)
            Case "_tauschpartnergroup"
                Return grdGroupTP
            Case "_palettgroup"
                Return grdGroupLT
        End Select
        Return Nothing
    End Function

    Private Sub btngrouping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngrouping.Click
        ' Opening the relations dialog needs rightAccess on group-element rights unless the user's
        ' key is 0.
        If DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupGruppenelemente.rightAccess Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim eType As Elementtypes
        Dim Gruppe As clsGruppeWithGroups = GetGridSpecificGroup()
        Dim dgv As DataGridView = GetGridSpecificDataGrid()
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        Dim RowIndex As Integer
        GetGridSpecificStuff(RowIndex, eType)
        ' The group's Key is converted with CInt to load that group's relations into the row's Tag
        ' if they are not there yet.
        InsertGrouprelationIntoGridTag(dgv.SelectedRows(0).Tag, eType, CInt(Gruppe.Groupelements(RowIndex).Key))

        frmGruppen.InfoText = Gruppe.Groupelements(RowIndex).name
        ' The dialog receives a clone, so cancelling leaves the Tag's relations untouched.
        frmGruppen.INGroups = dgv.SelectedRows(0).Tag.clone
        If frmGruppen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The settings are flagged as changed only when the dialog reports changed keys, but
            ' on OK the Tag is replaced by a clone of the dialog's result either way.
            If frmGruppen.INGroups.colInKeyHasChanged = True Then
                'Den ganzen Kack muss mach nur machen, wenns veränderungen gibt!!
                tmpEinstellungen.Changed = True
            End If
            dgv.SelectedRows(0).Tag = frmGruppen.INGroups.Clone
        End If

        frmGruppen = Nothing
        dgv = Nothing
        Gruppe = Nothing
    End Sub

    Private Sub btnkillgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkillgroup.Click
        ' Deleting needs rightKill unless the user's key is 0.
        If DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupGruppen.rightKill Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        Dim eType As Elementtypes
        Dim Gruppe As clsGruppeBase = GetGridSpecificGroup()
        Dim dgv As DataGridView = GetGridSpecificDataGrid()
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        Dim RowIndex As Integer
        GetGridSpecificStuff(RowIndex, eType)
        ' Relations are loaded into the Tag first so the count below reflects the stored links,
        ' even for a row never opened in the grouping dialog.
        InsertGrouprelationIntoGridTag(dgv.SelectedRows(0).Tag, eType, CInt(Gruppe.Groupelements(RowIndex).Key))


        ' A group with related elements is removed only after the user answers Yes to message043.
        ' The links are cleared from the Tag before the group is removed, and answering No keeps
        ' both.
        If dgv.SelectedRows(0).Tag.colInKey.count > 0 Then
            'Ask if Gruppe and all connections should be killed
            If MessageBox.Show(ml.getML("message043"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                dgv.SelectedRows(0).Tag.removeallkeys()
                Gruppe.RemoveData(Gruppe.Groupelements(RowIndex))
            End If
        Else
            'Kill only Gruppe
            Gruppe.RemoveData(Gruppe.Groupelements(RowIndex))
        End If

        ' Both binding sources are refreshed whichever tab was active, so the visible grid drops
        ' the removed row.
        LTbindingSource.ResetBindings(False)
        TPbindingSource.ResetBindings(False)
        dgv = Nothing
        Gruppe = Nothing
    End Sub
#End Region

    Private Sub frmEinstellungenDB_MaximizedBoundsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MaximizedBoundsChanged

    End Sub

    ''' <summary>
    ''' The fields mirror the native tree-view item record. Structures lay out their fields
    ''' sequentially, so their order and types must stay as they are, and lpszText is marshalled as
    ''' a platform-dependent string pointer.
    ''' </summary>
    Public Structure TVITEM
        Public mask As Integer
        Public hItem As IntPtr
        Public state As Integer
        Public stateMask As Integer
        <MarshalAs(UnmanagedType.LPTStr)> Public lpszText As String
        Public cchTextMax As Integer
        Public iImage As Integer
        Public iSelectedImage As Integer
        Public cChildren As Integer
        Public lParam As IntPtr
    End Structure

End Class
