''' <summary>
''' Edits the partner held in TP, which the caller must set before the form loads because Load binds
''' the text boxes straight to its properties. Save, delete and group editing all work on that same
''' object: OK stores the inactive flag and calls TP.Update, delete sets killed and calls Update,
''' and the group button exchanges Groups with frmGruppen. Only after a successful Update are the
''' database standard main key and main key set or cleared to match this partner.
''' </summary>
Public Class frmTauschpartner

#Region "Class properties"

    Public TP As clsTauschpartner

#End Region

#Region "Form Init"

    Private Sub frmTauschpartner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ml.Language_Set(Me)

        tabTexte.SelectedTab = _textinfo

        ' With OnPropertyChanged, every edit is written into TP at once, so closing through
        ' btnexit calls no Update but leaves the typed values in TP.
        tbkurzbez.DataBindings.Add("Text", TP, "kurzbez", True, DataSourceUpdateMode.OnPropertyChanged)
        tbbez1.DataBindings.Add("Text", TP, "bez1", True, DataSourceUpdateMode.OnPropertyChanged)
        tbbez2.DataBindings.Add("Text", TP, "bez2", True, DataSourceUpdateMode.OnPropertyChanged)
        tbstrasse.DataBindings.Add("Text", TP, "strasse", True, DataSourceUpdateMode.OnPropertyChanged)
        tbland.DataBindings.Add("Text", TP, "land", True, DataSourceUpdateMode.OnPropertyChanged)
        tbplz.DataBindings.Add("Text", TP, "plz", True, DataSourceUpdateMode.OnPropertyChanged)
        tbort.DataBindings.Add("Text", TP, "ort", True, DataSourceUpdateMode.OnPropertyChanged)
        tbemail.DataBindings.Add("Text", TP, "email", True, DataSourceUpdateMode.OnPropertyChanged)
        tbInfotext.DataBindings.Add("Text", TP, "text_info", True, DataSourceUpdateMode.OnPropertyChanged)
        tbTauschbeleg.DataBindings.Add("Text", TP, "text_tauschbeleg", True, DataSourceUpdateMode.OnPropertyChanged)
        tbAuswertung.DataBindings.Add("Text", TP, "text_auswertung", True, DataSourceUpdateMode.OnPropertyChanged)

        ' A key of 0 is handled as a new partner: it cannot be deleted, has no creator or editor
        ' stamps, and starts as neither standard nor inactive.
        If TP.key <> 0 Then
            ' Val turns the stored setting into a number, and non-numeric text gives 0, which
            ' never matches the non-zero key in this branch.
            If Val(Database.SystemGet("mainkey")) = TP.key Then
                cb_standardpartner.Checked = True
            End If
            btnkill.Visible = True
            cb_inactive.Checked = TP.inactive
            lbl_creatorinfo.Text = TP.create_user & "/" & GetDateFromTimestamp(TP.create_time)
            lbl_editorinfo.Text = TP.edit_user & "/" & GetDateFromTimestamp(TP.edit_time)
        Else
            btnkill.Visible = False
            cb_standardpartner.Checked = False
            cb_inactive.Checked = False
            lbl_creatorinfo.Text = ""
            lbl_editorinfo.Text = ""
        End If

    End Sub

#End Region

#Region "Tauschpartner-Details"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click

        TP.inactive = cb_inactive.Checked

        ' If the update fails, the warning shows, the form stays open and the standard key is left
        ' as it was.
        If Not TP.Update Then
            MessageBox.Show(ml.getML("message007"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Unchecking clears the standard key only when this partner holds it, so another partner's
        ' setting survives.
        If cb_standardpartner.Checked Then
            Database.standardmainkey = TP.key
        Else
            If TP.key = Database.standardmainkey Then Database.standardmainkey = 0
        End If

        Me.Close()

    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click

        Me.Close()

    End Sub

    Private Sub btn_kill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click

        ' A user key of 0 skips the right check; any other user needs the create right on
        ' partners, and every delete must still be confirmed.
        If DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupTauschpartner.rightCreate Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            If MessageBox.Show(ml.getML("message014"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        TP.killed = True

        ' On failure the form stays open, the partner is not deleted and the main keys stay.
        If Not TP.Update Then
            ' Clearing the flag again leaves TP unmarked, as it was before the attempt.
            TP.killed = False
            MessageBox.Show(ml.getML("message007"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Both keys are reset so that neither setting still points at the deleted partner.
        If TP.key = Database.standardmainkey Then Database.standardmainkey = 0
        If TP.key = Database.mainkey Then Database.mainkey = 0

        Me.Close()

    End Sub

    Private Sub btngrouptp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngrouptp.Click

        If DBBenutzer.key <> 0 And Not DBBenutzer.Rechtgruppe.rightGroupGruppenelemente.rightAccess Then
            MessageBox.Show(ml.getML("message013"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        frmGruppen.InfoText = TP.kurzbez & vbNewLine & TP.bez1
        ' Groups is handed over as a Clone, and TP.Groups is replaced only when the dialog returns
        ' OK; any other result leaves it unchanged.
        frmGruppen.INGroups = TP.Groups.Clone

        If frmGruppen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TP.Groups = frmGruppen.INGroups.Clone
        End If

        frmGruppen = Nothing

    End Sub

#End Region

End Class
