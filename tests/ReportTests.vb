''' <summary>
''' Analyses and vouchers through MakeAuswertung and the report stand-in, whose window lists what
''' the program handed it.
''' </summary>
Public Class ReportTests

    ''' <summary>
    ''' The newest window named FastReportWindow is read and then closed, so it cannot be picked up
    ''' by a later test or change the open-window count in another.
    ''' </summary>
    Private Function ReportWindowText() As String
        Dim window As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Name = "FastReportWindow")
        Dim text As String = window.Controls("txtReport").Text
        window.Close()
        Return text
    End Function

    Private Function Template() As String
        ' A report with one empty page is written each time and used as the template.
        Dim file As String = Path.Combine(Path.GetTempPath(), "pkt3test.frx")
        IO.File.WriteAllText(file, "<Report><ReportPage Name=""Page1"" /></Report>")
        Return file
    End Function

    <Fact>
    Public Sub AnalysisGetsTheBookingsOfTheSelectionAndItsParameters()
        ConnectNewSQLite()
        DBBenutzer = New clsBenutzer(0, "Tester", "")
        Dim main As clsTauschpartner = NewTauschpartner("MAIN")
        Dim b As clsTauschpartner = NewTauschpartner("B")
        Dim c As clsTauschpartner = NewTauschpartner("C")
        Dim d As clsTauschpartner = NewTauschpartner("D")
        Dim euro As clsLadungstraeger = NewLadungstraeger("EURO")
        Dim gitter As clsLadungstraeger = NewLadungstraeger("GITTER")
        ' There are four bookings. B and C each book with main on EURO, in opposite directions, D
        ' books with main on EURO, and B books on GITTER. Each belegnr names its case.
        For Each booking In {(main.key, b.key, euro.key, "in-B"), (c.key, main.key, euro.key, "in-C"), (main.key, d.key, euro.key, "out-D"), (main.key, b.key, gitter.key, "gitter-B")}
            Book(booking.Item1, booking.Item2, booking.Item3, 4, 0, New Date(2026, 5, 1), booking.Item4)
        Next

        ' The analysis is for main against B and C, on EURO, from 1 Jan 2026, with belegnr pattern
        ' "in-%" and the filter on. out-D falls out by partner and gitter-B by carrier, which
        ' leaves in-B and in-C, one from each direction.
        MakeAuswertung(main.key, b.key & "," & c.key, euro.key, GetTimestamp(New Date(2026, 1, 1)), 0, True, "in-%", "", "", "", "", "", 0, False, Template)

        Dim lines As String() = ReportWindowText.Split({vbCrLf}, StringSplitOptions.None)
        Dim table As Integer = Array.FindIndex(lines, Function(l) l.StartsWith("Table bewegungen"))
        Assert.Equal("Table bewegungen (2 rows):", lines(table))
        ' The line after the table heading holds the tab-separated column names. The position of
        ' belegnr picks that field from the two data rows, which are compared sorted so that their
        ' order does not matter.
        Dim belegnr As Integer = lines(table + 1).Trim.Split(vbTab).ToList.IndexOf("belegnr")
        Assert.Equal({"in-B", "in-C"}, {lines(table + 2), lines(table + 3)}.Select(Function(l) l.Trim.Split(vbTab)(belegnr)).OrderBy(Function(s) s))
        ' A DEMO watermark is expected, and each parameter is listed on its own line, indented by
        ' two spaces.
        Assert.Contains("Watermark: DEMO DEMO DEMO DEMO", lines)
        Assert.Contains("  datum_ab = " & GetTimestamp(New Date(2026, 1, 1)), lines)
        Assert.Contains("  belegnr = in-%", lines)
        Assert.Contains("  filteractive = True", lines)
    End Sub

    <Fact>
    Public Sub MissingTemplateIsReportedAndNothingShown()
        ConnectNewSQLite()
        Dim before As Integer = Application.OpenForms.Count
        Messages.Clear()
        Answer(Reply(DialogResult.OK))
        ' A template path that does not exist must bring up only message016 with that path. Once
        ' the OK reply closes the message box, no extra window may be left open.
        MakeAuswertung("1", "2", "1", ReportFile:="/tmp/no-such-template.frx")
        Assert.Equal(ml.getML("message016", "/tmp/no-such-template.frx"), Messages.Single)
        Assert.Equal(before, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub SavedBookingWithVoucherBoxShowsTheVoucher()
        ConnectNewSQLite()
        Dim form As frmMain = MainForm()
        form.SetDbStatus(True)
        Dim main As clsTauschpartner = NewTauschpartner("MAIN")
        Dim other As clsTauschpartner = NewTauschpartner("OTHER")
        NewLadungstraeger("EURO")
        NewLadungstraeger("GITTER")
        ' The voucher template comes from the standardtbeleg setting, which the report window is
        ' expected to name.
        Global.Palettenkonto_v3.My.MySettings.Default.standardtbeleg = Template()
        Database.mainkey = main.key
        form.RefreshAllGrids(other.key)

        Answer(Sub(dialog)
                   Dim buchung As frmBuchung = dialog
                   ' Index 1 picks the second entry of the list. The line gets 9 in tp2_lt and the
                   ' voucher box is ticked, so saving must show a voucher with one line and the
                   ' number V-1.
                   buchung.cbnewlt.SelectedIndex = 1
                   buchung.buchung.bewegungen(0).tp2_lt = 9
                   buchung.tbbelegnr.Text = "V-1"
                   buchung.cbtbeleg.Checked = True
                   buchung.btnok.PerformClick()
               End Sub)
        form.btntransact.PerformClick()

        Dim text As String = ReportWindowText()
        Assert.Contains("Table bewegungen (1 rows):", text)
        Assert.Contains("V-1", text)
        Assert.Contains("Template: " & Global.Palettenkonto_v3.My.MySettings.Default.standardtbeleg, text)
    End Sub

End Class
