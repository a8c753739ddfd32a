''' <summary>
''' Typed list of WDept built on CollectionBase's untyped List: the indexer casts each stored item
''' back to WDept. ToArray copies the items by index into a new array, which is zero-length when
''' Count is 0.
''' </summary>
<Serializable()> Public Class WDeptCollection
    Inherits CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As WDept
        Get
            Return CType(List(index), WDept)
        End Get
    End Property

    Public Overloads Sub Add(ByVal item As WDept)
        List.Add(item)
    End Sub

    Public Overloads Sub Insert(ByVal index As Integer, ByVal item As WDept)
        List.Insert(index, item)
    End Sub

    Public Shadows Function ToArray() As WDept()

        Dim var(Count - 1) As WDept
        Dim i As Integer
        For i = 0 To Count - 1
            var(i) = Item(i)
        Next
        Return var
    End Function
End Class
