''' <summary>
''' Holds one user: key, name, password and rights group. It reads, writes and deletes that user
''' through Database.DBSpecial. Load fills the fields from a benutzer row, decoding the password and
''' turning the rechte column into a rights group with GetRightsFromString. Update writes the fields
''' back, encoding the password and building the rights text with GenerateRightString; a key of zero
''' decides between INSERT and UPDATE. Kill deletes the row and this user's entries in the system
''' table. Each database method catches every exception and reports failure only through its Boolean
''' result.
''' </summary>
Public Class clsBenutzer

    Private ikey As Integer
    Private sbenutzername As String
    Private skennwort As String
    Private rRechtgruppe As clsRechtgruppe

#Region " Properties "

    Public Property key() As Integer
        Get
            Return Me.ikey
        End Get
        Set(ByVal Value As Integer)
            Me.ikey = Value
        End Set
    End Property

    Public Property benutzername() As String
        Get
            Return Me.sbenutzername
        End Get
        Set(ByVal Value As String)
            Me.sbenutzername = Value
        End Set
    End Property

    Public Property kennwort() As String
        Get
            Return Me.skennwort
        End Get
        Set(ByVal Value As String)
            Me.skennwort = Value
        End Set
    End Property

    Public Property Rechtgruppe() As clsRechtgruppe
        Get
            Return Me.rRechtgruppe
        End Get
        Set(ByVal Value As clsRechtgruppe)
            Me.rRechtgruppe = Value
        End Set
    End Property

#End Region
#Region " Konstruktoren "

    ''' <summary>
    ''' Key 0 marks a user that is not yet stored, so Update will insert it. The rights group starts
    ''' as a new clsRechtgruppe with every flag off.
    ''' </summary>
    Public Sub New()
        Me.ikey = 0
        Me.sbenutzername = ""
        Me.skennwort = ""
        Me.rRechtgruppe = New clsRechtgruppe
    End Sub

    Public Sub New(ByVal key As Integer, ByVal Benutzername As String, ByVal Kennwort As String)
        Me.ikey = key
        Me.sbenutzername = Benutzername
        Me.skennwort = Kennwort
        Me.rRechtgruppe = New clsRechtgruppe
    End Sub

    Public Sub New(ByVal key As Integer, ByVal Benutzername As String, ByVal Kennwort As String, ByVal Rechtgruppe As clsRechtgruppe)
        Me.ikey = key
        Me.sbenutzername = Benutzername
        Me.skennwort = Kennwort
        Me.rRechtgruppe = Rechtgruppe
    End Sub

#End Region
#Region " Methoden "

    Public Function Kill() As Boolean
        Try
            Dim qry As String = ""
            qry = "DELETE FROM benutzer WHERE key = " & Me.ikey
            Database.DBSpecial.ExecuteNonQuery(qry, -1, False, False)
            ' The leading % allows any prefix, so this removes every system row whose key ends
            ' with |benutzerkey_ followed by this user's key. For key 7 that is any key ending in
            ' |benutzerkey_7.
            qry = "DELETE FROM system WHERE key LIKE '%|benutzerkey_" & Me.ikey & "'"
            Database.DBSpecial.ExecuteNonQuery(qry, -1, False, False)
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Load(ByVal key As Integer) As Boolean

        ' Key 0 means an unsaved user, so there is nothing to read and all fields are left as they
        ' were.
        If key = 0 Then
            Return False
        End If

        Try
            ' The key is set before the query runs, so it keeps the new value even if the read
            ' fails. If no row is found, the method still returns True and the other fields keep
            ' their old values.
            Me.ikey = key
            Dim t As DataTable
            t = Database.DBSpecial.GetDataset("SELECT * FROM benutzer WHERE key = " & Me.ikey).Tables("table")
            If t.Rows.Count > 0 Then
                Dim i As Integer
                ' If several rows came back, each one would overwrite the fields, so the last
                ' row's values would remain.
                For i = 0 To t.Rows.Count - 1
                    Me.sbenutzername = t.Rows(i).Item("benutzername").ToString
                    ' The password is decoded here with False as the second argument and encoded in
                    ' Update with True. The two calls must stay paired, or stored passwords no
                    ' longer decode.
                    Me.skennwort = Allgemein.CodeString(t.Rows(i).Item("kennwort").ToString, False, False)
                    Me.rRechtgruppe = GetRightsFromString(t.Rows(i).Item("rechte").ToString)
                Next
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Update() As Boolean
        Try
            Dim qry As String
            ' A nonzero key means the row already exists and is rewritten in place. Zero means a
            ' new user, so a row is inserted instead.
            If Me.ikey <> 0 Then
                qry = "UPDATE benutzer " & _
                                " SET benutzername='" & SQLConform(Me.sbenutzername) & "', " & _
                                "kennwort='" & Allgemein.CodeString(Me.skennwort, True, False) & "', " & _
                                "rechte='" & GenerateRightString(Me) & "'" & _
                                " WHERE key = " & Me.ikey
            Else
                qry = "INSERT INTO benutzer (benutzername, kennwort, rechte) VALUES ('" & _
                      SQLConform(Me.sbenutzername) & "', '" & _
                      Allgemein.CodeString(Me.skennwort, True, False) & "', '" & _
                      GenerateRightString(Me) & "')"
            End If
            Database.DBSpecial.ExecuteNonQuery(qry, Me.ikey, False, False)
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region
End Class
