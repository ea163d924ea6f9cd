' Represents one booking header with its movement lines and the two partners tp1 and tp2, and
' moves it between the database and memory. Load reads the header row from bewegungen_kopf and
' then its lines from bewegungen by header key. UpdateComplete writes the header first through
' UpdateKopf and then each line through UpdateBewegung using the header's key, so the header must
' be saved before its lines. Locking sets a record lock on the header through Database.LockRecord.
' Dates are kept as Date in memory and converted to and from numeric timestamps at the database
' boundary.
Option Strict On
Public Class clsBuchung
    ''' <summary>
    ''' Header key; 0 marks a booking not yet stored, which makes UpdateKopf insert instead of
    ''' update.
    ''' </summary>
    Dim ikopf_key As Integer
    Dim sbelegnr As String
    Dim stext As String
    Dim dtzeit As Date
    Dim screate_user As String
    Dim dtcreate_time As Date
    Dim sedit_user As String
    Dim dtedit_time As Date

    Public ReadOnly Property kopf_key As Integer
        Get
            Return ikopf_key
        End Get
    End Property

    Public Property belegnr As String
        Get
            Return sbelegnr
        End Get
        Set(value As String)
            sbelegnr = value
        End Set
    End Property

    Public Property text As String
        Get
            Return stext
        End Get
        Set(value As String)
            stext = value
        End Set
    End Property

    Public Property zeit As Date
        Get
            Return dtzeit
        End Get
        Set(value As Date)
            dtzeit = value
        End Set
    End Property

    Public ReadOnly Property create_user As String
        Get
            Return screate_user
        End Get
    End Property

    Public ReadOnly Property create_time As Date
        Get
            Return dtcreate_time
        End Get
    End Property

    Public ReadOnly Property edit_user As String
        Get
            Return sedit_user
        End Get
    End Property

    Public ReadOnly Property edit_time As Date
        Get
            Return dtedit_time
        End Get
    End Property

    Dim suserfield1 As String
    Public Property userfield1 As String
        Get
            Return suserfield1
        End Get
        Set(value As String)
            suserfield1 = value
        End Set
    End Property

    Dim suserfield2 As String
    Public Property userfield2 As String
        Get
            Return suserfield2
        End Get
        Set(value As String)
            suserfield2 = value
        End Set
    End Property

    Dim suserfield3 As String
    Public Property userfield3 As String
        Get
            Return suserfield3
        End Get
        Set(value As String)
            suserfield3 = value
        End Set
    End Property

    ''' <summary>
    ''' Lines of this booking; Load and AddBewegung append to it, and UpdateComplete writes every
    ''' entry.
    ''' </summary>
    Public bewegungen As New List(Of clsBewegungen)
    Public tp1 As New clsTauschpartner
    Public tp2 As New clsTauschpartner

    ''' <summary>
    ''' Holds the last Locking result or the lock column read by Load; UpdateKopf does not write it.
    ''' </summary>
    Dim block As Boolean
    Public Property lock As Boolean
        Get
            Return block
        End Get
        Set(value As Boolean)
            block = value
        End Set
    End Property

    ''' <summary>
    ''' Creates an empty, unsaved booking: key 0, empty strings and every date set from timestamp 0.
    ''' </summary>
    Public Sub New()
        ikopf_key = 0
        sbelegnr = ""
        stext = ""
        dtzeit = GetDateFromTimestamp(0)
        screate_user = ""
        dtcreate_time = GetDateFromTimestamp(0)
        sedit_user = ""
        dtedit_time = GetDateFromTimestamp(0)
        suserfield1 = ""
        suserfield2 = ""
        suserfield3 = ""
        block = False
    End Sub

    ''' <summary>
    ''' Same defaults as the empty constructor, but tp1 and tp2 are loaded by their keys.
    ''' </summary>
    Public Sub New(ByVal tp1_key As Integer, ByVal tp2_key As Integer)
        ikopf_key = 0
        sbelegnr = ""
        stext = ""
        dtzeit = GetDateFromTimestamp(0)
        screate_user = ""
        dtcreate_time = GetDateFromTimestamp(0)
        sedit_user = ""
        dtedit_time = GetDateFromTimestamp(0)
        tp1.Load(tp1_key)
        tp2.Load(tp2_key)
        suserfield1 = ""
        suserfield2 = ""
        suserfield3 = ""
        block = False
    End Sub

    Public Sub New(ByVal tp1_key As Integer, ByVal tp2_key As Integer, ByVal Zeit As Date)
        ikopf_key = 0
        sbelegnr = ""
        stext = ""
        ' When the system setting BuchungOhneZeit is "1", only the date part is kept, so 14:30 on
        ' a day becomes midnight of that day; any other value keeps the full time. CDate is needed
        ' because IIf returns Object under Option Strict.
        dtzeit = CDate(IIf(Database.SystemGet("BuchungOhneZeit") = "1", Zeit.Date, Zeit))
        screate_user = ""
        dtcreate_time = GetDateFromTimestamp(0)
        sedit_user = ""
        dtedit_time = GetDateFromTimestamp(0)
        tp1.Load(tp1_key)
        tp2.Load(tp2_key)
        suserfield1 = ""
        suserfield2 = ""
        suserfield3 = ""
        block = False
    End Sub

    ''' <summary>
    ''' Wraps the values in a new clsBewegungen, which also loads its carrier's short name; the
    ''' multipliers are stored as given.
    ''' </summary>
    Public Sub AddBewegung(ByVal bewegung_key As Integer, ByVal lt_key As Integer, ByVal tp1_lt As Integer, ByVal tp1_lt_multi As Integer, ByVal tp2_lt As Integer, ByVal tp2_lt_multi As Integer, ByVal bemerkung As String)
        bewegungen.Add(New clsBewegungen(bewegung_key, lt_key, tp1_lt, tp1_lt_multi, tp2_lt, tp2_lt_multi, bemerkung))
    End Sub

    ''' <summary>
    ''' Returns True when both queries ran without an exception; a header key with no matching row
    ''' still returns True and only sets kopf_key. Any exception returns False and may leave fields
    ''' partly filled.
    ''' </summary>
    Public Function Load(kopf_key As Integer) As Boolean
        Try
            Dim sl As String
            Dim dt As DataTable
            Dim i As Integer

            'Datenlesen des Kopfsatzes
            ikopf_key = kopf_key
            sl = "SELECT * FROM bewegungen_kopf WHERE key = " & ikopf_key
            dt = Database.DBSpecial.GetDataset(sl).Tables("table")
            If dt.Rows.Count > 0 Then
                ' Each row found overwrites every header field, so with one row per key the fields
                ' end up from that row.
                For i = 0 To dt.Rows.Count - 1 Step 1
                    sbelegnr = dt.Rows(i)("belegnr").ToString
                    stext = dt.Rows(i)("text").ToString
                    ' zeit, create_time and edit_time are stored as numbers; they are read as
                    ' text, converted with CLng and turned into Date.
                    dtzeit = GetDateFromTimestamp(CLng(dt.Rows(i)("zeit").ToString))
                    screate_user = dt.Rows(i)("create_user").ToString
                    dtcreate_time = GetDateFromTimestamp(CLng(dt.Rows(i)("create_time").ToString))
                    sedit_user = dt.Rows(i)("edit_user").ToString
                    dtedit_time = GetDateFromTimestamp(CLng(dt.Rows(i)("edit_time").ToString))

                    ' tp1 and tp2 are loaded from the partner keys stored in the header row.
                    tp1.Load(CInt(dt.Rows(i)("tp1_key")))
                    tp2.Load(CInt(dt.Rows(i)("tp2_key")))

                    suserfield1 = dt.Rows(i)("userfield1").ToString
                    suserfield2 = dt.Rows(i)("userfield2").ToString
                    suserfield3 = dt.Rows(i)("userfield3").ToString

                    block = CBool(dt.Rows(i)("lock"))
                Next
            End If

            'Lesen der Bewegungen
            sl = "SELECT * FROM bewegungen WHERE bewegungen_kopf_key = " & kopf_key
            ' Lines are selected by their bewegungen_kopf_key column, matching the header key
            ' passed in.
            dt = Database.DBSpecial.GetDataset(sl).Tables("table")
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1 Step 1
                    ' Rows are appended to bewegungen without clearing it first, and each new
                    ' clsBewegungen loads its carrier as well.
                    AddBewegung(CInt(dt.Rows(i)("key")), CInt(dt.Rows(i)("lt_key")), CInt(dt.Rows(i)("tp1_lt")), CInt(dt.Rows(i)("tp1_lt_multi")), CInt(dt.Rows(i)("tp2_lt")), CInt(dt.Rows(i)("tp2_lt_multi")), CStr(dt.Rows(i)("bemerkung")))
                Next
            End If

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Passes a one-element key list holding the header key; the Boolean returned by LockRecord is
    ''' stored in lock and returned.
    ''' </summary>
    Public Function Locking(ByVal Locked As Boolean) As Boolean
        Dim keys As New List(Of Integer)

        keys.Add(ikopf_key)

        lock = Database.LockRecord("bewegungen_kopf", keys, Locked)
        Return lock
    End Function

    ''' <summary>
    ''' Header first, then lines in list order; the first failing line stops the loop and returns
    ''' False, with earlier lines already written. Database.CleanVerwaisteKoepfe runs on every exit
    ''' path.
    ''' </summary>
    Public Function UpdateComplete() As Boolean
        If UpdateKopf() Then
            For Each bewegung As clsBewegungen In bewegungen
                If UpdateBewegung(bewegung, ikopf_key) = False Then
                    Database.CleanVerwaisteKoepfe()
                    Return False
                End If
            Next
            Database.CleanVerwaisteKoepfe()
            Return True
        Else
            Database.CleanVerwaisteKoepfe()
            Return False
        End If
    End Function

    Private Function UpdateKopf() As Boolean
        Dim sl As String
        Try
            ' Every save stamps edit time and user, so edit_time changes even when nothing else
            ' did.
            dtedit_time = Now
            sedit_user = DBBenutzer.benutzername
            ' An update writes create_user and create_time back from the fields as they were
            ' loaded.
            If ikopf_key <> 0 Then
                sl = "UPDATE bewegungen_kopf " & _
                    " SET belegnr = '" & SQLConform(sbelegnr) & "', " & _
                        "text = '" & SQLConform(stext) & "', " & _
                        "zeit = " & GetTimestamp(dtzeit) & ", " & _
                        "tp1_key = " & tp1.key & ", " & _
                        "tp2_key = " & tp2.key & ", " & _
                        "create_user = '" & SQLConform(screate_user) & "', " & _
                        "create_time = " & GetTimestamp(dtcreate_time) & ", " & _
                        "edit_user = '" & SQLConform(sedit_user) & "', " & _
                        "edit_time = " & GetTimestamp(dtedit_time) & ", " & _
                        "userfield1 = '" & SQLConform(suserfield1) & "', " & _
                        "userfield2 = '" & SQLConform(suserfield2) & "', " & _
                        "userfield3 = '" & SQLConform(suserfield3) & "' " & _
                        "WHERE key = " & ikopf_key
            Else
                ' Only a new header gets creator and creation time, taken from the current user
                ' and Now.
                dtcreate_time = Now
                screate_user = DBBenutzer.benutzername

                sl = "INSERT INTO bewegungen_kopf " & _
                    "(belegnr, text, zeit, tp1_key, tp2_key, create_user, create_time, edit_user, edit_time, userfield1, userfield2, userfield3) " & _
                    "VALUES ('" & SQLConform(sbelegnr) & "', " & _
                        "'" & SQLConform(stext) & "', " & _
                        "" & GetTimestamp(dtzeit) & ", " & _
                        "" & tp1.key & ", " & _
                        "" & tp2.key & ", " & _
                        "'" & SQLConform(screate_user) & "', " & _
                        "" & GetTimestamp(dtcreate_time) & ", " & _
                        "'" & SQLConform(sedit_user) & "', " & _
                        "" & GetTimestamp(dtedit_time) & ", " & _
                        "'" & SQLConform(suserfield1) & "', " & _
                        "'" & SQLConform(suserfield2) & "', " & _
                        "'" & SQLConform(suserfield3) & "')"
            End If

            ' ikopf_key is passed in as the key argument; for an insert it is 0, the same value
            ' UpdateBewegung passes to have a new key read back, and UpdateComplete then uses
            ' ikopf_key as the lines' header key.
            If Not Database.DBSpecial.ExecuteNonQuery(sl, ikopf_key, False, False) Then Return False

            Return True
        Catch
            Return False
        End Try
    End Function
    Private Function UpdateBewegung(bewegungen As clsBewegungen, kopf_key As Integer) As Boolean
        ' Lines without lt_key are skipped and count as success.
        If bewegungen.lt_key = 0 Then Return True

        Try
            Dim sl As String
            ' -1 leaves the key unread; an insert sets it to 0 to read the new line's key back.
            Dim new_key As Integer = -1
            If bewegungen.bewegung_key <> 0 Then
                ' An existing line whose two counts are both 0 is deleted instead of updated, and
                ' its key is reset to 0. Example: key 12 with tp1_lt 0 and tp2_lt 0 gives a DELETE
                ' for key 12 and leaves bewegung_key at 0.
                If bewegungen.tp1_lt = 0 And bewegungen.tp2_lt = 0 Then
                    'Den Update, nur wenn der Wert was ist o. nicht beide zurückgesetzt
                    sl = "DELETE FROM bewegungen WHERE key =" & bewegungen.bewegung_key
                    bewegungen.bewegung_key = 0
                Else
                    sl = "UPDATE bewegungen " & _
                        " SET bewegungen_kopf_key = " & kopf_key & ", " & _
                        "lt_key = " & bewegungen.lt_key & ", " & _
                        "tp1_lt = " & bewegungen.tp1_lt & ", " & _
                        "tp1_lt_multi = " & bewegungen.tp1_lt_multi & ", " & _
                        "tp2_lt = " & bewegungen.tp2_lt & ", " & _
                        "tp2_lt_multi = " & bewegungen.tp2_lt_multi & ", " & _
                        "bemerkung = '" & SQLConform(bewegungen.bemerkung) & "' WHERE key = " & bewegungen.bewegung_key
                End If

            Else
                'Den Insert, nur wenn der Wert was ist, sonst soll er nicht eingefügt werden
                If bewegungen.tp1_lt = 0 And bewegungen.tp2_lt = 0 Then
                    ' A new line with both counts 0 is never written; the empty statement skips
                    ' the database call and the line still counts as saved.
                    sl = ""
                Else
                    new_key = 0
                    sl = "INSERT INTO bewegungen " & _
                       "(bewegungen_kopf_key, lt_key, tp1_lt, tp1_lt_multi, tp2_lt, tp2_lt_multi, bemerkung) " & _
                       "VALUES (" & kopf_key & ", " & _
                        "" & bewegungen.lt_key & ", " & _
                        "" & bewegungen.tp1_lt & ", " & _
                        "" & bewegungen.tp1_lt_multi & ", " & _
                        "" & bewegungen.tp2_lt & ", " & _
                        "" & bewegungen.tp2_lt_multi & ", " & _
                        "'" & SQLConform(bewegungen.bemerkung) & "')"
                End If


            End If

            ' The new line's key is read back, so a later save updates the line instead of
            ' inserting it again.
            If sl <> "" Then
                'Datenbankaktion ausführen
                If Not Database.DBSpecial.ExecuteNonQuery(sl, new_key, False, False) Then Return False
                ' Only an insert starts with new_key 0, so only a key above 0 returned by an
                ' insert replaces bewegung_key; deletes and updates keep -1.
                If new_key > 0 Then bewegungen.bewegung_key = new_key
            End If

            Return True
        Catch
            Return False
        End Try
    End Function

End Class
