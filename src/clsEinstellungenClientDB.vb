''' <summary>
''' Enthält die Clientdaten von allen Einstellungen
''' </summary>
Public Class clsEinstellungenClient
    ''' <summary>
    ''' Dirty flag. The DBType, analyspath, standardTBeleg, DBautoconnect and IsDBType setters
    ''' always set it, and Language sets it only when the value differs. The Licence setter does not
    ''' set it. Neither Load nor UpdateAll clears it, so only the Changed setter resets it.
    ''' </summary>
    Private bChanged As Boolean = False

    ''' <summary>
    ''' DB-Autoconnect
    ''' </summary>
    Private bdbautoconnect As Boolean = False

    ''' <summary>
    ''' Datenbanktyp
    ''' </summary>
    Private eDBType As clsDatenbank.DBTypes


    ''' <summary>
    ''' Liste der auruferbaren Sprachen
    ''' </summary>
    Public colLanguages As New List(Of String)

    ''' <summary>
    ''' Gewählte Sprache
    ''' </summary>
    Private sLanguage As String
    ''' <summary>
    ''' Both start as "" so their getters return an empty string rather than Nothing before Load has
    ''' run.
    ''' </summary>
    Private sStandardTBeleg As String = ""
    Private sReportPath As String = ""

    ''' <summary>
    ''' Created with the object. Load calls its load and UpdateAll stores its CodedString, so
    ''' replacing it through Licence changes what gets saved without flagging a change.
    ''' </summary>
    Private oLicence As New clsLicence

    ''' <summary>
    ''' Checkt, ob DBType eine bestimmte Datenbankflag ist.
    ''' </summary>
    ''' <param name="DBType">Zu prüfender Datenbanktyp</param>
    Default Public Property IsDBType(ByVal DBType As clsDatenbank.DBTypes) As Boolean
        Get
            ' An exact equality test, not a flag test: only the one type currently held reads as
            ' True.
            If eDBType = DBType Then Return True
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Assigning False does nothing, so eDBType keeps its value and no change is flagged.
            ' For example, IsDBTypeSQLite = False while SQLite is selected leaves SQLite selected.
            ' Assigning True for the type already held still flags a change.
            If value = True Then
                eDBType = DBType
                bChanged = True
            End If

        End Set
    End Property


    ''' <summary>
    ''' Prüft, ob Datenbanktyp-Flag auf SQLite eingestellt.
    ''' </summary>
    ''' <value>Zu setzendes Flag</value>
    ''' <returns>Gesetztes Flag</returns>
    Public Property IsDBTypeSQLite() As Boolean
        Get
            ' Both wrapper properties go through the default property. With eDBType = PostgreSQL,
            ' this returns False and IsDBTypePostgreSQL returns True.
            Return Me.IsDBType(clsDatenbank.DBTypes.SQLite)
        End Get
        Set(ByVal value As Boolean)
            Me.IsDBType(clsDatenbank.DBTypes.SQLite) = value

        End Set
    End Property

    ''' <summary>
    ''' Prüft, ob Datenbanktyp-Flag auf PostgreSQL eingestellt.
    ''' </summary>
    ''' <value>Zu setzendes Flag</value>
    ''' <returns>Gesetztes Flag</returns>
    Public Property IsDBTypePostgreSQL() As Boolean
        Get
            Return Me.IsDBType(clsDatenbank.DBTypes.PostgreSQL)
        End Get
        Set(ByVal value As Boolean)
            Me.IsDBType(clsDatenbank.DBTypes.PostgreSQL) = value
        End Set
    End Property


    ''' <summary>
    ''' Enthält die gewählte Datenbank als ENUM
    ''' </summary>
    Public Property DBType() As clsDatenbank.DBTypes
        Get
            Return eDBType
        End Get
        Set(ByVal value As clsDatenbank.DBTypes)
            ' Flags a change even when the new value equals the current one.
            eDBType = value
            bChanged = True
        End Set
    End Property
    Public Property Licence() As clsLicence
        Get
            Return oLicence
        End Get
        Set(ByVal value As clsLicence)
            oLicence = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by sReportPath, and saved to and loaded from My.Settings.analyspath.
    ''' </summary>
    Public Property analyspath() As String
        Get
            Return sReportPath
        End Get
        Set(ByVal value As String)
            sReportPath = value
            bChanged = True
        End Set
    End Property

    Public Property standardTBeleg() As String
        Get
            Return sStandardTBeleg
        End Get
        Set(ByVal value As String)
            sStandardTBeleg = value
            bChanged = True
        End Set
    End Property


    ''' <summary>
    ''' Rückgelieferte Sprache
    ''' </summary>
    Public Property Language() As String
        Get
            Return sLanguage
        End Get
        Set(ByVal value As String)
            ' VB string comparison treats Nothing and "" as equal, so setting "" while sLanguage
            ' is still Nothing does not flag a change.
            If sLanguage <> value Then
                sLanguage = value
                bChanged = True
            End If

        End Set
    End Property

    ''' <summary>
    ''' Datenbank beim Start automatisch verbinden
    ''' </summary>
    Public Property DBautoconnect() As Boolean
        Get
            Return bdbautoconnect
        End Get
        Set(ByVal value As Boolean)
            bdbautoconnect = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Enthält, ob sich die Daten im Vergleich zur DB geändert haben, bzw. bevor aktualisiert wurde, geändert haben.
    ''' </summary>
    Public Property Changed() As Boolean
        Get
            ' Callers reset the flag here after saving, because UpdateAll and Load leave it
            ' untouched.
            Return bChanged
        End Get
        Set(ByVal value As Boolean)
            bChanged = value
        End Set
    End Property

    Public Sub New()
        ' With this default, IsDBTypeSQLite reads True on a fresh object until Load runs.
        eDBType = clsDatenbank.DBTypes.SQLite
    End Sub

    ''' <summary>
    ''' Aktualisiert alle Clientdaten in Datei und Lastdb
    ''' </summary>
    Public Sub UpdateAll()

        ' Each value is assigned to My.Settings first, and a single Save at the end writes them
        ' all.
        My.Settings.DBAutoconnect = bdbautoconnect
        ' CStr of an enum gives its numeric value as text, not the member name. Load reads it back
        ' through GetDBType rather than directly.
        My.Settings.DBType = CStr(eDBType)
        My.Settings.Licence = oLicence.CodedString


        'Sprache ändern
        ml.SetLanguageinLangFile(sLanguage)
        ' The language goes to two places: the language file and the in-memory ml.gLang, which
        ' Load reads back into sLanguage.
        ml.gLang = sLanguage


        My.Settings.standardtbeleg = sStandardTBeleg
        My.Settings.analyspath = sReportPath


        ' Save must come last so every assignment above is included. MySettings reassigns each
        ' setting in its SettingsSaving handler before writing.
        My.Settings.Save()



    End Sub

    ''' <summary>
    ''' Holt die Daten aus DB, Zwischenablage, etc.
    ''' </summary>
    Public Sub Load()
        ' Overwrites the in-memory values from My.Settings and the language module without
        ' touching the dirty flag.
        bdbautoconnect = My.Settings.DBAutoconnect
        eDBType = GetDBType()
        oLicence.load()


        ' Replaces the list object itself, so code still holding the old list keeps seeing the old
        ' languages.
        colLanguages = ml.getLangs(ml.gLangFile)
        sLanguage = ml.gLang
        sStandardTBeleg = My.Settings.standardtbeleg
        sReportPath = My.Settings.analyspath

        If IsNothing(Database) Then Return


    End Sub

End Class

''' <summary>
''' Enthält die DBdaten der Einstellungen
''' </summary>
Public Class clsEinstellungenDB
    ''' <summary>
    ''' Dirty flag for the database settings. It is set by the setters, by DataHasChanged from
    ''' either group list, and by CheckChange of each double-check field. Only the constructor and
    ''' the Changed setter clear it.
    ''' </summary>
    Private bChanged As Boolean

    ''' <summary>
    ''' Values run from inactive = 0 to userfield3 = 5. Members are stored in the database by name
    ''' and parsed back by name, so renaming one makes stored values fall back to inactive.
    ''' </summary>
    Public Enum AutonumField
        inactive
        belegnr
        text
        userfield1
        userfield2
        userfield3
    End Enum

    ''' <summary>
    ''' Mirrors AutonumField without inactive, so names and numbers match. For example,
    ''' DoubleCheckField.userfield2 = 4 = AutonumField.userfield2.
    ''' </summary>
    Public Enum DoubleCheckField
        belegnr = AutonumField.belegnr
        text = AutonumField.text
        userfield1 = AutonumField.userfield1
        userfield2 = AutonumField.userfield2
        userfield3 = AutonumField.userfield3
    End Enum


    ''' <summary>
    ''' Stored by member name. A name that is unknown in the database loads as NoAutoFill.
    ''' </summary>
    Public Enum UserfieldFillTypes
        NoAutoFill
        AutoFill
        Userlist
    End Enum

    ''' <summary>
    ''' Starts at 1, giving FillFromTP = 1 and FillGlobal = 2. Stored by name, and an unknown name
    ''' loads as FillFromTP.
    ''' </summary>
    Public Enum UserfieldAutoFillTypes
        FillFromTP = 1
        FillGlobal
    End Enum


    ''' <summary>
    ''' The constructor fills this with one entry for each AutonumField member, inactive included,
    ''' which makes six entries.
    ''' </summary>
    Public colAutonumfields As New List(Of clsAutonumfield)
    Public colBenutzer As New List(Of clsBenutzer)
    ''' <summary>
    ''' Users queued for deletion. DeleteAllKilledBenutzer calls Kill on each one but does not empty
    ''' the list.
    ''' </summary>
    Public colKilledBenutzer As List(Of clsBenutzer)
    ''' <summary>
    ''' Filled by Load, which appends one entry per DoubleCheckField member each time it runs.
    ''' </summary>
    Public colDoublecheckfields As New List(Of clsDoubleCheckField)

    Private sAdminKennwort As String
    Private bBenutzersteuerung As Boolean
    ''' <summary>
    ''' Each array declared with (3) has indices 0 to 3. The constructor, Load and UpdateAll use
    ''' only 1 to 3, so the index equals the userfield number.
    ''' </summary>
    Private suserfield_name(3) As String
    Private buserfield_active(3) As Boolean
    Private eUserfield_FillType(3) As UserfieldFillTypes
    Private bUserfield_FillFromSelection(3) As Boolean
    Private eUserfield_AutofillType(3) As UserfieldAutoFillTypes
    Private bBuchungOhneZeit As Boolean
    Private bBuchungAllowMultiLT As Boolean
    Private iDBcheckIntervall As Integer

    Private iAutonumNextNum As Integer
    ''' <summary>
    ''' Gate for saving the next number. Only after UnlockAutonumberNextNum does UpdateAll write
    ''' AutonumNextNum, so setting AutonumberNextNum alone marks a change that never reaches the
    ''' database.
    ''' </summary>
    Private bAutonumNextNumUnlocked As Boolean = False
    Private sAutonumMask As String
    Private bAutonumEditable As Boolean
    Private cAutonumField As clsAutonumfield

    ''' <summary>
    ''' Both are Nothing until Load creates them, and UpdateAll calls WriteToDB on both, so Load
    ''' must run before UpdateAll. WithEvents routes their DataHasChanged events to
    ''' GruppeHasChanged.
    ''' </summary>
    Friend WithEvents LTGruppen As clsGruppeWithGroups
    Friend WithEvents TPGruppen As clsGruppeWithGroups

    ''' <summary>
    ''' Fülltyp eines Userfelds
    ''' </summary>
    ''' <param name="UserfieldNo">Userfield Nr.</param>
    Default Public Property Userfield_FillType(ByVal UserfieldNo As Integer) As UserfieldFillTypes
        Get
            ' As the default property, settings(2) reads userfield 2. Indices 0 to 3 are valid,
            ' and 4 throws IndexOutOfRangeException.
            Return eUserfield_FillType(UserfieldNo)
        End Get
        Set(ByVal value As UserfieldFillTypes)
            eUserfield_FillType(UserfieldNo) = value
            bChanged = True
        End Set
    End Property


    ''' <summary>
    ''' Gruppe nur bei Auswahl aktualisieren
    ''' </summary>
    ''' <param name="UserfieldNo">Userfield Nr.</param>
    Public Property Userfield_FillFromSelection(ByVal UserfieldNo As Integer) As Boolean
        Get
            Return bUserfield_FillFromSelection(UserfieldNo)
        End Get
        Set(ByVal value As Boolean)
            bUserfield_FillFromSelection(UserfieldNo) = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Auto-anzeige setzen
    ''' </summary>
    ''' <param name="UserfieldNo">Userfield Nr.</param>
    Public Property Userfield_AutofillType(ByVal UserfieldNo As Integer) As UserfieldAutoFillTypes
        Get
            Return eUserfield_AutofillType(UserfieldNo)
        End Get
        Set(ByVal value As UserfieldAutoFillTypes)
            eUserfield_AutofillType(UserfieldNo) = value
            bChanged = True
        End Set
    End Property


    ''' <summary>
    ''' Prüfen, ob die Datenbank verändert wurde
    ''' </summary>
    Public Property Changed() As Boolean
        Get
            Return bChanged
        End Get
        Set(ByVal value As Boolean)
            bChanged = value
        End Set
    End Property


    ''' <summary>
    ''' Nächste Nummer in der DB
    ''' </summary>
    Public Property AutonumberNextNum() As Integer
        Get
            Return iAutonumNextNum
        End Get
        Set(ByVal value As Integer)
            iAutonumNextNum = value
            bChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Userfeld für Autonumierung
    ''' </summary>
    Public Property AutonumberField() As clsAutonumfield
        Get
            Return cAutonumField
        End Get
        Set(ByVal value As clsAutonumfield)
            ' UpdateAll stores only the ENUMName of this object, for example "userfield1".
            cAutonumField = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Maske der Autonummierung
    ''' </summary>
    Public Property AutonumberMask() As String
        Get
            Return sAutonumMask
        End Get
        Set(ByVal value As String)
            ' Load turns an empty stored mask back into "#", the same default the constructor
            ' sets.
            sAutonumMask = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Soll die automatische Nummer nachträglich updatbar sein?
    ''' </summary>
    Public Property AutonumberEditable() As Boolean
        Get
            Return bAutonumEditable
        End Get
        Set(ByVal value As Boolean)
            bAutonumEditable = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Intervall, in dem geprüft wird, ob die DB-Einstellungen des Clients noch übereinstimmen. 0 -> Kein Check.
    ''' </summary>
    Public Property DBcheckIntervall() As Integer
        Get
            ' UpdateAll writes this under "dbcheckintervall", but Load reads it through
            ' Database.getDBcheckIntervall instead of SystemGet.
            Return iDBcheckIntervall
        End Get
        Set(ByVal value As Integer)
            iDBcheckIntervall = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Buchung ohne Zeit eintragen?
    ''' </summary>
    Public Property BuchungOhneZeit() As Boolean
        Get
            Return bBuchungOhneZeit
        End Get
        Set(ByVal value As Boolean)
            bBuchungOhneZeit = value
            bChanged = True
        End Set
    End Property
    ''' <summary>
    ''' Buchung: Auch mehrer Lagertypen zulassen
    ''' </summary>
    Public Property BuchungAllowMultiLT() As Boolean
        Get
            Return bBuchungAllowMultiLT
        End Get
        Set(ByVal value As Boolean)
            bBuchungAllowMultiLT = value
            bChanged = True
        End Set
    End Property


    ''' <summary>
    ''' Zeigt an, ob ein Userfeld aktiviert ist.
    ''' </summary>
    ''' <param name="UserfieldNo">Userfeldnr.</param>
    Public Property userfield_active(ByVal UserfieldNo As Integer) As Boolean
        Get
            Return buserfield_active(UserfieldNo)
        End Get
        Set(ByVal value As Boolean)
            buserfield_active(UserfieldNo) = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Saved under the key userfieldN_name. clsAutonumfield reads that key straight from the
    ''' database to label userfields.
    ''' </summary>
    Public Property userfield_name(ByVal UserfieldNo As Integer) As String
        Get
            Return suserfield_name(UserfieldNo)
        End Get
        Set(ByVal value As String)
            suserfield_name(UserfieldNo) = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Das Administratorkennwort
    ''' </summary>
    Public Property Adminkennwort() As String
        Get
            Return sAdminKennwort
        End Get
        Set(ByVal value As String)
            ' Held undecoded in memory. UpdateAll encodes it with CodeString(..., True) and Load
            ' decodes it with False.
            sAdminKennwort = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Enthält, ob die Benutzersteuerung aktiv ist
    ''' </summary>
    Public Property Benutzersteuerung() As Boolean
        Get
            Return bBenutzersteuerung
        End Get
        Set(ByVal value As Boolean)
            bBenutzersteuerung = value
            bChanged = True
        End Set
    End Property


    ''' <summary>
    ''' Any data change in either group list marks the whole settings object as changed.
    ''' </summary>
    Private Sub GruppeHasChanged() Handles LTGruppen.DataHasChanged, TPGruppen.DataHasChanged
        bChanged = True
    End Sub

    ''' <summary>
    ''' One-way: only the constructor sets the flag back to False.
    ''' </summary>
    Public Sub UnlockAutonumberNextNum()
        bAutonumNextNumUnlocked = True
    End Sub


    Public Sub New()
        bChanged = False
        colKilledBenutzer = New List(Of clsBenutzer)
        sAdminKennwort = ""
        bBenutzersteuerung = False

        ' Fills only userfields 1 to 3, matching the loops in Load and UpdateAll.
        For i = 1 To 3

            suserfield_name(i) = ""
            buserfield_active(i) = False
            eUserfield_FillType(i) = UserfieldFillTypes.NoAutoFill
            eUserfield_AutofillType(i) = UserfieldAutoFillTypes.FillFromTP
            bUserfield_FillFromSelection(i) = False


        Next

        bBuchungOhneZeit = False
        bBuchungAllowMultiLT = False

        iDBcheckIntervall = 0
        bAutonumEditable = False

        bAutonumNextNumUnlocked = False
        ' Building a clsAutonumfield for a userfield member queries Database, so the loop below
        ' needs the database available when this constructor runs.
        cAutonumField = New clsAutonumfield(AutonumField.inactive)
        sAutonumMask = "#"
        iAutonumNextNum = 1
        bAutonumNextNumUnlocked = False

        ' i iterates as Object, and each value is passed to the clsAutonumfield constructor, which
        ' takes an AutonumField.
        For Each AutonumfieldENUM In System.Enum.GetValues(GetType(AutonumField))
            colAutonumfields.Add(New clsAutonumfield(AutonumfieldENUM))
        Next

    End Sub

    ''' <summary>
    ''' Speichert alle Benutzer in collen
    ''' </summary>
    Public Sub UpdateAllBenutzer()
        For Each oBenutzer In colBenutzer
            oBenutzer.Update()
        Next
    End Sub

    ''' <summary>
    ''' Löscht alle Benutzer auf colKilledBenutzer
    ''' </summary>
    Public Sub DeleteAllKilledBenutzer()
        For Each oBenutzer In colKilledBenutzer
            oBenutzer.Kill()
        Next
    End Sub

    ''' <summary>
    ''' Speichert alle Einstellungen in der Datenbank
    ''' </summary>
    Public Sub UpdateAll()
        ' Users are saved first, then queued users are deleted, then the settings keys are
        ' written.
        UpdateAllBenutzer()
        DeleteAllKilledBenutzer()

        'einstellungen

        Database.SystemSet("benutzersteuerung", IIf(bBenutzersteuerung, "1", "0"))
        Database.SystemSet("adminkennwort", CodeString(sAdminKennwort, True))
        ' Booleans are stored as "1" or "0". Load treats only "1" as True, so any other stored
        ' text reads back as False.
        Database.SystemSet("BuchungOhneZeit", IIf(bBuchungOhneZeit, "1", "0"))
        Database.SystemSet("BuchungAllowMultiLT", IIf(bBuchungAllowMultiLT, "1", "0"))
        Database.SystemSet("dbcheckintervall", iDBcheckIntervall.ToString)

        ' For userfield 2 this writes userfield2_name, userfield2_active, userfield2_FillType,
        ' userfield2_AutofillType and userfield2_FillFromSelection.
        For iUserfield As Integer = 1 To 3

            Database.SystemSet("userfield" & iUserfield & "_name", suserfield_name(iUserfield))
            Database.SystemSet("userfield" & iUserfield & "_active", IIf(buserfield_active(iUserfield), "1", "0"))
            ' Enum member names such as "AutoFill" are stored, not numbers, which is what Load
            ' parses back.
            Database.SystemSet("userfield" & iUserfield & "_FillType", eUserfield_FillType(iUserfield).ToString)
            Database.SystemSet("userfield" & iUserfield & "_AutofillType", eUserfield_AutofillType(iUserfield).ToString)
            Database.SystemSet("userfield" & iUserfield & "_FillFromSelection", IIf(bUserfield_FillFromSelection(iUserfield), "1", "0"))

        Next


        'check-ersteller speichern
        Database.SystemSet("AutonumMask", sAutonumMask.ToString)
        ' Only an unlocked next number is written, so the stored counter is otherwise left as it
        ' is in the database.
        If bAutonumNextNumUnlocked Then Database.SystemSet("AutonumNextNum", iAutonumNextNum.ToString)
        Database.SystemSet("AutonumField", cAutonumField.ENUMName)
        Database.SystemSet("AutonumEditable", IIf(bAutonumEditable, "1", "0"))

        'doublecheckfields
        Dim DoubleCheckString As String = ""
        ' Checked field names are joined with a trailing bar. For example, belegnr and userfield2
        ' give "belegnr|userfield2|", and none checked gives "".
        For Each oDoubleCheckField As clsDoubleCheckField In colDoublecheckfields
            If oDoubleCheckField.Checked Then
                DoubleCheckString &= oDoubleCheckField.ENUMName & "|"
            End If
        Next
        Database.SystemSet("DoubleCheckFields", DoubleCheckString)

        'Gruppen
        LTGruppen.WriteToDB()
        TPGruppen.WriteToDB()

    End Sub

    ''' <summary>
    ''' Holt alle Einstellungen aus der Datenbank
    ''' </summary>
    Public Sub Load()
        Dim sEnum As String = ""
        ' Replaces the user list. colKilledBenutzer keeps whatever was queued before.
        colBenutzer = BenutzerLoadAll()

        'Einstellungen

        bBenutzersteuerung = IIf(Database.SystemGet("benutzersteuerung") = "1", True, False)
        sAdminKennwort = CodeString(Database.SystemGet("adminkennwort"), False)

        iDBcheckIntervall = Database.getDBcheckIntervall

        For iUserfield As Integer = 1 To 3

            suserfield_name(iUserfield) = Database.SystemGet("userfield" & iUserfield & "_name")
            buserfield_active(iUserfield) = IIf(Database.SystemGet("userfield" & iUserfield & "_active") = "1", True, False)

            ' sEnum is reused for each enum key. Enum.IsDefined matches names case-sensitively,
            ' and an empty or unknown name takes the default branch instead of letting Enum.Parse
            ' throw.
            sEnum = Database.SystemGet("userfield" & iUserfield & "_FillType")
            If System.Enum.IsDefined(GetType(UserfieldFillTypes), sEnum) Then
                eUserfield_FillType(iUserfield) = CType(System.Enum.Parse(GetType(UserfieldFillTypes), sEnum), UserfieldFillTypes)
            Else
                eUserfield_FillType(iUserfield) = UserfieldFillTypes.NoAutoFill
            End If

            sEnum = Database.SystemGet("userfield" & iUserfield & "_AutofillType")
            If System.Enum.IsDefined(GetType(UserfieldAutoFillTypes), sEnum) Then
                eUserfield_AutofillType(iUserfield) = CType(System.Enum.Parse(GetType(UserfieldAutoFillTypes), sEnum), UserfieldAutoFillTypes)
            Else
                eUserfield_AutofillType(iUserfield) = UserfieldAutoFillTypes.FillFromTP
            End If


            bUserfield_FillFromSelection(iUserfield) = IIf(Database.SystemGet("userfield" & iUserfield & "_FillFromSelection") = "1", True, False)
        Next


        'print
        bBuchungOhneZeit = IIf(Database.SystemGet("BuchungOhneZeit") = "1", True, False)
        bBuchungAllowMultiLT = IIf(Database.SystemGet("BuchungAllowMultiLT") = "1", True, False)

        'autonum
        bAutonumEditable = IIf(Database.SystemGet("AutonumEditable") = "1", True, False)

        sEnum = Database.SystemGet("AutonumField")
        ' An unknown or empty stored name falls back to inactive, the same as the constructor
        ' default.
        If System.Enum.IsDefined(GetType(AutonumField), sEnum) Then
            cAutonumField = New clsAutonumfield(CType(System.Enum.Parse(GetType(AutonumField), sEnum), AutonumField))
        Else
            cAutonumField = New clsAutonumfield(AutonumField.inactive)
        End If


        sAutonumMask = Database.SystemGet("AutonumMask")
        If sAutonumMask = "" Then sAutonumMask = "#"

        'Next Number
        sEnum = Database.SystemGet("AutonumNextNum")
        ' Numeric text converts implicitly, so "12" gives 12. Text such as "" or "abc" resets the
        ' counter to 1.
        If IsNumeric(sEnum) Then iAutonumNextNum = sEnum Else iAutonumNextNum = 1

        'Check-Ersteller laden

        Dim oDoubleCheckField As clsDoubleCheckField
        ' Five entries, one per member. Each CheckChange is wired to SetupIsChanged, so ticking a
        ' field marks the settings as changed.
        For Each DoubleCheckFieldENUM In System.Enum.GetValues(GetType(DoubleCheckField))
            oDoubleCheckField = New clsDoubleCheckField(DoubleCheckFieldENUM)
            AddHandler oDoubleCheckField.CheckChange, AddressOf SetupIsChanged
            colDoublecheckfields.Add(oDoubleCheckField)
        Next
        ' Assigning new objects to the WithEvents fields moves the DataHasChanged handling onto
        ' them and drops any earlier group lists.
        TPGruppen = New clsGruppeWithGroups(Allgemein.Elementtypes.tp)
        LTGruppen = New clsGruppeWithGroups(Allgemein.Elementtypes.lt)


    End Sub

    ''' <summary>
    ''' Public because it is attached with AddHandler as the CheckChange handler of each
    ''' double-check field.
    ''' </summary>
    Public Sub SetupIsChanged()
        Me.bChanged = True
    End Sub

End Class

''' <summary>
''' Pairs an AutonumField member name with a display name. ToString returns the display name, so
''' list controls show the readable text.
''' </summary>
Public Class clsAutonumfield
    Private sName As String
    Private sENUMName As String


    Public Sub New(ByVal ENUMAutonum As clsEinstellungenDB.AutonumField)
        ' The member name, for example "userfield2". UpdateAll stores it and Load parses it.
        sENUMName = ENUMAutonum.ToString


        'Benennung des Autonum-Namens bestimmen. Sollte es sich um ein Userfeld handeln, steht dort userfieldX. Das Feld Userfeldname in clsEinstellungen muss nach dem CustomName geprüft werden, ansonsten übersetzen

        If sENUMName.StartsWith("userfield") Then
            ' Reads the name saved under the same key UpdateAll writes, so a rename that is not
            ' yet saved does not show here.
            Dim sUserfieldName As String = Database.SystemGet(sENUMName & "_name")

            ' IIf evaluates both arguments, so the translation is looked up even when a custom
            ' name is used. A stored name "Lot" gives Name "Lot", and an empty one gives the
            ' translation of "userfield2".
            sName = IIf(sUserfieldName = "", ml.getML(sENUMName), sUserfieldName)

        Else
            ' Non-userfield members such as belegnr and inactive are always translated by their
            ' member name.
            sName = ml.getML(sENUMName)
        End If

    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return sName
        End Get
    End Property

    Public ReadOnly Property ENUMName() As String
        Get
            Return sENUMName
        End Get
    End Property

    ''' <summary>
    ''' Returns the display name, not the member name. Code that needs the stored value must use
    ''' ENUMName.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return sName
    End Function

End Class
