''' <summary>
''' Edits the PostgreSQL connection settings kept in My.Settings: Load fills the text boxes from the
''' stored values and focuses the server box, OK writes the boxes back, saves and closes, and Exit
''' closes without saving.
''' </summary>
Public Class frmDBPostgreSQL

    Private Sub frmDBPostgreSQL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ml.Language_Set(Me)
        LoadLastAccountData()

        tb_server.Focus()
    End Sub

    Public Sub LoadLastAccountData()
        tb_server.Text = My.Settings.PostgreSQL_server
        tb_port.Text = My.Settings.PostgreSQL_port
        tb_dbname.Text = My.Settings.PostgreSQL_dbname
        tb_username.Text = My.Settings.PostgreSQL_username
        ' The password is stored via CodeString with True and read back with False, so these two
        ' calls must stay paired.
        tb_password.Text = CodeString(My.Settings.PostgreSQL_password, False, False)
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        My.Settings.PostgreSQL_server = tb_server.Text
        My.Settings.PostgreSQL_port = tb_port.Text
        ' The database name is saved lowercased, so mixed-case input comes back lowercased next
        ' time.
        My.Settings.PostgreSQL_dbname = tb_dbname.Text.ToLower
        My.Settings.PostgreSQL_username = tb_username.Text
        My.Settings.PostgreSQL_password = CodeString(tb_password.Text, True, False)
        My.Settings.Save()

        Close()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Close()
    End Sub
End Class
