' Typed, serializable list of UserRole objects over CollectionBase, with an indexer, Add, Insert,
' a ToArray copy in index order and a bulk AddArray.
Imports System

<Serializable()> Public Class UserRoleCollection
    Inherits System.Collections.CollectionBase
    Default Public ReadOnly Property Item(ByVal index As Integer) As UserRole
        Get
            Return CType(List(index), UserRole)
        End Get
    End Property
    Public Sub Add(ByVal item As UserRole)
        List.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As UserRole)
        List.Insert(index, item)
    End Sub
    Public Function ToArray() As UserRole()
        Dim objects(Count - 1) As UserRole
        Dim i As Integer
        For i = 0 To Count - 1
            objects(i) = CType(List.Item(i), UserRole)
        Next
        Return objects
    End Function
    ''' <summary>
    ''' AddRange on InnerList skips the validation that makes Add reject Nothing. A Nothing array
    ''' throws ArgumentNullException.
    ''' </summary>
    Public Sub AddArray(ByVal objects() As UserRole)
        InnerList.AddRange(objects)
    End Sub
End Class
