''' <summary>
''' The texts from Language.txt, the client settings and the licence file.
''' </summary>
Public Class LanguageTests

    <Fact>
    Public Sub WindowTextsComeFromTheLanguageFileInBothLanguages()
        Dim login As New frmLogin
        ' German is expected as the language in force. The main window's menus must also show
        ' German texts.
        ml.Language_Set(login)
        Assert.Equal("Anmeldung", login.Text)
        Assert.Equal("Benutzer:", login.lbl_loginusername.Text)
        Assert.Equal("Als Administrator anmelden", login.cb_adminlogin.Text)
        Assert.Equal("Verbinden", MainForm.MnudbconnectToolStripMenuItem.Text)
        Assert.Equal("Spalten", MainForm.mnucolumns.Text)

        ' The switch to English is undone in Finally, so a failed assertion still leaves German
        ' for the other tests, which compare German texts.
        ml.setLang("English")
        Try
            ml.Language_Set(login)
            Assert.Equal("Login", login.Text)
            Assert.Equal("User:", login.lbl_loginusername.Text)
        Finally
            ml.setLang("Deutsch")
        End Try
    End Sub

    <Fact>
    Public Sub GetMLFillsValuesAndReportsWhatIsMissing()
        ' message034 takes two values. Given only one, getML must return "Error", and a key not in
        ' the file gives "Text not found" with the key quoted.
        Assert.Equal("Die Datenbank hat die Version 2.0.0.0, das Programm 3.0.0.0. Datenbank jetzt aktualisieren?", ml.getML("message034", "2.0.0.0", "3.0.0.0"))
        Assert.Equal("Error", ml.getML("message034", "2.0.0.0"))
        Assert.Equal("Text not found 'nokey'", ml.getML("nokey"))
        ' The shipped language file is expected to list exactly these two languages in this order.
        Assert.Equal({"Deutsch", "English"}, ml.getLangs(ml.gLangFile))

        ' language names with letters beyond ASCII and a plus sign
        Dim file As String = Path.Combine(Path.GetTempPath(), "pkt3test_Language.txt")
        ' The first line names the language to use, and each section runs from ";[Name" to "];"
        ' with key=value lines. Français is the start of Français+Suisse, so getML must take the
        ' section whose whole name matches.
        IO.File.WriteAllLines(file, {"Français+Suisse", ";[Français", "abdatum=dès", "];", ";[Français+Suisse", "abdatum=à partir de", "];"})
        Dim lang As New MultiLanguage
        lang.setFile(file, True)
        Assert.Equal({"Français", "Français+Suisse"}, lang.getLangs(file))
        Assert.Equal("à partir de", lang.getML("abdatum"))
    End Sub

    <Fact>
    Public Sub ChosenLanguageIsSavedWithOk()
        ' No database is open for this test; the chosen language must be written to the language
        ' file when OK is pressed.
        MainForm.SetDbStatus(False)
        Dim file As String = ml.gLangFile
        Try
            Answer(Sub(dialog)
                       Dim settings As frmEinstellungenClient = dialog
                       settings.cbLanguages.SelectedItem = "English"
                       settings.btnok.PerformClick()
                   End Sub)
            MainForm.mnuSetupToolStripMenuItem.PerformClick()
            Assert.Equal("English", ml.getSavedLang(file))
        Finally
            ' German is written back into the language file and set again in memory, so later
            ' tests run in German.
            ml.SetLanguageinLangFile("Deutsch")
            ml.setLang("Deutsch")
        End Try
    End Sub

    <Fact>
    Public Sub LicenceFileThatIsNoLicenceIsRefusedAndDemoStays()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(False)
        Dim file As String = Path.Combine(Path.GetTempPath(), "handmade.licpkt3")
        ' The file holds hex text that is not a licence, so it must be refused and the program
        ' must stay in demo mode.
        IO.File.WriteAllText(file, "0A1B2C3D4E5F60718293A4B5C6D7E8F90A1B2C3D4E5F60718293A4B5C6D7E8F90A1B2C3D4E5F6071829")
        Global.Palettenkonto_v3.My.MyProject.Application.NEWLICENCEFILE = file
        Messages.Clear()

        ' The four answers are used in order on the modal windows that open. Three of those
        ' windows are expected to be message boxes, whose texts fill Messages in the order shown.
        Answer(Reply(DialogResult.OK), Reply(DialogResult.OK), Sub(settings) CType(settings, frmEinstellungenClient).btnexit.PerformClick(), Reply(DialogResult.Yes))
        form.mnuSetupToolStripMenuItem.PerformClick()

        Assert.Equal({ml.getML("message025"), ml.getML("message042"), ml.getML("message011")}, Messages)
        Assert.False(Licence.Valid)
        Assert.Equal("DEMO-Version", GetLicenceInfo(Licence))
        ' the licence text is clipped to its field; the status items painted after it keep their own clip
        Using bitmap As New Drawing.Bitmap(100, 20), g As Drawing.Graphics = Drawing.Graphics.FromImage(bitmap)
            ' OnPaint of a ToolStripItem is protected, so it is called by reflection on a 100 by
            ' 20 bitmap. After painting, the clip of g must be unbounded again.
            GetType(ToolStripItem).GetMethod("OnPaint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.ss_register, {New PaintEventArgs(g, New Drawing.Rectangle(0, 0, 100, 20))})
            Assert.True(g.Clip.IsInfinite(g))
        End Using
        ' The refused file must not be stored as the licence setting.
        Assert.Equal("", Global.Palettenkonto_v3.My.MySettings.Default.Licence)
    End Sub

End Class
