' Edits the client settings in a dialog. On load, a fresh clsEinstellungenClient is read and
' data-bound to the check box, the radio buttons and the text boxes, so user edits go straight
' into that object. Closing always passes through FormClosing. If OK was pressed, UpdateAll runs
' only when the object reports Changed. Otherwise CloseReally asks for confirmation when there are
' changes and may cancel the close. A licence file can come from a button or, after the form is
' shown, from My.Application.NEWLICENCEFILE; both go through LoadLicence.
Imports System.IO

''' <summary>
''' Settings dialog that edits a clsEinstellungenClient loaded on open and saves it only when closed
''' with OK.
''' </summary>
Public Class frmEinstellungenClient
    Public tmpEinstellungen As clsEinstellungenClient
    ''' <summary>
    ''' Only the OK button sets this True, so closing by any other route counts as an exit without
    ''' saving.
    ''' </summary>
    Private CloseWithOk As Boolean = False

    Private Sub frmEinstellungenClient_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'clean up
        If CloseWithOk Then
            'okay button clicked
            If tmpEinstellungen.Changed Then
                Me.Cursor = Cursors.WaitCursor
                tmpEinstellungen.UpdateAll()
                tmpEinstellungen.Changed = False
                Me.Cursor = Cursors.Arrow
            End If
        Else
            'exit button
            If Not CloseReally() Then
                ' Cancelling keeps the form open, and the early exit keeps tmpEinstellungen alive
                ' for further editing.
                e.Cancel = True
                Exit Sub
            End If

        End If

        tmpEinstellungen = Nothing
    End Sub

    Private Sub frmEinstellungenClient_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'TEST Button einblenden
        If Debugger.IsAttached Then
            ' The licence-clearing button is shown only while a debugger is attached.
            btncleanlicence.Visible = True
        Else
            btncleanlicence.Visible = False
        End If


        ml.Language_Set(Me)

        SetupListFromTabControl1.Init(tabSetup)
        ' A new instance is loaded on every open, and the bindings below are added after Load so
        ' the controls start with the loaded values.
        tmpEinstellungen = New clsEinstellungenClient
        tmpEinstellungen.Load()

        cb_dbautoconnect.DataBindings.Add("Checked", tmpEinstellungen, "DBAutoconnect", True, DataSourceUpdateMode.OnPropertyChanged)
        ' The radio buttons write back only when the control validates, while the check box and
        ' text boxes write on every change.
        rb_SQLite.DataBindings.Add("Checked", tmpEinstellungen, "IsDBTypeSQLite", True, DataSourceUpdateMode.OnValidation)
        rb_PostgreSQL.DataBindings.Add("Checked", tmpEinstellungen, "IsDBTypePostgreSQL", True, DataSourceUpdateMode.OnValidation)

        ' The licence label is not bound, so it is refreshed by hand wherever the licence changes.
        lbllicensekey.Text = Allgemein.GetLicenceInfo(tmpEinstellungen.Licence)

        'Standard Reportvorlage
        tb_standardtbeleg.DataBindings.Add("Text", tmpEinstellungen, "standardTBeleg", True, DataSourceUpdateMode.OnPropertyChanged)
        tb_analyspath.DataBindings.Add("Text", tmpEinstellungen, "analyspath", True, DataSourceUpdateMode.OnPropertyChanged)

        'load other gui elements
        FillLanguageList()

        'dbtyp zugriff sperren wenn datenbank geöffnet
        If Not IsNothing(Database) Then
            ' While a database is open, the database type cannot be switched.
            gb_dbtype.Enabled = False
        Else
            gb_dbtype.Enabled = True
        End If


    End Sub

    Private Sub FillLanguageList()
        cbLanguages.Items.Clear()

        For x As Integer = 0 To tmpEinstellungen.colLanguages.Count - 1
            cbLanguages.Items.Add(tmpEinstellungen.colLanguages.Item(x))
            ' A language is selected only on an exact match, so an unmatched Language leaves no
            ' selection. Setting SelectedIndex fires SelectedIndexChanged, which writes the same
            ' text back to Language.
            If tmpEinstellungen.Language = tmpEinstellungen.colLanguages.Item(x) Then cbLanguages.SelectedIndex = x
        Next
    End Sub

    Private Sub btn_ok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        Me.CloseWithOk = True
        Me.Close()
    End Sub

    Private Sub btn_exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnexit.Click
        Me.CloseWithOk = False
        Me.Close()
    End Sub

    Private Function CloseReally() As Boolean
        'wenn einstellungen geändert sind
        If tmpEinstellungen.Changed Then
            If MessageBox.Show(ml.getML("message011"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub cbLanguages_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbLanguages.SelectedIndexChanged
        tmpEinstellungen.Language = cbLanguages.Text
    End Sub

    Private Sub btnselecttbeleg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnselecttbeleg.Click
        Dim tmpResult As String

        ' The file name is cleared first so that a cancelled dialog yields an empty string. The
        ' ShowDialog result is not checked; the empty name is the only cancel signal.
        frmMain.dlgRPRTopen.FileName = ""
        frmMain.dlgRPRTopen.Filter = "Report files (*.frx)|*.frx"
        frmMain.dlgRPRTopen.ShowDialog()
        tmpResult = frmMain.dlgRPRTopen.FileName

        If tmpResult = "" Then Exit Sub

        ' Setting Text pushes the path through the binding into standardTBeleg.
        tb_standardtbeleg.Text = tmpResult
    End Sub

    Private Sub btnselectlicencekey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnselectlicencekey.Click
        Dim LicFile As String

        frmMain.dlgRPRTopen.FileName = ""
        frmMain.dlgRPRTopen.Filter = "Licence files (*.licpkt3)|*.licpkt3"
        frmMain.dlgRPRTopen.ShowDialog()
        LicFile = frmMain.dlgRPRTopen.FileName
        If LicFile = "" Then Exit Sub

        ' LoadLicence shows its own valid or invalid message first, so a successful load shows two
        ' message boxes in a row.
        If LoadLicence(LicFile) Then
            'erfolg
            MessageBox.Show(ml.getML("message041"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            'misserfolg
            MessageBox.Show(ml.getML("message042"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Function LoadLicence(LicFile As String) As Boolean
        'lesen

        If LicFile = "" Or IO.File.Exists(LicFile) = False Then Return False

        ' The file text is assigned whole, and validity is then read back from the licence object.
        tmpEinstellungen.Licence.CodedString = File.ReadAllText(LicFile)

        If tmpEinstellungen.Licence.Valid Then
            'code okay
            MessageBox.Show(ml.getML("message024"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            lbllicensekey.Text = Allgemein.GetLicenceInfo(tmpEinstellungen.Licence)
            ' Marking the settings changed makes OK save the licence and makes Exit ask before
            ' discarding it.
            tmpEinstellungen.Changed = True
            Return True
        Else
            'code fehlerhaft
            MessageBox.Show(ml.getML("message025"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function

    Private Sub btncleanlicence_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncleanlicence.Click
        tmpEinstellungen.Licence.Clean()

        lbllicensekey.Text = Allgemein.GetLicenceInfo(tmpEinstellungen.Licence)
        ' Clearing also counts as a change, so it follows the same save or confirm path.
        tmpEinstellungen.Changed = True
    End Sub

    Private Sub btnselectanalyspath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnselectanalyspath.Click
        FolderBrowserDialog1.ShowDialog()
        Dim Result As String = ""

        ' An empty SelectedPath is treated as nothing chosen.
        If FolderBrowserDialog1.SelectedPath = "" Then Exit Sub

        Result = FolderBrowserDialog1.SelectedPath

        tb_analyspath.Text = Result

    End Sub

    Private Sub frmEinstellungenClient_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        'newLicenceFile wurde übergeben
        If Not My.Application.NEWLICENCEFILE = "" Then
            ' This runs on Shown rather than Load, so the settings already exist and the messages
            ' appear over a visible form with the licence page selected.
            SetupListFromTabControl1.SelectItem("_setupLicense")
            If LoadLicence(My.Application.NEWLICENCEFILE) Then
                'erfolg
                MessageBox.Show(ml.getML("message041"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                'misserfolg
                MessageBox.Show(ml.getML("message042"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Clearing the value stops the same file from being loaded again the next time the
            ' dialog opens.
            My.Application.NEWLICENCEFILE = "" 'clean after use
        End If

    End Sub
End Class
