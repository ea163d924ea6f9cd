''' <summary>
''' Data holder for one group element: its database key (0 when unsaved), its name, and a changed
''' flag.
''' </summary>
Public Class clsGruppenelement

    Private sName As String
    Public Key As Long
    Public changed As Boolean

    Public Sub New()
    End Sub

    Public Property name() As String
        Get
            Return Me.sName
        End Get
        Set(ByVal value As String)
            Me.sName = value
        End Set
    End Property

End Class
