''' <summary>
''' Builds a report of bookings ("bewegungen") for chosen partner and carrier keys, then shows it in
''' FastReport or opens it in the designer. MakeAuswertung reads the userfield settings, builds an
''' optional date bound and field filter (the filter comes from GenerateFilterfelderSQL), and picks
''' or loads an .frx file. It then fills four DataSet tables, registers them, rebuilds the named
''' relations, sets parameters, recipients and watermark, and runs the report. GetSaldoString only
''' returns grouped-sum SQL over the same two-direction UNION. Every key list is pasted verbatim
''' into "IN (...)", so callers pass either comma-separated numbers or a subquery.
''' </summary>
Module mdlAuswertung

    ''' <summary>
    ''' Erzeugt einen Report mit allen mit der ausgewählten Option übereinstimmenden Buchungen.
    ''' </summary>
    ''' <param name="mainkeys">Array aller ausgewählten tp_key</param>
    '''<param name="tp_keys">Array aller ausgewählten tp_key</param>
    '''<param name="lt_keys">Array aller ausgewählten lt_key</param>
    Public Sub MakeAuswertung(ByVal mainkeys As String, ByVal tp_keys As String, ByVal lt_keys As String, Optional ByVal abdatum As Long = 0, Optional ByVal bisdatum As Long = 0, Optional ByVal filteractive As Boolean = False, Optional ByVal belegnr As String = "", Optional ByVal comment As String = "", Optional ByVal text As String = "", Optional ByVal userfield1 As String = "", Optional ByVal userfield2 As String = "", Optional ByVal userfield3 As String = "", Optional ByVal bewegungen_kopf_key As Long = 0, Optional ByVal Editmode As Boolean = False, Optional ByVal ReportFile As String = "")
        Dim ds As DataSet
        Dim sSQL As String
        Dim bewegungenRep As FastReport.Data.DataSourceBase
        Dim relation As FastReport.Data.Relation
        Dim relation2 As FastReport.Data.Relation
        Dim relation3 As FastReport.Data.Relation
        Dim relation4 As FastReport.Data.Relation
        Dim mainjoinLadungstraeger As FastReport.Data.DataSourceBase
        Dim mainjoinTauschpartner As FastReport.Data.DataSourceBase
        Dim rep As FastReport.Report
        Dim tpa() As String
        Dim tp As clsTauschpartner
        Dim i As Integer
        Dim tp2 As FastReport.Watermark
        Dim bestandRep As FastReport.Data.DataSourceBase

        Dim filterdatum1 As String
        Dim filterfelder As String

        ' An empty list would yield "IN ()" and invalid SQL, so the method returns without a
        ' report. mainkeys is not checked here.
        If (tp_keys = "") Or (lt_keys = "") Then Exit Sub

        Dim bestand_raus As Boolean = False
        Dim tp_einfach As Boolean = False
        ' bestand_raus is set only when tp_keys is a subquery that mentions neither kurzbez nor
        ' grouprelations. Contains is case-sensitive. The flag later decides whether the whole
        ' bestand table is loaded.
        If tp_keys.Contains("SELECT") Then
            If Not tp_keys.Contains("kurzbez") Then
                If Not tp_keys.Contains("grouprelations") Then
                    bestand_raus = True
                End If
            End If
        End If
        ' IsNumeric can accept "17,18" when the culture uses comma as a decimal or group
        ' separator, so the comma test is also needed. Only a single key such as "17" sets
        ' tp_einfach.
        If IsNumeric(tp_keys) Then
            If Not tp_keys.Contains(",") Then
                tp_einfach = True
            End If
        End If

        Dim userfield1_name As String = Database.SystemGet("userfield1_name")
        Dim userfield2_name As String = Database.SystemGet("userfield2_name")
        Dim userfield3_name As String = Database.SystemGet("userfield3_name")

        Dim userfield1_active As String
        Dim userfield2_active As String
        Dim userfield3_active As String

        userfield1_active = Database.SystemGet("userfield1_active")
        userfield2_active = Database.SystemGet("userfield2_active")
        userfield3_active = Database.SystemGet("userfield3_active")
        ' Any value other than "1", including an empty setting, becomes "0", so the report
        ' parameters only ever get "0" or "1".
        If userfield1_active <> "1" Then userfield1_active = "0"
        If userfield2_active <> "1" Then userfield2_active = "0"
        If userfield3_active <> "1" Then userfield3_active = "0"

        'Zeitfilter

        filterdatum1 = ""
        ' Only an upper bound reaches the SQL; abdatum is passed on solely as a report parameter.
        ' The bound is exclusive at bisdatum + 86400. For example, bisdatum 1000 gives " AND
        ' bewegungen_kopf.zeit < '87400'". A bisdatum of 0 adds no bound.
        filterdatum1 = IIf(bisdatum > 0, " AND bewegungen_kopf.zeit < '" & bisdatum + (86400) & "'", "")
        'SQL-Filterstring aufbauen
        filterfelder = ""
        ' With the filter off, the field values are blanked so the report parameters set below
        ' show no filter values.
        If filteractive Then
            filterfelder = GenerateFilterfelderSQL(bewegungen_kopf_key, belegnr, comment, text, userfield1, userfield2, userfield3)
        Else
            belegnr = ""
            comment = ""
            text = ""
            userfield1 = ""
            userfield2 = ""
            userfield3 = ""
            bewegungen_kopf_key = 0
        End If

        rep = New FastReport.Report()

        ' The "<<NEW>>" test always holds when ReportFile is empty, so the dialog opens exactly
        ' when no file was given. A cancelled dialog leaves FileName empty and the method returns.
        If ReportFile = "" And ReportFile <> "<<NEW>>" Then
            frmMain.dlgRPRTopen.FileName = ""
            If My.Settings.analyspath <> "" AndAlso FileIO.FileSystem.DirectoryExists(My.Settings.analyspath) Then
                frmMain.dlgRPRTopen.InitialDirectory = My.Settings.analyspath
            End If
            frmMain.dlgRPRTopen.Filter = "Report files (*.frx)|*.frx"
            frmMain.dlgRPRTopen.ShowDialog()
            ReportFile = frmMain.dlgRPRTopen.FileName
            If ReportFile = "" Then Return
        End If

        ' "<<NEW>>" skips loading, so the report starts blank, e.g. for Editmode. A path that does
        ' not exist shows message016 with the path and aborts.
        If Not ReportFile = "" And ReportFile <> "<<NEW>>" Then
            If IO.File.Exists(ReportFile) Then
                rep.Load(ReportFile)
            Else
                MessageBox.Show(ml.getML("message016", ReportFile), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        End If

        ds = New DataSet
        '1. Queries

        sSQL = "SELECT bewegungen.key as key, bewegungen_kopf_key as kopf_key, bewegungen_kopf.zeit as zeit, tp1_lt as Eingang, tp1_lt_multi as Eingang_multifaktor, (tp1_lt * tp1_lt_multi) as VEingang, tp2_lt as Ausgang, tp2_lt_multi as Ausgang_multifaktor, (tp2_lt * tp2_lt_multi) as VAusgang, bewegungen_kopf.tp1_key AS main_tp_key, bewegungen_kopf.tp2_key AS selected_tp_key, bewegungen.lt_key AS lt_key, bewegungen_kopf.text as text, bewegungen_kopf.belegnr as belegnr, bewegungen.bemerkung as bemerkung, bewegungen_kopf.userfield1 as userfield1, bewegungen_kopf.userfield2 as userfield2, bewegungen_kopf.userfield3 as userfield3, bewegungen_kopf.create_user as create_user, bewegungen_kopf.create_time as create_time, bewegungen_kopf.edit_user as edit_user, bewegungen_kopf.edit_time as edit_time FROM bewegungen INNER JOIN bewegungen_kopf ON bewegungen_kopf.key = bewegungen.bewegungen_kopf_key WHERE bewegungen_kopf.tp1_key IN ( " & mainkeys & ") AND bewegungen_kopf.tp2_key IN (" & tp_keys & ") AND bewegungen.lt_key IN (" & lt_keys & ")" & filterfelder & filterdatum1 _
                           & " UNION " _
                           & "SELECT bewegungen.key as key, bewegungen_kopf_key as kopf_key, bewegungen_kopf.zeit as zeit, tp2_lt as Eingang, tp2_lt_multi as Eingang_multifaktor, (tp2_lt * tp2_lt_multi) as VEingang, tp1_lt as Ausgang, tp1_lt_multi as Ausgang_multifaktor, (tp1_lt * tp1_lt_multi) as VAusgang, bewegungen_kopf.tp2_key AS main_tp_key, bewegungen_kopf.tp1_key AS selected_tp_key, bewegungen.lt_key AS lt_key, bewegungen_kopf.text as text, bewegungen_kopf.belegnr as belegnr, bewegungen.bemerkung as bemerkung, bewegungen_kopf.userfield1 as userfield1, bewegungen_kopf.userfield2 as userfield2, bewegungen_kopf.userfield3 as userfield3, bewegungen_kopf.create_user as create_user, bewegungen_kopf.create_time as create_time, bewegungen_kopf.edit_user as edit_user, bewegungen_kopf.edit_time as edit_time FROM bewegungen INNER JOIN bewegungen_kopf ON bewegungen_kopf.key = bewegungen.bewegungen_kopf_key WHERE bewegungen_kopf.tp2_key IN (" & mainkeys & ") AND bewegungen_kopf.tp1_key IN (" & tp_keys & ") AND bewegungen.lt_key IN (" & lt_keys & ")" & filterfelder & filterdatum1

        ' The query unions both booking directions. When a main key is tp1, tp1_lt is Eingang;
        ' when it is tp2, the columns swap, so every row reads from the main partner's side.
        ' VEingang is quantity times multiplier, e.g. 5 * 2 = 10. Field and date filters are
        ' appended to each half. UNION drops rows that are identical in every column.
        Database.DBSpecial.FillDatasetWithDataAdapter(sSQL, ds, "bewegungen")

        ' Whole lookup tables are loaded so the relations below can resolve any key that appears
        ' in bewegungen.
        sSQL = "SELECT * FROM tauschpartner"
        Database.DBSpecial.FillDatasetWithDataAdapter(sSQL, ds, "tauschpartner")

        sSQL = "SELECT * FROM ladungstraeger"
        Database.DBSpecial.FillDatasetWithDataAdapter(sSQL, ds, "ladungstraeger")

        ' By default only rows with tp_key and lt_key of -1 are selected, so the bestand table
        ' still exists with its columns. The full table is read only when bestand_raus holds and
        ' no field filter is active.
        sSQL = "SELECT * FROM bestand WHERE tp_key = -1 AND lt_key = -1"
        If bestand_raus = True AndAlso filterfelder = "" Then
            sSQL = "SELECT * FROM bestand"
        End If
        Database.DBSpecial.FillDatasetWithDataAdapter(sSQL, ds, "bestand")

        ' Data sources are registered under the DataSet table names and explicitly enabled, so a
        ' loaded .frx that had them disabled still gets data.
        rep.RegisterData(ds)
        CType(rep.GetDataSource("bewegungen"), FastReport.Data.DataComponentBase).Enabled = True
        CType(rep.GetDataSource("tauschpartner"), FastReport.Data.DataComponentBase).Enabled = True
        CType(rep.GetDataSource("ladungstraeger"), FastReport.Data.DataComponentBase).Enabled = True
        CType(rep.GetDataSource("bestand"), FastReport.Data.DataComponentBase).Enabled = True

        bewegungenRep = rep.Dictionary.DataSources.FindByAlias("bewegungen")

        ' Each relation is deleted by name if the loaded file already has it and is then
        ' recreated. Without this, saving from the designer would keep adding duplicates, and old
        ' relations could point at stale sources.
        If Not IsNothing(rep.Dictionary.Relations.FindByName("ladungstraeger")) Then
            CType(rep.Dictionary.Relations.FindByName("ladungstraeger"), FastReport.Data.DataComponentBase).Delete()
        End If

        mainjoinLadungstraeger = rep.Dictionary.DataSources.FindByAlias("ladungstraeger")
        relation = New FastReport.Data.Relation()
        relation.Name = "ladungstraeger"
        relation.ParentDataSource = mainjoinLadungstraeger
        relation.ChildDataSource = bewegungenRep
        relation.ParentColumns = New String() {"key"}
        relation.ChildColumns = New String() {"lt_key"}
        rep.Dictionary.Relations.Add(relation)

        If Not IsNothing(rep.Dictionary.Relations.FindByName("tauschpartner_bewegungen1")) Then
            CType(rep.Dictionary.Relations.FindByName("tauschpartner_bewegungen1"), FastReport.Data.DataComponentBase).Delete()
        End If

        mainjoinTauschpartner = rep.Dictionary.DataSources.FindByAlias("tauschpartner")
        ' This relation joins tauschpartner to the counterpart key selected_tp_key. The next
        ' relation joins the same parent to main_tp_key, so a report can show both partners of a
        ' booking.
        relation3 = New FastReport.Data.Relation()
        relation3.Name = "tauschpartner_bewegungen1"
        relation3.ParentDataSource = mainjoinTauschpartner
        relation3.ChildDataSource = bewegungenRep
        relation3.ParentColumns = New String() {"key"}
        relation3.ChildColumns = New String() {"selected_tp_key"}
        rep.Dictionary.Relations.Add(relation3)

        If Not IsNothing(rep.Dictionary.Relations.FindByName("tauschpartner_bewegungen")) Then
            CType(rep.Dictionary.Relations.FindByName("tauschpartner_bewegungen"), FastReport.Data.DataComponentBase).Delete()
        End If

        mainjoinTauschpartner = rep.Dictionary.DataSources.FindByAlias("tauschpartner")
        relation2 = New FastReport.Data.Relation()
        relation2.Name = "tauschpartner_bewegungen"
        relation2.ParentDataSource = mainjoinTauschpartner
        relation2.ChildDataSource = bewegungenRep
        relation2.ParentColumns = New String() {"key"}
        relation2.ChildColumns = New String() {"main_tp_key"}
        rep.Dictionary.Relations.Add(relation2)

        If Not IsNothing(rep.Dictionary.Relations.FindByName("bestaende")) Then
            CType(rep.Dictionary.Relations.FindByName("bestaende"), FastReport.Data.DataComponentBase).Delete()
        End If

        bestandRep = rep.Dictionary.DataSources.FindByAlias("bestand")
        ' This is a two-column join: bestand rows match bookings on (tp_key, lt_key) =
        ' (main_tp_key, lt_key). With the default -1 query there are no matching parents.
        relation4 = New FastReport.Data.Relation()
        relation4.Name = "bestaende"
        relation4.ParentDataSource = bestandRep
        relation4.ChildDataSource = bewegungenRep
        relation4.ParentColumns = New String() {"tp_key", "lt_key"}
        relation4.ChildColumns = New String() {"main_tp_key", "lt_key"}
        rep.Dictionary.Relations.Add(relation4)

        ' Templates read these parameters by name. When the filter is off, the field values here
        ' are the blanked ones.
        rep.SetParameterValue("datum_ab", abdatum)
        rep.SetParameterValue("datum_bis", bisdatum)
        rep.SetParameterValue("filteractive", filteractive)
        rep.SetParameterValue("buchungnr", bewegungen_kopf_key)
        rep.SetParameterValue("belegnr", belegnr)
        rep.SetParameterValue("comment", comment)
        rep.SetParameterValue("text", text)
        rep.SetParameterValue("userfield1", userfield1)
        rep.SetParameterValue("userfield2", userfield2)
        rep.SetParameterValue("userfield3", userfield3)

        ' The display names and active flags let a template label or hide the three userfields.
        rep.SetParameterValue("userfield1_name", userfield1_name)
        rep.SetParameterValue("userfield2_name", userfield2_name)
        rep.SetParameterValue("userfield3_name", userfield3_name)

        rep.SetParameterValue("userfield1_active", userfield1_active)
        rep.SetParameterValue("userfield2_active", userfield2_active)
        rep.SetParameterValue("userfield3_active", userfield3_active)

        ' For a single partner, its email field is split on comma or semicolon and trimmed. For
        ' example, "a; b" gives two recipients, and an empty field gives one empty entry. Lists or
        ' subqueries clear the email settings instead.
        If tp_einfach Then
            tp = New clsTauschpartner
            tp.Load(CInt(tp_keys))
            tpa = tp.email.Trim.Split(CChar(","), CChar(";"))
            For i = 0 To tpa.Length - 1
                tpa(i) = tpa(i).Trim
            Next
            rep.EmailSettings.Recipients = tpa
            tp = Nothing
        Else
            rep.EmailSettings.Clear()
        End If

        ' The demo watermark goes only on reports loaded from a file, and only on the first
        ' ReportPage.
        If Not ReportFile = "" And ReportFile <> "<<NEW>>" Then
            If Not Licence.Valid Then
                'Wasserzeichen erzeugen
                tp2 = New FastReport.Watermark()
                tp2.Enabled = True
                tp2.Text = "DEMO DEMO DEMO DEMO"
                rep.Pages.OfType(Of FastReport.ReportPage).First().Watermark = tp2
            End If
        End If

        ' Editmode chooses between the viewer and the designer. The report is disposed once either
        ' returns.
        If Editmode = False Then
            rep.Show()
        Else
            rep.Design()
        End If

        ds = Nothing
        rep.Dispose()
    End Sub

    ''' <summary>
    ''' Each non-blank value adds one " AND" clause, and the result is empty when all are blank.
    ''' Blankness is tested on the trimmed value, but the untrimmed value, passed through
    ''' SQLConform, goes into LIKE, so any wildcards typed in act as patterns. For example, kopf_key
    ''' 42 and belegnr "R%" give " AND bewegungen_kopf.key = 42 AND bewegungen_kopf.belegnr LIKE
    ''' 'R%'". A kopf_key of 0 adds nothing.
    ''' </summary>
    Public Function GenerateFilterfelderSQL(ByVal kopf_key As Long, ByVal belegnr As String, ByVal comment As String, ByVal text As String, ByVal userfield1 As String, ByVal userfield2 As String, ByVal userfield3 As String) As String
        GenerateFilterfelderSQL = ""
        GenerateFilterfelderSQL &= IIf(kopf_key <> 0, " AND bewegungen_kopf.key = " & kopf_key, "")
        GenerateFilterfelderSQL &= IIf(Trim(belegnr) <> "", " AND bewegungen_kopf.belegnr LIKE '" & SQLConform(belegnr) & "'", "")
        GenerateFilterfelderSQL &= IIf(Trim(comment) <> "", " AND bewegungen.bemerkung LIKE '" & SQLConform(comment) & "'", "")
        GenerateFilterfelderSQL &= IIf(Trim(text) <> "", " AND bewegungen_kopf.text LIKE '" & SQLConform(text) & "'", "")
        GenerateFilterfelderSQL &= IIf(Trim(userfield1) <> "", " AND bewegungen_kopf.userfield1 LIKE '" & SQLConform(userfield1) & "'", "")
        GenerateFilterfelderSQL &= IIf(Trim(userfield2) <> "", " AND bewegungen_kopf.userfield2 LIKE '" & SQLConform(userfield2) & "'", "")
        GenerateFilterfelderSQL &= IIf(Trim(userfield3) <> "", " AND bewegungen_kopf.userfield3 LIKE '" & SQLConform(userfield3) & "'", "")
        Return GenerateFilterfelderSQL
    End Function

    ''' <summary>
    ''' The function has no declared return type and only returns the SQL text. The inner UNION
    ''' keeps key and kopf_key so that distinct bookings with equal amounts are not merged before
    ''' summing. The outer query groups by carrier and gives Saldo = Eingang - Ausgang, e.g. 10 - 4
    ''' = 6, with vSaldo computed likewise from the multiplied values. The filter arguments are
    ''' appended as given, so each must begin with " AND" or be empty.
    ''' </summary>
    Public Function GetSaldoString(ByVal mainkeys As String, ByVal tp_keys As String, ByVal lt_keys As String, ByVal filterfelder As String, Optional ByVal filterdatum1 As String = "", Optional ByVal filterdatum2 As String = "")
        Dim sSQL As String
        sSQL = "SELECT lt_kurzbez, lt_key, sum(Eingang) as Eingang, sum(Ausgang) as Ausgang, (sum(eingang)-sum(ausgang)) as Saldo, sum(vEingang) as vEingang, sum(vAusgang) as vAusgang, (sum(veingang)-sum(vausgang)) as vSaldo FROM (SELECT bewegungen.key as key, bewegungen_kopf_key as kopf_key, ladungstraeger.kurzbez AS lt_kurzbez, bewegungen.lt_key as lt_key, tp1_lt as Eingang, tp2_lt as Ausgang, (tp1_lt * tp1_lt_multi) as vEingang, (tp2_lt * tp2_lt_multi) as vAusgang FROM bewegungen INNER JOIN ladungstraeger ON ladungstraeger.key = bewegungen.lt_key INNER JOIN bewegungen_kopf ON bewegungen_kopf.key = bewegungen.bewegungen_kopf_key WHERE bewegungen_kopf.tp1_key IN (" & mainkeys & ") AND bewegungen_kopf.tp2_key IN (" & tp_keys & ") AND bewegungen.lt_key IN (" & lt_keys & ")" & filterdatum1 & filterdatum2 & filterfelder _
                & " UNION " _
                & "SELECT bewegungen.key as key, bewegungen_kopf_key as kopf_key, ladungstraeger.kurzbez AS lt_kurzbez, bewegungen.lt_key as lt_key, tp2_lt as Eingang, tp1_lt as Ausgang, (tp2_lt * tp2_lt_multi) as vEingang, (tp1_lt * tp1_lt_multi) as vAusgang FROM bewegungen INNER JOIN ladungstraeger ON ladungstraeger.key = bewegungen.lt_key INNER JOIN bewegungen_kopf ON bewegungen_kopf.key = bewegungen.bewegungen_kopf_key WHERE bewegungen_kopf.tp2_key IN (" & mainkeys & ") AND bewegungen_kopf.tp1_key IN (" & tp_keys & ") AND bewegungen.lt_key IN (" & lt_keys & ")" & filterdatum1 & filterdatum2 & filterfelder & ") AS sum GROUP BY lt_kurzbez, lt_key"
        Return sSQL
    End Function

End Module
