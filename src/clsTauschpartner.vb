''' <summary>
''' Holds one tauschpartner row in memory together with its group relations. Load reads the row by
''' key and then reloads Groups for that key. Update stamps the editor, then issues an UPDATE when
''' ikey is nonzero or an INSERT when it is zero. After a successful statement it writes Groups with
''' ikey as their TypeKey. Locking asks the database to lock or unlock the row and keeps the result
''' in the lock property.
''' </summary>
Public Class clsTauschpartner
    ''' <summary>
    ''' Relations of this partner, loaded for element type tp and written back only by Update.
    ''' </summary>
    Friend Groups As clsGrouprelationsForGroups
    ''' <summary>
    ''' Zero marks a partner not yet stored, and Update chooses INSERT for it.
    ''' </summary>
    Dim ikey As Integer
    Dim skurzbez As String
    Dim sbez1 As String
    Dim sbez2 As String
    Dim sstrasse As String
    Dim sland As String
    Dim splz As String
    Dim sort As String
    Dim semail As String
    Dim stext_Info As String
    Dim stext_tauschbeleg As String
    Dim stext_auswertung As String
    Dim screate_user As String
    ''' <summary>
    ''' The timestamp comes from GetTimestamp, and Load sets it to 0 when the column is null.
    ''' </summary>
    Dim icreate_time As Integer
    Dim sedit_user As String
    Dim iedit_time As Integer
    Dim binaktiv As Boolean
    Dim bkilled As Boolean
    ''' <summary>
    ''' Set by Load from the lock column and by Locking. Update never writes it.
    ''' </summary>
    Dim block As Boolean

    Public Property lock() As Boolean
        Get
            Return block
        End Get
        Set(ByVal value As Boolean)
            block = value
        End Set
    End Property

    Public Property killed() As Boolean
        Get
            Return bkilled
        End Get
        Set(ByVal value As Boolean)
            bkilled = value
        End Set
    End Property

    Public Property inactive() As Boolean
        Get
            Return binaktiv
        End Get
        Set(ByVal value As Boolean)
            binaktiv = value
        End Set
    End Property

    ''' <summary>
    ''' Only Load assigns the key, and the Integer is returned as its decimal text.
    ''' </summary>
    Friend ReadOnly Property key() As String
        Get
            Return ikey
        End Get
    End Property


    Property kurzbez() As String
        Get
            Return skurzbez
        End Get
        Set(ByVal value As String)
            skurzbez = value
        End Set
    End Property
    Property bez1() As String
        Get
            Return sbez1
        End Get
        Set(ByVal value As String)
            sbez1 = value
        End Set
    End Property
    Property bez2() As String
        Get
            Return sbez2
        End Get
        Set(ByVal value As String)
            sbez2 = value
        End Set
    End Property
    Property strasse() As String
        Get
            Return sstrasse
        End Get
        Set(ByVal value As String)
            sstrasse = value
        End Set
    End Property
    Property land() As String
        Get
            Return sland
        End Get
        Set(ByVal value As String)
            sland = value
        End Set
    End Property
    Property plz() As String
        Get
            Return splz
        End Get
        Set(ByVal value As String)
            splz = value
        End Set
    End Property
    Property ort() As String
        Get
            Return sort
        End Get
        Set(ByVal value As String)
            sort = value
        End Set
    End Property
    Property email() As String
        Get
            Return semail
        End Get
        Set(ByVal value As String)
            semail = value
        End Set
    End Property
    Property text_info() As String
        Get
            Return stext_Info
        End Get
        Set(ByVal value As String)
            stext_Info = value
        End Set
    End Property
    Property text_auswertung() As String
        Get
            Return stext_auswertung
        End Get
        Set(ByVal value As String)
            stext_auswertung = value
        End Set
    End Property
    Property text_tauschbeleg() As String
        Get
            Return stext_tauschbeleg
        End Get
        Set(ByVal value As String)
            stext_tauschbeleg = value
        End Set
    End Property
    ''' <summary>
    ''' Only Load and the insert branch of Update set this value.
    ''' </summary>
    ReadOnly Property create_user() As String
        Get
            Return screate_user
        End Get
    End Property
    ReadOnly Property create_time() As Integer
        Get
            Return icreate_time
        End Get
    End Property
    ReadOnly Property edit_user() As String
        Get
            Return sedit_user
        End Get
    End Property
    ReadOnly Property edit_time() As Integer
        Get
            Return iedit_time
        End Get
    End Property

    Public Sub New()
        ' New objects load relations with key 0 until Load supplies the real key.
        Groups = New clsGrouprelationsForGroups()
        Groups.LoadElements(Allgemein.Elementtypes.tp, 0)
        ikey = 0
        ' Every string starts empty, so an INSERT of a fresh object writes empty strings, not
        ' missing values.
        skurzbez = ""
        sbez1 = ""
        sbez2 = ""
        sstrasse = ""
        sland = ""
        splz = ""
        sort = ""
        semail = ""
        stext_Info = ""
        stext_tauschbeleg = ""
        stext_auswertung = ""
        screate_user = ""
        icreate_time = 0
        sedit_user = ""
        iedit_time = 0
        binaktiv = False
        bkilled = False
        block = False
    End Sub

    Function Locking(ByVal Locked As Boolean) As Boolean
        Dim plist As New List(Of Integer)
        ' LockRecord takes a list of keys, so this single key is wrapped in a one-element list.
        plist.Add(ikey)
        ' The field takes whatever LockRecord returns, so callers see the database result, not the
        ' requested state.
        block = Database.LockRecord("tauschpartner", plist, Locked)
        Return block
    End Function

    Public Function Load(ByVal key As Integer) As Boolean
        ' The key is assigned before the query, so after a failed Load the object keeps the
        ' requested key and a later Update issues an UPDATE for it.
        ikey = key
        Try
            Dim dt As Data.DataTable
            ' Only the Integer key is concatenated, so the statement holds nothing but digits
            ' after the equals sign.
            Dim stm As String = "SELECT * FROM tauschpartner WHERE key = " & ikey
            dt = Database.DBSpecial.GetDataset(stm).Tables("table")

            If dt.Rows.Count > 0 Then
                ' Every row is copied in turn, so if several rows match, the last one's values
                ' remain.
                For i As Integer = 0 To dt.Rows.Count - 1

                    ' A DBNull in any column other than create_time and edit_time makes its
                    ' conversion throw, and Load then returns False.
                    skurzbez = CStr(dt.Rows(i).Item("kurzbez"))
                    sbez1 = CStr(dt.Rows(i).Item("bez1"))
                    sbez2 = CStr(dt.Rows(i).Item("bez2"))
                    sstrasse = CStr(dt.Rows(i).Item("strasse"))
                    sland = CStr(dt.Rows(i).Item("land"))
                    splz = CStr(dt.Rows(i).Item("plz"))
                    sort = CStr(dt.Rows(i).Item("ort"))
                    semail = CStr(dt.Rows(i).Item("email"))
                    stext_Info = CStr(dt.Rows(i).Item("text_info"))
                    stext_tauschbeleg = CStr(dt.Rows(i).Item("text_tauschbeleg"))
                    stext_auswertung = CStr(dt.Rows(i).Item("text_auswertung"))
                    screate_user = CStr(dt.Rows(i).Item("create_user"))
                    binaktiv = CBool(dt.Rows(i).Item("inaktiv"))
                    bkilled = CBool(dt.Rows(i).Item("killed"))
                    block = CBool(dt.Rows(i).Item("lock"))
                    ' A null timestamp becomes 0, which Update writes back unchanged.
                    If IsDBNull(dt.Rows(i).Item("create_time")) Then icreate_time = 0 Else icreate_time = CInt(dt.Rows(i).Item("create_time"))
                    sedit_user = CStr(dt.Rows(i).Item("edit_user"))
                    If IsDBNull(dt.Rows(i).Item("edit_time")) Then iedit_time = 0 Else iedit_time = CInt(dt.Rows(i).Item("edit_time"))

                Next
            End If

            ' Relations are reloaded with the real key after the row fields have been read. A key
            ' with no row is not loaded.
            Groups.LoadElements(Allgemein.Elementtypes.tp, ikey)
            ' True only when a row was found; Groups has been reloaded in either case.
            Return dt.Rows.Count > 0
        Catch
            ' Fields copied before the exception keep their new values.
            Return False
        End Try
    End Function

    Public Function Update() As Boolean
        Try
            ' The edit stamps are set before the branch, so both UPDATE and INSERT write them.
            sedit_user = DBBenutzer.benutzername
            iedit_time = GetTimestamp(Now)

            Dim stm As String
            If ikey <> 0 Then  'ref-key ist da, Update eines vorhanden datenfeldes
                ' Every string passes through SQLConform, and the Booleans are written as 1 or 0,
                ' for example inaktiv=1 when binaktiv is True. The lock column and the key are not
                ' written.
                stm = "UPDATE tauschpartner " & _
                        " SET kurzbez='" & SQLConform(skurzbez) & _
                        "',bez1='" & SQLConform(sbez1) & _
                        "',bez2='" & SQLConform(sbez2) & _
                       "',strasse='" & SQLConform(sstrasse) & _
                       "',land='" & SQLConform(sland) & _
                       "',plz='" & SQLConform(splz) & _
                       "',ort='" & SQLConform(sort) & _
                       "',email='" & SQLConform(semail) & _
                       "',text_info='" & SQLConform(stext_Info) & _
                       "',text_auswertung='" & SQLConform(stext_auswertung) & _
                       "',text_tauschbeleg='" & SQLConform(stext_tauschbeleg) & _
                       "',create_user='" & SQLConform(screate_user) & _
                       "',create_time=" & icreate_time & _
                       ",edit_user='" & SQLConform(sedit_user) & _
                       "',edit_time=" & iedit_time & _
                       ",inaktiv=" & (IIf(binaktiv, 1, 0)) & _
                       ",killed=" & (IIf(bkilled, 1, 0)) & _
                       " WHERE key = " & ikey

            Else
                ' The creator stamps are set only when the row is new, and an UPDATE rewrites the
                ' loaded values.
                screate_user = DBBenutzer.benutzername
                icreate_time = GetTimestamp(Now)
                ' The column list and the VALUES list follow the same order and must stay aligned.
                stm = "INSERT INTO tauschpartner " & _
                        "(kurzbez, bez1, bez2, strasse, land, plz, ort, email, text_info, text_auswertung, text_tauschbeleg, create_user, create_time, edit_user, edit_time, inaktiv, killed)" & _
                        " VALUES ('" & SQLConform(skurzbez) & "', " & _
                        "'" & SQLConform(sbez1) & "', " & _
                        "'" & SQLConform(sbez2) & "', " & _
                        "'" & SQLConform(sstrasse) & "', " & _
                        "'" & SQLConform(sland) & "', " & _
                        "'" & SQLConform(splz) & "', " & _
                        "'" & SQLConform(sort) & "', " & _
                        "'" & SQLConform(semail) & "', " & _
                        "'" & SQLConform(stext_Info) & "', " & _
                        "'" & SQLConform(stext_auswertung) & "', " & _
                        "'" & SQLConform(stext_tauschbeleg) & "', " & _
                        "'" & SQLConform(screate_user) & "'," & _
                        "" & icreate_time & ", " & _
                        "'" & SQLConform(sedit_user) & "', " & _
                        "" & iedit_time & ", " & _
                        "" & (IIf(binaktiv, 1, 0)) & ", " & _
                        "" & (IIf(bkilled, 1, 0)) & ")"

            End If
            ' The group relations are written only after the row statement succeeds.
            If Database.DBSpecial.ExecuteNonQuery(stm, ikey, False, False) = False Then Return False

            ' The relations are tied to this partner through the current ikey.
            Groups.TypeKey = ikey
            Groups.WriteToDB()

            Return True
        Catch
            ' Any exception returns False, but the edit stamps stay changed in memory.
            Return False
        End Try
    End Function

End Class
