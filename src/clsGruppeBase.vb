''' <summary>
''' Keeps an in-memory list of named group elements of one element type. It also collects the keys
''' of removed elements that had a database key. Add and RemoveData both set DataChanged, whose
''' setter raises DataHasChanged on every assignment. Listeners therefore hear of each edit, and
''' subclasses can skip writing when nothing changed.
''' </summary>
Friend MustInherit Class clsGruppeBase
    Public Event DataHasChanged()

    Public Groupelements As New List(Of clsGruppenelement)

    Protected iErasedKeys As New Collection
    Private bDataChanged As Boolean = False
    Private eType As Elementtypes


    Public Sub New(ByVal Type As Elementtypes)
        Me.eType = Type
    End Sub

    Public ReadOnly Property Type() As Elementtypes
        Get
            Return Me.eType
        End Get
    End Property

    Public Property DataChanged() As Boolean
        Get
            Return Me.bDataChanged
        End Get
        Set(ByVal value As Boolean)
            Me.bDataChanged = value
            RaiseEvent DataHasChanged()
        End Set
    End Property

    Public Sub Add(ByVal Name As String, Optional ByVal Key As Long = 0)
        Dim element As New clsGruppenelement

        element.Key = Key
        element.name = Name
        element.changed = False
        Me.Groupelements.Add(element)
        element = Nothing
        Me.DataChanged = True
    End Sub

    Public Sub RemoveData(ByVal Item As clsGruppenelement)
        ' Key 0 marks an element that was never saved, so there is nothing to delete for it later.
        If Not Item.Key = 0 Then
            Me.iErasedKeys.Add(Item.Key)
        End If
        Me.Groupelements.Remove(Item)
        Me.DataChanged = True
    End Sub

End Class
