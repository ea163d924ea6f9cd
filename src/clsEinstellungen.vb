Imports Palettenkonto_v3.Allgemein

Public Class clsEinstellungen
    ''' <summary>
    ''' Load replaces this list wholesale with BenutzerLoadAll, and UpdateAllBenutzer calls Update
    ''' on each entry.
    ''' </summary>
    Public colBenutzer As New List(Of clsBenutzer)
    ''' <summary>
    ''' Filled in Load from ml.getLangs(ml.gLangFile) and never written back by UpdateAll.
    ''' </summary>
    Public colLanguages As New List(Of String)
    Private bChanged As Boolean = False
    ''' <summary>
    ''' UpdateAll calls Kill on each entry here, but nothing in this class empties the list
    ''' afterwards.
    ''' </summary>
    Public colKilledBenutzer As New List(Of clsBenutzer)
    ''' <summary>
    ''' Written through CodeString(..., True) and read back through CodeString(..., False), so both
    ''' calls must stay paired.
    ''' </summary>
    Private sAdminKennwort As String = ""
    Private bBenutzersteuerung As Boolean = False
    Private bdbautoconnect As Boolean = False
    Private eDBType As clsDatenbank.DBTypes
    Private sLanguage As String
    Private suserfield1_name As String = ""
    Private suserfield2_name As String = ""
    Private suserfield3_name As String = ""
    Private buserfield1_active As Boolean = False
    Private buserfield2_active As Boolean = False
    Private buserfield3_active As Boolean = False
    Private sstandardTBeleg As String = ""
    Private sanalyspath As String = ""
    Private bBuchungOhneZeit As Boolean = False
    ''' <summary>
    ''' Stays 0 until Load reads it through Database.getDBcheckIntervall, and is saved as its
    ''' ToString text.
    ''' </summary>
    Private iDBcheckIntervall As Integer = 0
    Private oLicence As New clsLicence

    ''' <summary>
    ''' Default indexer: Get compares with the current type, while Set acts only on True. Assigning
    ''' False is ignored, so a type is deselected only by selecting another one. With SQLite
    ''' current, setting obj(DBTypes.PostgreSQL) = False leaves SQLite and bChanged untouched.
    ''' </summary>
    Default Public Property IsDBType(ByVal DBType As clsDatenbank.DBTypes) As Boolean
        Get
            If eDBType = DBType Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                eDBType = DBType
                bChanged = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Wraps the indexer for SQLite as a plain Boolean, so the same True-only set rule applies.
    ''' </summary>
    Public Property IsDBTypeSQLite() As Boolean
        Get
            Return IsDBType(clsDatenbank.DBTypes.SQLite)
        End Get
        Set(ByVal value As Boolean)
            IsDBType(clsDatenbank.DBTypes.SQLite) = value
        End Set
    End Property

    Public Property IsDBTypePostgreSQL() As Boolean
        Get
            Return IsDBType(clsDatenbank.DBTypes.PostgreSQL)
        End Get
        Set(ByVal value As Boolean)
            IsDBType(clsDatenbank.DBTypes.PostgreSQL) = value
        End Set
    End Property


    ''' <summary>
    ''' Marks a change even when the same type is assigned again, unlike Language.
    ''' </summary>
    Public Property DBType As clsDatenbank.DBTypes
        Get
            Return eDBType
        End Get
        Set(ByVal value As clsDatenbank.DBTypes)
            eDBType = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Replacing the licence does not raise bChanged, yet UpdateAll still writes its CodedString.
    ''' </summary>
    Public Property Licence As clsLicence
        Get
            Return oLicence
        End Get
        Set(ByVal value As clsLicence)
            oLicence = value
        End Set
    End Property

    Public Property DBcheckIntervall As Integer
        Get
            Return iDBcheckIntervall
        End Get
        Set(ByVal value As Integer)
            iDBcheckIntervall = value
            bChanged = True
        End Set
    End Property

    Public Property BuchungOhneZeit As Boolean
        Get
            Return bBuchungOhneZeit
        End Get
        Set(ByVal value As Boolean)
            bBuchungOhneZeit = value
            bChanged = True
        End Set
    End Property

    Public Property analyspath As String
        Get
            Return sanalyspath
        End Get
        Set(ByVal value As String)
            sanalyspath = value
            bChanged = True
        End Set
    End Property

    Public Property standardTBeleg As String
        Get
            Return sstandardTBeleg
        End Get
        Set(ByVal value As String)
            sstandardTBeleg = value
            bChanged = True
        End Set
    End Property


    Public Property userfield1_active As Boolean
        Get
            Return buserfield1_active
        End Get
        Set(ByVal value As Boolean)
            buserfield1_active = value
            bChanged = True
        End Set
    End Property

    Public Property userfield2_active As Boolean
        Get
            Return buserfield2_active
        End Get
        Set(ByVal value As Boolean)
            buserfield2_active = value
            bChanged = True
        End Set
    End Property

    Public Property userfield3_active As Boolean
        Get
            Return buserfield3_active
        End Get
        Set(ByVal value As Boolean)
            buserfield3_active = value
            bChanged = True
        End Set
    End Property


    Public Property userfield1_name As String
        Get
            Return suserfield1_name
        End Get
        Set(ByVal value As String)
            suserfield1_name = value
            bChanged = True
        End Set
    End Property

    Public Property userfield2_name As String
        Get
            Return suserfield2_name
        End Get
        Set(ByVal value As String)
            suserfield2_name = value
            bChanged = True
        End Set
    End Property

    Public Property userfield3_name As String
        Get
            Return suserfield3_name
        End Get
        Set(ByVal value As String)
            suserfield3_name = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Raises bChanged only on a real difference: assigning the current language again leaves the
    ''' flag untouched.
    ''' </summary>
    Public Property Language As String
        Get
            Return sLanguage
        End Get
        Set(ByVal value As String)
            If sLanguage <> value Then
                sLanguage = value
                bChanged = True
            End If
        End Set
    End Property

    Public Property DBautoconnect As Boolean
        Get
            Return bdbautoconnect
        End Get
        Set(ByVal value As Boolean)
            bdbautoconnect = value
            bChanged = True
        End Set
    End Property

    Public Property Adminkennwort As String
        Get
            Return sAdminKennwort
        End Get
        Set(ByVal value As String)
            sAdminKennwort = value
            bChanged = True
        End Set
    End Property

    Public Property Benutzersteuerung As Boolean
        Get
            Return bBenutzersteuerung
        End Get
        Set(ByVal value As Boolean)
            bBenutzersteuerung = value
            bChanged = True
        End Set
    End Property

    ''' <summary>
    ''' The only setter here that can clear the flag, so callers reset it themselves after saving.
    ''' </summary>
    Public Property Changed As Boolean
        Get
            Return bChanged
        End Get
        Set(ByVal value As Boolean)
            bChanged = value
        End Set
    End Property

    ''' <summary>
    ''' Only the database type gets a value here; every other field keeps its declared default until
    ''' Load runs.
    ''' </summary>
    Public Sub New()
        eDBType = clsDatenbank.DBTypes.SQLite
    End Sub

    ''' <summary>
    ''' Pushes every loaded user back through its own Update; UpdateAll calls this only when a
    ''' database is connected.
    ''' </summary>
    Public Sub UpdateAllBenutzer()
        For Each oBenutzer As clsBenutzer In colBenutzer
            oBenutzer.Update()
        Next
    End Sub

    Public Sub DeleteAllKilledBenutzer()
        For Each oBenutzer As clsBenutzer In colKilledBenutzer
            oBenutzer.Kill()
        Next
    End Sub

    ''' <summary>
    ''' Writes My.Settings first and saves them, then the database keys, so local settings persist
    ''' even without a connection.
    ''' </summary>
    Public Sub UpdateAll()

        ' Änderungen in die My.Settings eintragen und speichern
        My.Settings.DBAutoconnect = bdbautoconnect
        My.Settings.DBType = eDBType
        ' The licence is stored as its CodedString, and Load reads it back through oLicence.load.
        My.Settings.Licence = oLicence.CodedString
        ' The language goes to the language file and also into ml.gLang, so the running session
        ' switches as well.
        ml.SetLanguageinLangFile(sLanguage)
        ml.gLang = sLanguage
        My.Settings.standardtbeleg = sstandardTBeleg
        My.Settings.analyspath = sanalyspath
        My.Settings.Save()

        ' Überprüfen, ob eine Datenbank verbunden ist
        If (IsNothing(Database) = True) Then Exit Sub

        ' Existing users are updated before the users queued in colKilledBenutzer are killed.
        UpdateAllBenutzer()
        DeleteAllKilledBenutzer()

        ' Änderungen in die Datenbank eintragen
        Database.SystemSet("benutzersteuerung", IIf(bBenutzersteuerung = True, "1", "0"))
        ' The password is stored in its CodeString(..., True) form, never as the raw field.
        Database.SystemSet("adminkennwort", CodeString(sAdminKennwort, True))
        Database.SystemSet("userfield1_name", suserfield1_name)
        ' Flags are stored as the text "1" or "0". Load treats only "1" as True, so any other
        ' stored value reads back as False.
        Database.SystemSet("userfield1_active", IIf(buserfield1_active = True, "1", "0"))
        Database.SystemSet("userfield2_name", suserfield2_name)
        Database.SystemSet("userfield2_active", IIf(buserfield2_active = True, "1", "0"))
        Database.SystemSet("userfield3_name", suserfield3_name)
        Database.SystemSet("userfield3_active", IIf(buserfield3_active = True, "1", "0"))
        Database.SystemSet("BuchungOhneZeit", IIf(bBuchungOhneZeit = True, "1", "0"))
        ' Stored as the interval's plain ToString text.
        Database.SystemSet("dbcheckintervall", iDBcheckIntervall.ToString)
    End Sub

    ''' <summary>
    ''' Reads the same keys that UpdateAll writes; the database-backed fields keep their prior
    ''' values when no database is connected.
    ''' </summary>
    Public Sub Load()
        bdbautoconnect = My.Settings.DBAutoconnect
        ' The type comes from GetDBType rather than straight from My.Settings.DBType.
        eDBType = GetDBType()
        oLicence.load()
        colLanguages = ml.getLangs(ml.gLangFile)
        sLanguage = ml.gLang
        sstandardTBeleg = My.Settings.standardtbeleg
        sanalyspath = My.Settings.analyspath

        ' Überprüfen, ob eine Datenbank verbunden ist
        If (IsNothing(Database) = True) Then Exit Sub

        ' Replacing the list drops any unsaved edits held in the old user objects.
        colBenutzer = BenutzerLoadAll()
        ' Example: a stored "1" gives True, while "0" or any other text gives False.
        bBenutzersteuerung = IIf(Database.SystemGet("benutzersteuerung") = "1", True, False)
        sAdminKennwort = CodeString(Database.SystemGet("adminkennwort"), False)
        ' The interval is read through getDBcheckIntervall instead of
        ' SystemGet("dbcheckintervall").
        iDBcheckIntervall = Database.getDBcheckIntervall()

        suserfield1_name = Database.SystemGet("userfield1_name")
        buserfield1_active = IIf(Database.SystemGet("userfield1_active") = "1", True, False)
        suserfield2_name = Database.SystemGet("userfield2_name")
        buserfield2_active = IIf(Database.SystemGet("userfield2_active") = "1", True, False)
        suserfield3_name = Database.SystemGet("userfield3_name")
        buserfield3_active = IIf(Database.SystemGet("userfield3_active") = "1", True, False)
        bBuchungOhneZeit = IIf(Database.SystemGet("BuchungOhneZeit") = "1", True, False)
    End Sub
End Class
