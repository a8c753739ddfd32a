' Typed, serializable list of UserRight objects over CollectionBase, with an indexer, Add, Insert,
' a ToArray copy in index order and a bulk AddArray.
Imports System

<Serializable()> Public Class UserRightCollection
    Inherits System.Collections.CollectionBase
    Default Public ReadOnly Property Item(ByVal index As Integer) As UserRight
        Get
            Return CType(List(index), UserRight)
        End Get
    End Property
    Public Sub Add(ByVal item As UserRight)
        List.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As UserRight)
        List.Insert(index, item)
    End Sub
    Public Function ToArray() As UserRight()
        Dim objects(Count - 1) As UserRight
        Dim i As Integer
        For i = 0 To Count - 1
            objects(i) = CType(List.Item(i), UserRight)
        Next
        Return objects
    End Function
    ''' <summary>
    ''' AddRange on InnerList skips the validation that makes Add reject Nothing. A Nothing array
    ''' throws ArgumentNullException.
    ''' </summary>
    Public Sub AddArray(ByVal objects() As UserRight)
        InnerList.AddRange(objects)
    End Sub
End Class
