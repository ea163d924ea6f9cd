' Edits one booking (`clsBuchung`) in a dialog. The caller must set `buchung` before the form
' loads, because `Load` reads its `kopf_key`, `tp1` and `tp2`. `Load` then reads the DB settings,
' shows or hides the three user fields, binds the header controls to `buchung`, and fills the
' pallet chooser and the movement grid. A `kopf_key` of 0 marks a new booking: only new bookings
' get autonumbering, filled user-field dropdowns and double-check handlers, while existing ones
' show creator/editor info and the partner change buttons. Picking an entry in `cbnewlt` adds a
' movement row and rebuilds both grid and chooser. OK saves through `UpdateComplete` and reports
' the outcome to the caller in `BuchungDone`.
Imports System.ComponentModel

Public Class frmBuchung

    'stellt den aktuellen Buchungsstatz dar 
    Public buchung As clsBuchung

    'wird auf true gesetzt, wenn eine Buchung durchgeführt wurde
    Public BuchungDone As Boolean = False

    ''' <summary>
    ''' Filled once in `Load`; `ActivateDoubleCheckFields`, `cbnewlt_fill`, `ChangeTP`,
    ''' `SetAddUserlistButtonState` and `AddValueToUserlist` all read it afterwards, so none of them
    ''' may run before `Load`.
    ''' </summary>
    Private DBEinstellungen As New clsEinstellungenDB


    ''' <summary>
    ''' The order of steps matters: settings first, because the user-field loop reads them. Bindings
    ''' come before `Autonum`, so the generated text written into the control reaches `buchung`
    ''' through the `OnPropertyChanged` binding.
    ''' </summary>
    Private Sub frmBuchung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'mehrsprachigkeit
        ml.Language_Set(Me)

        'Einstellungen laden
        'erst ab Version 2.8 in DB gespeichert
        DBEinstellungen.Load()

        'userfields einblenden, wenn aktiv
        Dim aktiv As Boolean
        ' Control names are built from the index, e.g. i = 2 gives `lbluserfield2`, `cbuserfield2`
        ' and `btnadduserlist_2`; each must exist inside `FlowLayoutPanel1`, or the lookup returns
        ' `Nothing` and the `Visible` assignment throws.
        For i = 1 To 3
            aktiv = DBEinstellungen.userfield_active(i)
            With CType(gb_buchungsinfo.Controls("FlowLayoutPanel1"), FlowLayoutPanel)
                .Controls("lbluserfield" & i).Visible = aktiv
                .Controls("cbuserfield" & i).Visible = aktiv
                .Controls("btnadduserlist_" & i).Visible = aktiv
                If aktiv Then
                    Dim caption As String = DBEinstellungen.userfield_name(i)
                    ' An empty configured name falls back to the translated text `"userfield" &
                    ' i`.
                    If caption = "" Then
                        caption = ml.getML("userfield" & i)
                    End If
                    .Controls("lbluserfield" & i).Text = caption

                    'Dropdown-Felder nur befüllen, wenn es eine neue Buchung ist
                    If buchung.kopf_key = 0 Then
                        ' For an existing booking the dropdown stays unfilled and only the bound
                        ' `Text` shows the stored value.
                        Fill_Userfield(i, DBEinstellungen, DirectCast(.Controls("cbuserfield" & i), ComboBox), buchung.tp1.key, buchung.tp2.key)
                    End If

                End If

            End With
        Next

        'dtpzeit
        dtpzeit.Visible = Not DBEinstellungen.BuchungOhneZeit

        'Creator/Editorlabels setzen
        'Caption setzen
        If buchung.kopf_key <> 0 Then
            ' Shown as user and time separated by a slash.
            lbl_creatorinfo.Text = buchung.create_user & "/" & buchung.create_time
            lbl_editorinfo.Text = buchung.edit_user & "/" & buchung.edit_time
            btnchangetp1.Visible = True
            btnchangetp2.Visible = True
            ' E.g. `kopf_key` 42 appends `" [<translated BuchungNr> 42]"` to the window title.
            Me.Text = Me.Text & " [" & ml.getML("BuchungNr") & " " & buchung.kopf_key & "]"
        Else
            lbl_creatorinfo.Text = ""
            lbl_editorinfo.Text = ""
            btnchangetp1.Visible = False
            btnchangetp2.Visible = False
        End If

        'tps füllen
        FillTPs()

        ' Date and time pickers are bound to the same `zeit` property, so a change in either one
        ' writes the whole DateTime back to `buchung`.
        dtpdatum.DataBindings.Add("Value", buchung, "zeit", True, DataSourceUpdateMode.OnPropertyChanged)
        dtpzeit.DataBindings.Add("Value", buchung, "zeit", True, DataSourceUpdateMode.OnPropertyChanged)
        tbbelegnr.DataBindings.Add("Text", buchung, "belegnr", True, DataSourceUpdateMode.OnPropertyChanged)
        tbtext.DataBindings.Add("Text", buchung, "text", True, DataSourceUpdateMode.OnPropertyChanged)
        cbuserfield1.DataBindings.Add("Text", buchung, "userfield1", True, DataSourceUpdateMode.OnPropertyChanged)
        cbuserfield2.DataBindings.Add("Text", buchung, "userfield2", True, DataSourceUpdateMode.OnPropertyChanged)
        cbuserfield3.DataBindings.Add("Text", buchung, "userfield3", True, DataSourceUpdateMode.OnPropertyChanged)

        'Belegnr aus Autonum verwenden
        Autonum()

        'mögliche Paletten holen
        cbnewlt_fill()

        'grid füllen
        grdBuchung_Fill()

        'Double Checks aktivieren
        ActivateDoubleCheckFields()

    End Sub

    ''' <summary>
    ''' doublechecks laden und aktivieren
    ''' </summary>
    Private Sub ActivateDoubleCheckFields()

        'Doublechecks nur bei neuen Buchungen prüfen
        If buchung.kopf_key <> 0 Then Return

        'bereits geladen: DBEinstellungen.Load()

        'Doublechecks auswerten
        For Each itm As clsDoubleCheckField In DBEinstellungen.colDoublecheckfields
            ' Each checked field gets `DoubleCheck` on its `Validating` event; since this runs
            ' once from `Load`, each handler is attached at most once.
            If itm.Checked Then
                Select Case itm.eName
                    Case clsEinstellungenDB.DoubleCheckField.belegnr
                        AddHandler tbbelegnr.Validating, AddressOf DoubleCheck
                    Case clsEinstellungenDB.DoubleCheckField.text
                        AddHandler tbtext.Validating, AddressOf DoubleCheck
                    Case clsEinstellungenDB.DoubleCheckField.userfield1
                        AddHandler cbuserfield1.Validating, AddressOf DoubleCheck
                    Case clsEinstellungenDB.DoubleCheckField.userfield2
                        AddHandler cbuserfield2.Validating, AddressOf DoubleCheck
                    Case clsEinstellungenDB.DoubleCheckField.userfield3
                        AddHandler cbuserfield3.Validating, AddressOf DoubleCheck
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' The column name is the control name minus its first two characters, e.g. `tbbelegnr` gives
    ''' `belegnr` and `cbuserfield1` gives `userfield1`, so control names must equal
    ''' `bewegungen_kopf` column names plus a two-letter prefix. `sender.name` is late-bound.
    ''' </summary>
    Private Sub DoubleCheck(ByVal sender As Object, ByVal e As System.EventArgs)

        'feldname ist name ohne prefix
        Dim feldname As String = sender.name.ToString.Substring(2)

        Dim value As String = sender.text.ToString
        Dim sql As String
        ' The column name goes into the statement as it is; only the value passes through
        ' `SQLConform`.
        sql = "SELECT COUNT(" & feldname & ") FROM bewegungen_kopf WHERE " & feldname & " = '" & SQLConform(value) & "'"
        Dim ds As DataSet = Database.DBSpecial.GetDataset(sql)

        'Wert NICHT UNIQUE
        If CInt(ds.Tables("table").Rows(0).Item(0)) > 0 Then
            ' Only informs the user: validation is not cancelled and focus leaves the field with
            ' the duplicate value.
            MessageBox.Show(ml.getML("message033"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ''' <summary>
    ''' Writes the next number into the configured field of a new booking, using the system values
    ''' `AutonumField`, `AutonumNextNum`, `AutonumMask` and `AutonumEditable`.
    ''' </summary>
    Private Sub Autonum()

        'Abfragen der DB-eInstellungen: 
        '1. Welches Feld ist Autonum
        '2. Autonummask
        '3. AutonumNext
        If buchung.kopf_key <> 0 Then Return

        Dim TextboxWithAutonum As clsEinstellungenDB.AutonumField
        ' `Enum.IsDefined` with a string matches member names only, so the stored value must be a
        ' name such as `belegnr`; a numeric string or an empty value leaves autonumbering off.
        Dim AutonumField As String = Database.SystemGet("AutonumField")

        'Ist Autonum aktiv?
        If Not [Enum].IsDefined(GetType(clsEinstellungenDB.AutonumField), AutonumField) Then
            Return
        Else
            ' `Enum.Parse` returns Object, which is converted implicitly to the enum.
            TextboxWithAutonum = [Enum].Parse(GetType(clsEinstellungenDB.AutonumField), AutonumField)

        End If

        'passende Textbox holen 
        Dim TargetControl As Control
        Select Case TextboxWithAutonum
            Case clsEinstellungenDB.AutonumField.inactive 'autonum ist inaktiv -> keine Aktion nötig
                Return
            Case clsEinstellungenDB.AutonumField.belegnr
                TargetControl = tbbelegnr
            Case clsEinstellungenDB.AutonumField.text
                TargetControl = tbtext
            Case clsEinstellungenDB.AutonumField.userfield1
                TargetControl = cbuserfield1
            Case clsEinstellungenDB.AutonumField.userfield2
                TargetControl = cbuserfield2
            Case clsEinstellungenDB.AutonumField.userfield3
                TargetControl = cbuserfield3
            ' Any other defined member writes into `tbbelegnr`.
            Case Else
                TargetControl = tbbelegnr
        End Select

        'Wert aus Einstellungen holen?
        Dim NextNum As Integer
        Dim nextnum_s As String = Database.SystemGet("AutonumNextNum")
        ' A missing or non-numeric counter starts at 1.
        If IsNumeric(nextnum_s) Then
            NextNum = CInt(nextnum_s)
        Else
            NextNum = 1
        End If

        'Format
        Dim AutonumMask As String = Database.SystemGet("AutonumMask")
        ' An empty mask becomes `"#"`, so the field receives just the number.
        If AutonumMask = "" Then AutonumMask = "#"

        'Maske auswerten

        Dim hSearch, hDigit As String
        Dim StartPos As Integer
        Dim DigitCount As Integer
        Dim AutonumPerformed As Boolean = False
        ' Each pass replaces the leftmost run of `#` with the number, zero-padded to the run
        ' length. E.g. mask `RE-###/##` with `NextNum` 7: the first run gives `RE-007/##`, the
        ' second gives `RE-007/07`. All runs get the same number. A number wider than its run is
        ' written in full, e.g. 1234 into `##` gives `1234`.
        While AutonumMask.Contains("#")
            StartPos = AutonumMask.IndexOf("#")
            DigitCount = 1
            While True
                ' Stops when the run reaches the end of the mask.
                If (StartPos + DigitCount) >= AutonumMask.Length Then Exit While
                ' Looks at exactly one character after the current run; the index found is always
                ' above 0 here, so `<= 0` means "no `#` there".
                If AutonumMask.IndexOf("#", StartPos + DigitCount, 1) <= 0 Then
                    Exit While
                Else
                    DigitCount += 1
                End If
            End While
            hSearch = StrDup(DigitCount, "#")
            hDigit = Format(NextNum, StrDup(DigitCount, "0"))
            ' Only the run at StartPos is replaced. The loop ends once no '#' is left.
            AutonumMask = AutonumMask.Remove(StartPos, hSearch.Length).Insert(StartPos, hDigit)
            AutonumPerformed = True
        End While

        ' The counter advances only if the mask held a `#`; a mask without one is written
        ' literally and the counter stays. It is stored while the form loads, before any save, so
        ' closing without OK still uses up the number.
        If AutonumPerformed Then
            Database.SystemSet("AutonumNextNum", CStr(NextNum + 1))
        End If

        'wert übertragen
        TargetControl.Text = AutonumMask

        'Enabled übertragen
        TargetControl.Enabled = IIf(Database.SystemGet("AutonumEditable") = "1", True, False)
        ' The control stays editable only if `AutonumEditable` is `"1"`.
        TargetControl = Nothing


    End Sub

    ''' <summary>
    ''' Rebuilds all columns from scratch on every call, so it can be called again after
    ''' `AddBewegung` to show the new row.
    ''' </summary>
    Private Sub grdBuchung_Fill()

        Dim kolumn As DataGridViewColumn

        With grdBuchung
            .RowHeadersVisible = False
            .Columns.Clear()
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .MultiSelect = False
            ' Must be off before `DataSource` is set, otherwise the grid would add a column for
            ' every property of the movement objects.
            .AutoGenerateColumns = False

            .DataSource = buchung.bewegungen

            'keys

            kolumn = New DataGridViewTextBoxColumn
            ' The key columns get fixed names so they can be found by name and hidden at the end;
            ' captions of the visible columns are translated texts.
            kolumn.DataPropertyName = "lt_key"
            kolumn.Name = "lt_key"
            .Columns.Add(kolumn)

            kolumn = New DataGridViewTextBoxColumn
            kolumn.DataPropertyName = "bewegung_key"
            kolumn.Name = "bewegung_key"
            .Columns.Add(kolumn)


            ' The pallet name is the only read-only column; `grdBuchung_CellEnter` tabs past it.
            kolumn = New DataGridViewTextBoxColumn
            kolumn.DataPropertyName = "kurzbez_lt"
            kolumn.Name = ml.getML("palett")
            kolumn.ReadOnly = True
            kolumn.Width = 85
            .Columns.Add(kolumn)

            kolumn = New DataGridViewTextBoxColumn
            kolumn.DataPropertyName = "tp1_lt"
            kolumn.Name = ml.getML("tp1lt")
            kolumn.Width = 95
            .Columns.Add(kolumn)

            kolumn = New DataGridViewTextBoxColumn
            kolumn.DataPropertyName = "tp1_lt_multi"
            kolumn.Name = ml.getML("tp1ltmulti")
            kolumn.Width = 65
            .Columns.Add(kolumn)

            kolumn = New DataGridViewTextBoxColumn
            kolumn.DataPropertyName = "tp2_lt"
            kolumn.Name = ml.getML("tp2lt")
            kolumn.Width = 95
            .Columns.Add(kolumn)

            kolumn = New DataGridViewTextBoxColumn
            kolumn.DataPropertyName = "tp2_lt_multi"
            kolumn.Name = ml.getML("tp2ltmulti")
            kolumn.Width = 65
            .Columns.Add(kolumn)

            kolumn = New DataGridViewTextBoxColumn
            kolumn.DataPropertyName = "bemerkung"
            kolumn.Name = ml.getML("comment")
            kolumn.Width = 110
            .Columns.Add(kolumn)

            ' Hidden rather than left out, so both keys stay part of each grid row.
            .Columns(.Columns("lt_key").Index).Visible = False
            .Columns(.Columns("bewegung_key").Index).Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Lists the load carriers not marked killed, sorted by `kurzbez`. If a carrier may not appear
    ''' twice in a booking, keys already used are excluded, e.g. movements with `lt_key` 3 and 5
    ''' give `AND key NOT IN (3,5)`; with no movements no filter is added.
    ''' </summary>
    Private Sub cbnewlt_fill()
        Dim sql As String = ""
        Dim LTFilter As String = ""

        'wenn keine mehrfaehligen LT erlaubt sind: nur LT anzeigen, welche noch nicht verwendet werden
        If Not DBEinstellungen.BuchungAllowMultiLT Then
            Dim LTGehabt As String = ""
            For Each itm As clsBewegungen In buchung.bewegungen
                If LTGehabt <> "" Then LTGehabt = LTGehabt & ","
                LTGehabt = LTGehabt & itm.lt_key
            Next
            If LTGehabt <> "" Then
                LTFilter = "AND key NOT IN (" & LTGehabt & ")"
            End If
        End If

        sql = "SELECT kurzbez, key " & _
              "FROM ladungstraeger WHERE killed = 0 " & LTFilter & _
              " ORDER BY kurzbez"

        'eventhandler kurz aus- und einschalten, damit es wahrend des Befüllens nicht zu BuchungNeueBewegung kommt
        RemoveHandler cbnewlt.SelectedValueChanged, AddressOf cbnewlt_SelectedValueChanged
        ' Expects the dataset to contain a table named `table`, as `DoubleCheck` does.
        cbnewlt.DataSource = Database.DBSpecial.GetDataset(sql).Tables("table")
        cbnewlt.ValueMember = "key"
        cbnewlt.DisplayMember = "kurzbez"
        ' Nothing stays selected, so choosing the first entry also adds it.
        cbnewlt.SelectedIndex = -1
        ' Attached only after the reset, so the handler fires only when the user picks an entry.
        AddHandler cbnewlt.SelectedValueChanged, AddressOf cbnewlt_SelectedValueChanged
    End Sub

    'da die cellenter - Eigenschaft (TAB) nicht möchte, muss ich selbst event cellenter abfangen
    Private Sub grdBuchung_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdBuchung.CellEnter
        ' Any read-only cell entered by mouse or key sends TAB to the focused window, which moves
        ' on to the next cell.
        With DirectCast(sender, DataGridView)
            If .Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then
                SendKeys.Send("{TAB}")
            End If
        End With
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves only if some movement has `tp1_lt` or `tp2_lt` above 0. Without such a movement, an
    ''' existing booking asks `message019`: No aborts, Yes saves anyway. A new booking closes
    ''' unsaved with `BuchungDone` False.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        'alle Werte dieses Datensatzes in die DB schreiben

        'sind pallettenbewegungen ausgefüllt?
        Dim LadungstraegerBewegung As Boolean = False
        For Each itm As clsBewegungen In buchung.bewegungen
            If itm.tp1_lt > 0 Or itm.tp2_lt > 0 Then
                LadungstraegerBewegung = True
                Exit For
            End If
        Next
        If Not LadungstraegerBewegung Then
            If buchung.kopf_key <> 0 Then
                If MessageBox.Show(ml.getML("message019"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            Else
                BuchungDone = False
                Me.Close()
                Exit Sub
            End If
        End If

        Dim Result As Boolean
        ' Wait cursor covers the save of header and movements; it is reset before any message box.
        Cursor = Cursors.WaitCursor

        'Fehler #74: Update bei Kopf und Bewegungsdaten ausführen
        Result = buchung.UpdateComplete()

        Cursor = Cursors.Arrow
        ' On failure the form stays open and `BuchungDone` keeps its value, so the user can retry.
        If Not Result Then
            MessageBox.Show(ml.getML("message002"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            'bei erfolgter Buchung invoicing aufrufen 
            If cbtbeleg.CheckState = CheckState.Checked Then

                'eingabe der zugehörigen lts für diese buchung abholen
                Dim lts As String = ""

                ' Comma list of every movement's carrier key, e.g. `"3,5"`, passed with both
                ' partner keys and `kopf_key` so the report covers this booking.
                For Each itm As clsBewegungen In buchung.bewegungen
                    If lts <> "" Then lts = lts & ","
                    lts = lts & itm.lt_key
                Next

                MakeAuswertung(buchung.tp1.key, buchung.tp2.key, lts, Nothing, Nothing, True, "", "", "", "", "", "", buchung.kopf_key, False, My.Settings.standardtbeleg)
            End If

            BuchungDone = True
            Me.Close()
        End If
    End Sub

    Private Sub cbnewlt_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbnewlt.SelectedValueChanged
        'eine neue zeile zum grid hinzufügen
        buchung.AddBewegung(0, CInt(cbnewlt.SelectedValue), Nothing, 1, Nothing, 1, "")
        grdBuchung_Fill()

        'list mit ltkey's generieren, welche es noch zur auswahl gibt
        cbnewlt_fill()
    End Sub

    Private Sub grdBuchung_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdBuchung.DataError
        ' Shown for every grid data error, e.g. text typed into a numeric quantity cell.
        MessageBox.Show(ml.getML("message005"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        e.Cancel = False
    End Sub

    Private Sub btnchangetp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchangetp1.Click
        ChangeTP(1)
    End Sub
    Private Sub btnchangetp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchangetp2.Click
        ChangeTP(2)
    End Sub

    ''' <summary>
    ''' Hands both current partner keys, the number of the side to change and the partner groups to
    ''' the default instance of `frmBuchungTPchange`. On OK only that side is reloaded and the
    ''' labels are redrawn.
    ''' </summary>
    Private Sub ChangeTP(ByVal TPNumber As Integer)

        frmBuchungTPchange.tpnumber = TPNumber
        frmBuchungTPchange.TPKey_forbidden_1 = buchung.tp1.key
        frmBuchungTPchange.TPKey_forbidden_2 = buchung.tp2.key
        frmBuchungTPchange.TPGruppen = DBEinstellungen.TPGruppen

        frmBuchungTPchange.ShowDialog(Me)
        If frmBuchungTPchange.DialogResult = Windows.Forms.DialogResult.OK Then

            Select Case TPNumber
                Case 1
                    buchung.tp1.Load(frmBuchungTPchange.TPKey)
                Case 2
                    buchung.tp2.Load(frmBuchungTPchange.TPKey)
            End Select
            FillTPs()
        End If
        ' Clearing the default instance disposes it, so the next call starts with a new dialog and
        ' no leftover values.
        frmBuchungTPchange = Nothing
    End Sub


    Private Sub FillTPs()
        ' Five-line address block: `kurzbez`, `bez1`, `bez2`, a blank line, then country, postcode
        ' and city.
        lblTP1.Text = buchung.tp1.kurzbez & vbNewLine & buchung.tp1.bez1 & vbNewLine & buchung.tp1.bez2 & vbNewLine & vbNewLine & buchung.tp1.land & " " & buchung.tp1.plz & " " & buchung.tp1.ort
        lblTP2.Text = buchung.tp2.kurzbez & vbNewLine & buchung.tp2.bez1 & vbNewLine & buchung.tp2.bez2 & vbNewLine & vbNewLine & buchung.tp2.land & " " & buchung.tp2.plz & " " & buchung.tp2.ort
    End Sub


    ''' <summary>
    ''' die add-buttons aktivieren oder deaktivieren (je nachdem, ob schon in der liste vorhanden)
    ''' </summary>
    Public Sub SetAddUserlistButtonState(ByVal UserfieldNo As Integer, ByVal sender As Object)
        'aktiv?
        If Not DBEinstellungen.userfield_active(UserfieldNo) Then Exit Sub

        'nur bei Listen
        If DBEinstellungen.Userfield_FillType(UserfieldNo) <> clsEinstellungenDB.UserfieldFillTypes.Userlist Then Exit Sub


        'ist der wert schon in der liste vorhanden? 
        Dim addbtn As Button
        ' The add button ends up enabled only for an active user field of type `Userlist` whose
        ' text is non-blank and matches no item's `value` column. The match is case-sensitive and
        ' uses the untrimmed text, e.g. list entry `Berlin` and typed `berlin` enables it. Items
        ' must be `DataRowView`s.
        With CType(sender, ComboBox)
            addbtn = CType(gb_buchungsinfo.Controls("FlowLayoutPanel1").Controls("btnadduserlist_" & UserfieldNo), Button)

            'wert in der ComboBox widerfindbar?
            If .Text.Trim = "" Then
                addbtn.Enabled = False
                Exit Sub
            End If

            For Each itm As DataRowView In .Items
                If itm.Row.Item("value").ToString = .Text Then
                    addbtn.Enabled = False
                    Exit Sub
                End If
            Next
        End With

        addbtn.Enabled = True

    End Sub

    Private Sub btnadduserlist_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadduserlist_1.Click
        ' Passes the text as typed, without trimming.
        AddValueToUserlist(1, cbuserfield1.Text)
    End Sub

    Private Sub btnadduserlist_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadduserlist_2.Click
        AddValueToUserlist(2, cbuserfield2.Text)
    End Sub

    Private Sub btnadduserlist_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadduserlist_3.Click
        AddValueToUserlist(3, cbuserfield3.Text)
    End Sub

    Private Sub cbuserfield1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbuserfield1.Validating
        ' Runs whenever focus leaves the combobox, so the add button follows the last entered
        ' text.
        SetAddUserlistButtonState(1, sender)
    End Sub

    Private Sub cbuserfield2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbuserfield2.Validating
        SetAddUserlistButtonState(2, sender)
    End Sub

    Private Sub cbuserfield3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbuserfield3.Validating
        SetAddUserlistButtonState(3, sender)
    End Sub


    ''' <summary>
    ''' fügt die eingabe in der combobox der listendatei hinzu
    ''' </summary>
    Private Sub AddValueToUserlist(ByVal UserfieldNo As Integer, ByVal Value As String)
        ' Creates the list for this field number, adds the single value and writes it to the DB.
        Dim ulist As New clsUserlist(UserfieldNo)
        Dim uldata As New clsUserlistData()
        uldata.value = Value
        ulist.AddData(uldata)
        ulist.WriteToDB()
        uldata = Nothing
        ulist = Nothing

        'Dropdown neu befüllen und schauen, ob der Button aktiv ist
        With CType(gb_buchungsinfo.Controls("FlowLayoutPanel1"), FlowLayoutPanel)
            ' Refills the dropdown so the new value appears among its items.
            Fill_Userfield(UserfieldNo, DBEinstellungen, DirectCast(.Controls("cbuserfield" & UserfieldNo), ComboBox), buchung.tp1.key, buchung.tp2.key)
        End With
        ' Disabled directly, since the value just added is now in the list.
        CType(gb_buchungsinfo.Controls("FlowLayoutPanel1").Controls("btnadduserlist_" & UserfieldNo), Button).Enabled = False
    End Sub

End Class
