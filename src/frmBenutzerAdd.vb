''' <summary>
''' Edits or creates one user entry in the user collection of frmEinstellungenDB.tmpEinstellungen.
''' The caller must set Benutzer before the form loads, because the two text boxes bind to its name
''' and password and each keystroke updates it directly. On OK, the input is checked for length and
''' for name clashes. The values are then copied onto the collection entry with the same key, or the
''' object is added as a new entry when its key is 0. Afterwards the user list is refilled and the
''' settings are flagged as changed.
''' </summary>
Public Class frmBenutzerAdd

#Region "Variablen"

    Public Benutzer As clsBenutzer

#End Region

#Region "Ereignishandler"

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click

        Me.Close()

    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click

        ' Eingaben prüfen

        If Benutzer.kennwort.Length < 5 Then
            ' The password is checked untrimmed and needs at least 5 characters, while the name
            ' needs at least 2 once trimmed.
            MessageBox.Show(Init.ml.getML("message009"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Benutzer.benutzername.Trim.Length < 2 Then
            MessageBox.Show(Init.ml.getML("message010"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Prüfen ob Benutzer existiert

        For Each BenutzerTest As clsBenutzer In frmEinstellungenDB.tmpEinstellungen.colBenutzer
            ' Entries with a different key clash by trimmed, case-insensitive name, e.g. " bob"
            ' versus "BOB". Two key-0 entries are also compared, so unsaved new users cannot share
            ' a name.
            If ((BenutzerTest.key <> Benutzer.key) Or (BenutzerTest.key = 0 And Benutzer.key = 0)) AndAlso
                BenutzerTest.benutzername.Trim.ToUpper = Benutzer.benutzername.Trim.ToUpper Then
                MessageBox.Show(Init.ml.getML("message008"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Benutzer bearbeiten oder hinzufügen

        If Benutzer.key <> 0 Then

            For Each BenutzerTest As clsBenutzer In frmEinstellungenDB.tmpEinstellungen.colBenutzer
                If BenutzerTest.key = Benutzer.key Then
                    ' A matched entry whose key is -1 gets key 0 when edited.
                    If Benutzer.key = -1 Then
                        BenutzerTest.key = 0
                    End If
                    BenutzerTest.kennwort = Benutzer.kennwort
                    BenutzerTest.benutzername = Benutzer.benutzername
                    Exit For

                End If
            Next

        Else

            ' Only new entries are trimmed here, whereas edits copy the name as typed.
            Benutzer.benutzername = Benutzer.benutzername.Trim
            frmEinstellungenDB.tmpEinstellungen.colBenutzer.Add(Benutzer)

        End If

        frmEinstellungenDB.FillUserList(Benutzer.benutzername)

        ' Änderung an Einstellungsobjekt weiterleiten
        frmEinstellungenDB.tmpEinstellungen.Changed = True

        Benutzer = Nothing

        Me.Close()

    End Sub

    Private Sub frmBenutzerAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Init.ml.Language_Set(Me)

        ' Attach fields
        tbusername.DataBindings.Add("Text", Benutzer, "benutzername", True, DataSourceUpdateMode.OnPropertyChanged)
        tbpassword.DataBindings.Add("Text", Benutzer, "kennwort", True, DataSourceUpdateMode.OnPropertyChanged)

    End Sub

#End Region

End Class
