' Typed, serializable list of Role objects over CollectionBase. Add and Insert go through
' validation that rejects Nothing, ToArray copies the items out in index order, and AddArray
' appends a whole array.
Imports System

<Serializable()> Public Class RoleCollection
    Inherits System.Collections.CollectionBase
    Default Public ReadOnly Property Item(ByVal index As Integer) As Role
        Get
            Return CType(List(index), Role)
        End Get
    End Property
    Public Sub Add(ByVal item As Role)
        List.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As Role)
        List.Insert(index, item)
    End Sub
    Public Function ToArray() As Role()
        Dim objects(Count - 1) As Role
        Dim i As Integer
        For i = 0 To Count - 1
            objects(i) = CType(List.Item(i), Role)
        Next
        Return objects
    End Function
    ''' <summary>
    ''' InnerList.AddRange bypasses the validation hooks, so Nothing elements are not rejected here.
    ''' </summary>
    Public Sub AddArray(ByVal objects() As Role)
        InnerList.AddRange(objects)
    End Sub
End Class
