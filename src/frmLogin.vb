''' <summary>
''' A login dialog that, on success, stores the signed-in user in the shared DBBenutzer and closes
''' itself, or otherwise shows a warning and stays open. DBBenutzer is cleared on load, so it is
''' still Nothing if the dialog closes without a successful login. There are two modes. A normal
''' login matches against every loaded user. An admin login checks only the password against a
''' stored system value.
''' </summary>
Public Class frmLogin

    Private Sub btn_ok_Click(sender As System.Object, e As System.EventArgs) Handles btnok.Click
        Call Login()
    End Sub

    Private Sub btn_exit_Click(sender As System.Object, e As System.EventArgs) Handles btnexit.Click
        Call Me.Close()
    End Sub

    Private Sub frmLogin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call Init.ml.Language_Set(Me)
        ' Clearing here means that closing through the exit button or the window leaves DBBenutzer
        ' as Nothing.
        DBBenutzer = Nothing

    End Sub

    Private Sub cb_adminlogin_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_adminlogin.CheckedChanged
        ' An admin login needs only a password, so the username field and its label are hidden.
        lbl_loginusername.Visible = Not cb_adminlogin.Checked
        tbloginusername.Visible = Not cb_adminlogin.Checked
        If cb_adminlogin.Checked Then
            tbloginpassword.Focus()
        Else
            tbloginusername.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each Exit Sub on success skips the warning, so the warning is reached only when nothing
    ''' matched.
    ''' </summary>
    Private Sub Login()

        If Not cb_adminlogin.Checked Then

            Dim thisBenutzer As clsBenutzer

            Dim returnValue As New List(Of clsBenutzer)
            returnValue = BenutzerLoadAll()

            For Each thisBenutzer In returnValue

                ' Usernames compare case-insensitively (for example, "Anna" matches "anna"), but
                ' passwords compare exactly. The first matching user wins.
                If thisBenutzer.benutzername.ToLower = tbloginusername.Text.ToLower And _
                    thisBenutzer.kennwort = tbloginpassword.Text Then

                    DBBenutzer = New clsBenutzer
                    ' The matched user is reloaded by its key into a fresh object instead of
                    ' reusing the list entry.
                    DBBenutzer.Load(thisBenutzer.key)

                    Call Me.Close()
                    Exit Sub

                End If

            Next

        Else

            ' The typed password is compared with the stored "adminkennwort" value after it passes
            ' through Allgemein.CodeString. The admin user is then built with key 0.
            If tbloginpassword.Text = Allgemein.CodeString(Database.SystemGet("adminkennwort"), False, False) Then
                'Admin
                DBBenutzer = New clsBenutzer(0, ml.getML("adminusername"), tbloginpassword.Text)
                Call Me.Close()
                Exit Sub
            End If

        End If

        Call MessageBox.Show(Init.ml.getML("message012"), My.Application.Info.Title, _
                             MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    Private Sub tbloginpassword_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbloginpassword.KeyPress
        ' Enter in either text box submits the same way as the OK button.
        If e.KeyChar = vbCr Then Call Login()
    End Sub

    Private Sub tbloginusername_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbloginusername.KeyPress
        If e.KeyChar = vbCr Then Call Login()
    End Sub
End Class
