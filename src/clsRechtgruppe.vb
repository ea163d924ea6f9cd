''' <summary>
''' Holds the rights of one user, as eight areas. Each area uses one of the four permission shapes
''' in clsBerechtigungen.
''' </summary>
Public Class clsRechtgruppe
    Private rTauschpartner As clsBerechtigungen1
    Private rPalett As clsBerechtigungen1
    Private rTransaction As clsBerechtigungen4
    Private rAnalysis As clsBerechtigungen3
    Private rSetup As clsBerechtigungen2
    Private rDBlocking As clsBerechtigungen2
    Private rGroups As clsBerechtigungen1
    Private rGroupmembers As clsBerechtigungen2

#Region " Properties "

    ' rightGroupDBlocking
    Public Property rightGroupDBlocking() As clsBerechtigungen2
        Get
            Return Me.rDBlocking
        End Get
        Set(ByVal Value As clsBerechtigungen2)
            Me.rDBlocking = Value
        End Set
    End Property

    ' rightGroupTauschpartner
    Public Property rightGroupTauschpartner() As clsBerechtigungen1
        Get
            Return Me.rTauschpartner
        End Get
        Set(ByVal Value As clsBerechtigungen1)
            Me.rTauschpartner = Value
        End Set
    End Property

    ' rightGroupPalett
    Public Property rightGroupPalett() As clsBerechtigungen1
        Get
            Return Me.rPalett
        End Get
        Set(ByVal Value As clsBerechtigungen1)
            Me.rPalett = Value
        End Set
    End Property

    ' rightGroupTransaction
    Public Property rightGroupTransaction() As clsBerechtigungen4
        Get
            Return Me.rTransaction
        End Get
        Set(ByVal Value As clsBerechtigungen4)
            Me.rTransaction = Value
        End Set
    End Property


    ' rightGroupAnalysis
    Public Property rightGroupAnalysis() As clsBerechtigungen3
        Get
            Return Me.rAnalysis
        End Get
        Set(ByVal Value As clsBerechtigungen3)
            Me.rAnalysis = Value
        End Set
    End Property

    ' rightGroupSetup
    Public Property rightGroupSetup() As clsBerechtigungen2
        Get
            Return Me.rSetup
        End Get
        Set(ByVal Value As clsBerechtigungen2)
            Me.rSetup = Value
        End Set
    End Property

    ' rightGroupGruppen
    Public Property rightGroupGruppen() As clsBerechtigungen1
        Get
            Return Me.rGroups
        End Get
        Set(ByVal Value As clsBerechtigungen1)
            Me.rGroups = Value
        End Set
    End Property

    ' rightGroupGruppenelemente
    Public Property rightGroupGruppenelemente() As clsBerechtigungen2
        Get
            Return Me.rGroupmembers
        End Get
        Set(ByVal Value As clsBerechtigungen2)
            Me.rGroupmembers = Value
        End Set
    End Property

#End Region
#Region " Konstruktoren "

    ''' <summary>
    ''' Every area is created here, so the properties of a new group are never Nothing, and each
    ''' area starts with no rights granted. The setters accept Nothing, so code that replaces an
    ''' area must not pass it.
    ''' </summary>
    Public Sub New()
        Me.rTauschpartner = New clsBerechtigungen1
        Me.rPalett = New clsBerechtigungen1
        Me.rTransaction = New clsBerechtigungen4
        Me.rAnalysis = New clsBerechtigungen3
        Me.rSetup = New clsBerechtigungen2
        Me.rDBlocking = New clsBerechtigungen2
        Me.rGroups = New clsBerechtigungen1
        Me.rGroupmembers = New clsBerechtigungen2
    End Sub

#End Region
End Class
