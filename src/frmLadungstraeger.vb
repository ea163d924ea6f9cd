''' <summary>
''' Edits the record held in LT, which the caller must set before the form loads. The text boxes are
''' bound to LT with OnPropertyChanged, so typing writes straight into it, while the inactive flag
''' is copied by hand on OK. A key of zero marks an unsaved record, so the delete button is hidden
''' and the creator and editor labels stay blank. OK and delete both save through LT.Update and
''' close only when it succeeds. Group editing works on a clone that is copied back only when the
''' group dialog returns OK.
''' </summary>
Public Class frmLadungstraeger

   Public LT As clsLadungstraeger

   Private Sub frmLadungstraeger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Call Init.ml.Language_Set(Me)

      'DataBindings
      Me.tbkurzbez.DataBindings.Add("Text", LT, "kurzbez", True, DataSourceUpdateMode.OnPropertyChanged)
      Me.tbbez1.DataBindings.Add("Text", LT, "bez1", True, DataSourceUpdateMode.OnPropertyChanged)
      Me.tbbez2.DataBindings.Add("Text", LT, "bez2", True, DataSourceUpdateMode.OnPropertyChanged)

      If LT.key <> 0 Then
         btnkill.Visible = True
         Me.lbl_creatorinfo.Text = LT.create_user & "/" & GetDateFromTimestamp(LT.create_time)
         Me.lbl_editorinfo.Text = LT.edit_user & "/" & GetDateFromTimestamp(LT.edit_time)
         ' The inactive checkbox has no data binding, so it is loaded here and written back in
         ' btnOK_Click.
         Me.cb_inactive.Checked = LT.inaktiv
      Else
         btnkill.Visible = False
         Me.lbl_creatorinfo.Text = ""
         Me.lbl_editorinfo.Text = ""
      End If

   End Sub

   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click

      LT.inaktiv = Me.cb_inactive.Checked

      If Not LT.Update Then

         MessageBox.Show(Init.ml.getML("message006"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
         Exit Sub

      End If

      Me.Close()

   End Sub

   Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click

      Me.Close()

   End Sub

   Private Sub btn_kill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click

      ' Deleting needs the create right of rightGroupTauschpartner, not a delete right.
      If (DBBenutzer.key <> 0) And (Not DBBenutzer.Rechtgruppe.rightGroupTauschpartner.rightCreate) Then 'systemadmin darf alles
         MessageBox.Show(Init.ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
         Exit Sub
      End If

      If MessageBox.Show(Init.ml.getML("message015"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No _
      Then Exit Sub

      ' Deleting only sets the killed flag and saves through the same Update used by OK. If that
      ' fails, the dialog stays open and the carrier is not deleted.
      LT.killed = True
      If Not LT.Update Then
         ' Resetting the flag keeps LT from being saved as deleted by a later OK.
         LT.killed = False
         MessageBox.Show(Init.ml.getML("message006"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
         Exit Sub
      End If

      Me.Close()

   End Sub

   Private Sub btngrouplt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngrouplt.Click

      If (DBBenutzer.key <> 0) And (Not DBBenutzer.Rechtgruppe.rightGroupGruppenelemente.rightAccess) Then 'systemadmin darf alles
         MessageBox.Show(Init.ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
         Exit Sub
      End If

      frmGruppen.InfoText = LT.kurzbez & vbNewLine & LT.bez1
      ' The group dialog edits a clone, so Cancel leaves LT.Groups unchanged.
      frmGruppen.INGroups = LT.Groups.Clone()

      If frmGruppen.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
         LT.Groups = frmGruppen.INGroups.Clone()
      End If

      frmGruppen = Nothing

   End Sub

End Class
