''' <summary>
''' Holds one tag name and the text found between its tags. The name is set in the constructor, and
''' Text stays Nothing until it is assigned.
''' </summary>
Public Class clsLable
    Private sName As String
    Private sText As String

    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return sText
        End Get
        Set(ByVal value As String)
            sText = value
        End Set
    End Property

    Public Sub New(LableName As String)
        sName = LableName
    End Sub
End Class
