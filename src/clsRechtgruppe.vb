''' <summary>
''' Bundles one flag holder per area of the program into a single rights group that a user owns.
''' Eight areas share four holder types: three use edit, create and kill; three use access only; one
''' uses access with a joint edit-create flag; and one uses create with a joint edit-kill flag. The
''' constructor fills every field with a new holder, so a fresh group grants nothing. No property
''' returns Nothing unless a caller assigns Nothing through a setter. clsBenutzer stores a group and
''' converts it to and from its rights text with GenerateRightString and GetRightsFromString.
''' </summary>
Public Class clsRechtgruppe
    Private rTauschpartner As clsBerechtigungenEditCreateKill
    Private rPalett As clsBerechtigungenEditCreateKill
    Private rTransaction As clsBerechtigungenEditKillCreate
    Private rAnalysis As clsBerechtigungenAccessEditCreate
    Private rSetup As clsBerechtigungenAccess
    Private rDBlocking As clsBerechtigungenAccess
    Private rGroups As clsBerechtigungenEditCreateKill
    Private rGroupmembers As clsBerechtigungenAccess

#Region " Properties "

    ' rightGroupDBlocking
    Public Property rightGroupDBlocking() As clsBerechtigungenAccess
        Get
            Return Me.rDBlocking
        End Get
        Set(ByVal Value As clsBerechtigungenAccess)
            ' The setter replaces the whole holder. The getter returns the stored object itself,
            ' so callers can also change its flags in place without calling any setter.
            Me.rDBlocking = Value
        End Set
    End Property

    ' rightGroupTauschpartner
    Public Property rightGroupTauschpartner() As clsBerechtigungenEditCreateKill
        Get
            Return Me.rTauschpartner
        End Get
        Set(ByVal Value As clsBerechtigungenEditCreateKill)
            Me.rTauschpartner = Value
        End Set
    End Property

    ' rightGroupPalett
    Public Property rightGroupPalett() As clsBerechtigungenEditCreateKill
        Get
            Return Me.rPalett
        End Get
        Set(ByVal Value As clsBerechtigungenEditCreateKill)
            Me.rPalett = Value
        End Set
    End Property

    ' rightGroupTransaction
    Public Property rightGroupTransaction() As clsBerechtigungenEditKillCreate
        Get
            Return Me.rTransaction
        End Get
        Set(ByVal Value As clsBerechtigungenEditKillCreate)
            Me.rTransaction = Value
        End Set
    End Property


    ' rightGroupAnalysis
    Public Property rightGroupAnalysis() As clsBerechtigungenAccessEditCreate
        Get
            Return Me.rAnalysis
        End Get
        Set(ByVal Value As clsBerechtigungenAccessEditCreate)
            Me.rAnalysis = Value
        End Set
    End Property

    ' rightGroupSetup
    Public Property rightGroupSetup() As clsBerechtigungenAccess
        Get
            Return Me.rSetup
        End Get
        Set(ByVal Value As clsBerechtigungenAccess)
            Me.rSetup = Value
        End Set
    End Property

    ' rightGroupGruppen
    Public Property rightGroupGruppen() As clsBerechtigungenEditCreateKill
        Get
            Return Me.rGroups
        End Get
        Set(ByVal Value As clsBerechtigungenEditCreateKill)
            Me.rGroups = Value
        End Set
    End Property

    ' rightGroupGruppenelemente
    Public Property rightGroupGruppenelemente() As clsBerechtigungenAccess
        Get
            Return Me.rGroupmembers
        End Get
        Set(ByVal Value As clsBerechtigungenAccess)
            Me.rGroupmembers = Value
        End Set
    End Property

#End Region
#Region " Konstruktoren "

    ''' <summary>
    ''' Each field gets its own new instance, so no two areas share a holder and changing one area's
    ''' flags cannot change another's.
    ''' </summary>
    Public Sub New()
        Me.rTauschpartner = New clsBerechtigungenEditCreateKill
        Me.rPalett = New clsBerechtigungenEditCreateKill
        Me.rTransaction = New clsBerechtigungenEditKillCreate
        Me.rAnalysis = New clsBerechtigungenAccessEditCreate
        Me.rSetup = New clsBerechtigungenAccess
        Me.rDBlocking = New clsBerechtigungenAccess
        Me.rGroups = New clsBerechtigungenEditCreateKill
        Me.rGroupmembers = New clsBerechtigungenAccess
    End Sub

#End Region
End Class
