' Typed list of SubFolder objects built on CollectionBase and serializable with its items. Add and
' Insert go through the checked List view, and ToArray copies the items out in index order.
Imports System

<Serializable()> Public Class Prot_SubFolderCollection
    Inherits System.Collections.CollectionBase
    Default Public ReadOnly Property Item(ByVal index As Integer) As SubFolder
        Get
            Return CType(List(index), SubFolder)
        End Get
    End Property
    Public Sub Add(ByVal item As SubFolder)
        List.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As SubFolder)
        List.Insert(index, item)
    End Sub
    Public Function ToArray() As SubFolder()
        ' With Count 0 the upper bound is -1, which gives an empty array, and the loop below does
        ' not run.
        Dim objects(Count - 1) As SubFolder
        Dim i As Integer
        For i = 0 To Count - 1
            objects(i) = CType(List.Item(i), SubFolder)
        Next
        Return objects
    End Function
End Class
