''' <summary>
''' Die Klasse repräsentiert die Daten der Tabelle "ladungstraeger".
''' </summary>
Public Class clsLadungstraeger
    ' Gruppen
    Friend Groups As New clsGrouprelationsForGroups

    ' Member vars
    Private ikey As Integer = 0
    ''' <summary>
    ''' Fields keep these defaults until Load finds a row. An object whose key is still 0 is saved
    ''' by Update as a new row.
    ''' </summary>
    Private skurzbez As String = ""
    Private sbez1 As String = ""
    Private sbez2 As String = ""

    Private screate_user As String = ""     ' Anlage Benutzer
    Private icreate_time As Integer = 0     ' Anlage Zeitstempel
    Private sedit_user As String = ""       ' letzte Mutation Benutzer
    Private iedit_time As Integer = 0       ' letzte Mutation Zeitstempel
    Private binaktiv As Boolean = False     ' Element inaktiv
    Private bkilled As Boolean = False      ' Datensatz ist gelöscht (inaktiv)
    Private block As Boolean = False        ' ist in Verwendung ?

#Region " Properties "

    ''' <summary>
    ''' Filled by Load from the lock column and by Locking. Update writes neither value of this
    ''' flag.
    ''' </summary>
    Public Property lock() As Boolean
        Get
            Return Me.block
        End Get
        Set(ByVal value As Boolean)
            Me.block = value
        End Set
    End Property

    Public Property killed() As Boolean
        Get
            Return Me.bkilled
        End Get
        Set(ByVal value As Boolean)
            Me.bkilled = value
        End Set
    End Property

    Public Property inaktiv() As Boolean
        Get
            Return Me.binaktiv
        End Get
        Set(ByVal value As Boolean)
            Me.binaktiv = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as String but returns the Integer ikey, so a key of 42 reaches callers as "42".
    ''' </summary>
    Friend ReadOnly Property key() As String
        Get
            Return Me.ikey
        End Get
    End Property

    Public Property kurzbez() As String
        Get
            Return Me.skurzbez
        End Get
        Set(ByVal value As String)
            Me.skurzbez = value
        End Set
    End Property

    Public Property bez1() As String
        Get
            Return Me.sbez1
        End Get
        Set(ByVal value As String)
            Me.sbez1 = value
        End Set
    End Property

    Public Property bez2() As String
        Get
            Return Me.sbez2
        End Get
        Set(ByVal value As String)
            Me.sbez2 = value
        End Set
    End Property

    ReadOnly Property create_user() As String
        Get
            Return Me.screate_user
        End Get
    End Property

    ''' <summary>
    ''' Timestamps come from GetTimestamp. A value of 0 means the column was NULL or the record was
    ''' never saved.
    ''' </summary>
    ReadOnly Property create_time() As Integer
        Get
            Return Me.icreate_time
        End Get
    End Property

    ReadOnly Property edit_user() As String
        Get
            Return Me.sedit_user
        End Get
    End Property

    ReadOnly Property edit_time() As Integer
        Get
            Return Me.iedit_time
        End Get
    End Property

#End Region

#Region " Constructor "

    Public Sub New()
        ' TypeKey 0 makes LoadElements return before querying, so a new record starts with no
        ' groups.
        Me.Groups.LoadElements(Elementtypes.lt, 0)
    End Sub

#End Region

