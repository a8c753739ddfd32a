''' <summary>
''' Typed list of Ota.
''' </summary>
<Serializable()> Public Class OtaCollection
    Inherits System.Collections.CollectionBase
    Default Public ReadOnly Property Item(ByVal index As Integer) As Ota
        Get
            Return CType(List(index), Ota)
        End Get
    End Property
    Public Sub Add(ByVal item As Ota)
        List.Add(item)
    End Sub
    Public Function ToArray() As Ota()
        ' When Count is 0 the upper bound is -1, which gives an empty array rather than an error.
        Dim objects(Count - 1) As Ota
        Dim i As Integer
        For i = 0 To Count - 1
            objects(i) = CType(List.Item(i), Ota)
        Next
        Return objects
    End Function
    Public Sub AddArray(ByVal objects() As Ota)
        ' This adds to InnerList directly, so CollectionBase's OnInsert and OnValidate callbacks
        ' are not raised, unlike Add.
        InnerList.AddRange(objects)
    End Sub
End Class
