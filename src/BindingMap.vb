''' <summary>
''' Makes one entry of an indexed property bindable: MapValue reads and writes
''' source.propertyName(index), so a control can be bound to, say, userfield_name(2).
''' </summary>
Public Class BindingMap
    Private oSource As Object
    Private sPropertyName As String
    Private iIndex As Integer

    Public Sub New(ByVal source As Object, ByVal propertyName As String, ByVal index As Integer)
        oSource = source
        sPropertyName = propertyName
        iIndex = index
    End Sub

    Public Property MapValue() As Object
        Get
            Return CallByName(oSource, sPropertyName, CallType.Get, iIndex)
        End Get
        Set(ByVal value As Object)
            CallByName(oSource, sPropertyName, CallType.Let, iIndex, value)
        End Set
    End Property
End Class