#Region " Funktionen "

    Public Function Load(ByVal key As Integer) As Boolean
        ' Key 0 means no record, so it is rejected before any query.
        If key = 0 Then Return False

        Try
            Dim tbl As DataTable

            ' Data
            Me.ikey = key
            Dim strSQL As String = "SELECT * FROM ladungstraeger WHERE key = " & Me.ikey
            tbl = Database.DBSpecial.GetDataset(strSQL).Tables("table")

            If tbl.Rows.Count > 0 Then
                Dim i As Integer
                ' With more than one matching row, the values of the last row remain.
                For i = 0 To tbl.Rows.Count - 1
                    Me.skurzbez = CStr(tbl.Rows(i).Item("kurzbez"))
                    Me.sbez1 = CStr(tbl.Rows(i).Item("bez1"))
                    Me.sbez2 = CStr(tbl.Rows(i).Item("bez2"))
                    ' The user columns are assigned without a DBNull test, unlike the time
                    ' columns. A NULL there throws, and Load then returns False.
                    Me.screate_user = tbl.Rows(i).Item("create_user")
                    If IsDBNull(tbl.Rows(i).Item("create_time")) Then
                        Me.icreate_time = 0
                    Else
                        Me.icreate_time = CInt(tbl.Rows(i).Item("create_time"))
                    End If
                    Me.sedit_user = tbl.Rows(i).Item("edit_user")
                    If IsDBNull(tbl.Rows(i).Item("edit_time")) Then
                        Me.iedit_time = 0
                    Else
                        Me.iedit_time = CInt(tbl.Rows(i).Item("edit_time"))
                    End If
                    ' CBool maps any nonzero value to True and 0 to False.
                    Me.binaktiv = CBool(tbl.Rows(i).Item("inaktiv"))
                    Me.bkilled = CBool(tbl.Rows(i).Item("killed"))
                    Me.block = CBool(tbl.Rows(i).Item("lock"))
                Next i
            End If

            ' Groups
            Me.Groups.LoadElements(Elementtypes.lt, Me.ikey)

            ' A key with no row is not loaded.
            Load = tbl.Rows.Count > 0

        Catch ex As Exception
            Load = False
        End Try

    End Function

    Public Function Update() As Boolean
        Dim strSQL As String

        Try

            ' The edit user and time are stamped on every call before the statement is built, so
            ' both the UPDATE and the INSERT carry them.
            Me.sedit_user = DBBenutzer.benutzername
            Me.iedit_time = GetTimestamp(Now)

            ' Insert into DB
            If Me.ikey <> 0 Then
                ' The UPDATE also writes back create_user and create_time as Load read them. A
                ' record never loaded would store empty and 0 values there.
                strSQL = "UPDATE ladungstraeger " & _
                               " SET kurzbez='" & SQLConform(Me.skurzbez) & _
                               "',bez1='" & SQLConform(Me.sbez1) & _
                               "',bez2='" & SQLConform(Me.sbez2) & _
                               "', create_user = '" & SQLConform(Me.screate_user) & _
                               "', create_time = " & Me.icreate_time & _
                               ", edit_user = '" & SQLConform(Me.sedit_user) & _
                               "', edit_time = " & Me.iedit_time & _
                               ", inaktiv =" & IIf(Me.binaktiv, "1", "0") & _
                               ", killed =" & IIf(Me.killed, "1", "0") & _
                               " WHERE key = " & CStr(Me.ikey)
            Else
                ' Create user and time are set only for a new row. The edit values set above equal
                ' them at this point.
                Me.screate_user = DBBenutzer.benutzername
                Me.icreate_time = GetTimestamp(Now)
                strSQL = "INSERT INTO ladungstraeger (kurzbez, bez1, bez2" & _
                               ", create_user, create_time, edit_user, edit_time, inaktiv, killed) " & _
                               "VALUES ('" & SQLConform(Me.skurzbez) & _
                               "', '" & SQLConform(Me.sbez1) & _
                               "', '" & SQLConform(Me.sbez2) & _
                               "', '" & SQLConform(Me.screate_user) & _
                               "', " & CStr(Me.icreate_time) & _
                               ", '" & SQLConform(Me.sedit_user) & _
                               "', " & CStr(Me.iedit_time) & _
                               ", " & IIf(Me.binaktiv, "1", "0") & _
                               ", " & IIf(Me.bkilled, "1", "0") & _
                               ")"
            End If
            ' When the statement reports failure, the groups are not written and Update returns
            ' False.
            If Not Database.DBSpecial.ExecuteNonQuery(strSQL, Me.ikey) Then
                Update = False
                Exit Function
            End If

            ' Groups
            Groups.TypeKey = Me.ikey
            ' The groups receive the record key first. Their WriteToDB result is ignored, so
            ' Update returns True even if writing the groups fails.
            Groups.WriteToDB()

            Update = True

        Catch ex As Exception
            Update = False
        End Try

    End Function

    Public Function Locking(ByVal Locked As Boolean) As Boolean
        ' Liste der ID´s erstellen
        Dim liste As New List(Of Integer)
        ' LockRecord takes a list of keys, so this record's single key is wrapped in one.
        liste.Add(Me.ikey)
        ' block and the return value both take whatever LockRecord returns for the requested
        ' state.
        Me.block = Database.LockRecord("ladungstraeger", liste, Locked)
        Locking = Me.block
    End Function

#End Region

End Class
