''' <summary>
''' Typed list of Action.
''' </summary>
<Serializable()> Public Class ActionCollection
    Inherits System.Collections.CollectionBase
    Default Public ReadOnly Property Item(ByVal index As Integer) As Action
        Get
            ' List(index) throws ArgumentOutOfRangeException for an index outside 0..Count-1; the
            ' cast is to Action only.
            Return CType(List(index), Action)
        End Get
    End Property
    Public Sub Add(ByVal item As Action)
        List.Add(item)
    End Sub
    Public Function ToArray() As Action()
        ' The upper bound is Count-1, so an empty collection gives Dim objects(-1), a zero-length
        ' array, and the loop below does not run.
        Dim objects(Count - 1) As Action
        Dim i As Integer
        For i = 0 To Count - 1
            objects(i) = CType(List.Item(i), Action)
        Next
        Return objects
    End Function
    Public Sub AddArray(ByVal objects() As Action)
        ' This goes through InnerList, so it skips the OnInsert/OnValidate hooks that List.Add
        ' runs; passing Nothing for the array makes AddRange throw.
        InnerList.AddRange(objects)
    End Sub
End Class
