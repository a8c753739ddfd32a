' Typed, serializable list of Table_TwoFields objects over CollectionBase. Add and Insert pass
' through validation that rejects Nothing, and ToArray copies the items out in index order.
Imports System

<Serializable()> Public Class Table_TwoFieldsCollection
    Inherits System.Collections.CollectionBase
    Default Public ReadOnly Property Item(ByVal index As Integer) As Table_TwoFields
        Get
            Return CType(List(index), Table_TwoFields)
        End Get
    End Property
    Public Sub Add(ByVal item As Table_TwoFields)
        List.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As Table_TwoFields)
        List.Insert(index, item)
    End Sub
    Public Function ToArray() As Table_TwoFields()
        ' Count 0 gives an upper bound of -1, which is an empty array, and the loop does not run.
        Dim objects(Count - 1) As Table_TwoFields
        Dim i As Integer
        For i = 0 To Count - 1
            objects(i) = CType(List.Item(i), Table_TwoFields)
        Next
        Return objects
    End Function
End Class
