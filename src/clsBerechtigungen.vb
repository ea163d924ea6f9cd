''' <summary>
''' Four small flag holders, each grouping the Boolean rights that one area of a rights group can
''' grant. They differ only in which flags they carry and how those flags are combined: edit, create
''' and kill separately; access alone; access plus one joint edit-and-create flag; and create plus
''' one joint edit-and-kill flag. Every constructor sets all flags to False, so a new holder grants
''' nothing until a caller sets it. clsRechtgruppe owns one instance of these types per area.
''' </summary>
Public Class clsBerechtigungenEditCreateKill
    Private bEdit As Boolean
    Private bCreate As Boolean
    Private bKill As Boolean

#Region " Properties "

    Public Property rightEdit() As Boolean
        Get
            Return Me.bEdit
        End Get
        Set(ByVal Value As Boolean)
            Me.bEdit = Value
        End Set
    End Property

    Public Property rightCreate() As Boolean
        Get
            Return Me.bCreate
        End Get
        Set(ByVal Value As Boolean)
            Me.bCreate = Value
        End Set
    End Property

    Public Property rightKill() As Boolean
        Get
            Return Me.bKill
        End Get
        Set(ByVal Value As Boolean)
            Me.bKill = Value
        End Set
    End Property

#End Region
#Region " Konstruktoren "

    Public Sub New()
        Me.bEdit = False
        Me.bCreate = False
        Me.bKill = False
    End Sub

#End Region
End Class
''' <summary>
''' Used where an area is either reachable or not, with no finer rights. clsRechtgruppe uses it for
''' its rSetup, rDBlocking and rGroupmembers fields.
''' </summary>
Public Class clsBerechtigungenAccess
    Private bAccess As Boolean

#Region " Properties "

    Public Property rightAccess() As Boolean
        Get
            Return Me.bAccess
        End Get
        Set(ByVal Value As Boolean)
            Me.bAccess = Value
        End Set
    End Property

#End Region
#Region " Konstruktoren "

    Public Sub New()
        Me.bAccess = False
    End Sub

#End Region
End Class
''' <summary>
''' rightEditCreate is a single flag, so editing and creating are always granted or refused
''' together. clsRechtgruppe uses this type for its analysis area.
''' </summary>
Public Class clsBerechtigungenAccessEditCreate
    Private bAccess As Boolean
    Private bEditCreate As Boolean

#Region " Properties "

    Public Property rightAccess() As Boolean
        Get
            Return Me.bAccess
        End Get
        Set(ByVal Value As Boolean)
            Me.bAccess = Value
        End Set
    End Property

    Public Property rightEditCreate() As Boolean
        Get
            Return Me.bEditCreate
        End Get
        Set(ByVal Value As Boolean)
            Me.bEditCreate = Value
        End Set
    End Property

#End Region
#Region " Konstruktoren "

    Public Sub New()
        Me.bAccess = False
        Me.bEditCreate = False
    End Sub

#End Region
End Class
''' <summary>
''' Puts editing and killing into one flag and keeps create separate. clsRechtgruppe uses it only
''' for its transaction area.
''' </summary>
Public Class clsBerechtigungenEditKillCreate
    Private bCreate As Boolean
    Private bEditKill As Boolean

#Region " Properties "

    Public Property rightEditKill() As Boolean
        Get
            Return Me.bEditKill
        End Get
        Set(ByVal Value As Boolean)
            Me.bEditKill = Value
        End Set
    End Property

    Public Property rightCreate() As Boolean
        Get
            Return Me.bCreate
        End Get
        Set(ByVal Value As Boolean)
            Me.bCreate = Value
        End Set
    End Property

#End Region
#Region " Konstruktoren "

    Public Sub New()
        Me.bCreate = False
        Me.bEditKill = False
    End Sub

#End Region
End Class
