' Stand-in for FastReport's data dictionary (FastReport.Data): registered tables, their aliases
' and the relations between them, as the program hands them in.
Imports System.Collections.ObjectModel

Namespace FastReport.Data

    Public Class DataComponentBase
        Public Property Name As String
        Public Property [Alias] As String
        Public Property Enabled As Boolean
        Friend Owner As IList

        ''' <summary>Removes the component from the collection that holds it.</summary>
        Public Sub Delete()
            If Owner IsNot Nothing Then Owner.Remove(Me)
            Owner = Nothing
        End Sub
    End Class

    Public Class DataSourceBase
        Inherits DataComponentBase
        Public Property Table As DataTable
    End Class

    Public Class Relation
        Inherits DataComponentBase
        Public Property ParentDataSource As DataSourceBase
        Public Property ChildDataSource As DataSourceBase
        Public Property ParentColumns As String()
        Public Property ChildColumns As String()
    End Class

    Public Class ComponentCollection(Of T As DataComponentBase)
        Inherits Collection(Of T)

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            item.Owner = Me
        End Sub

        Public Function FindByName(name As String) As T
            Return Me.FirstOrDefault(Function(c) c.Name = name)
        End Function

        Public Function FindByAlias([alias] As String) As T
            Return Me.FirstOrDefault(Function(c) c.Alias = [alias])
        End Function
    End Class

    Public Class Dictionary
        Public ReadOnly Property DataSources As New ComponentCollection(Of DataSourceBase)
        Public ReadOnly Property Relations As New ComponentCollection(Of Relation)
    End Class

End Namespace
