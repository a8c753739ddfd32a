' Typed, serializable list of ReportParameter objects over CollectionBase, with an indexer, Add,
' Insert, a ToArray copy and a bulk AddArray.
Imports System

<Serializable()> Public Class ReportParameterCollection
    Inherits System.Collections.CollectionBase
    Default Public ReadOnly Property Item(ByVal index As Integer) As ReportParameter
        Get
            Return CType(List(index), ReportParameter)
        End Get
    End Property
    Public Sub Add(ByVal item As ReportParameter)
        List.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As ReportParameter)
        List.Insert(index, item)
    End Sub
    Public Function ToArray() As ReportParameter()
        Dim objects(Count - 1) As ReportParameter
        Dim i As Integer
        For i = 0 To Count - 1
            objects(i) = CType(List.Item(i), ReportParameter)
        Next
        Return objects
    End Function
    ''' <summary>
    ''' AddRange on InnerList skips CollectionBase's validation hooks, so Nothing elements are
    ''' accepted here, unlike in Add. A Nothing array throws ArgumentNullException.
    ''' </summary>
    Public Sub AddArray(ByVal objects() As ReportParameter)
        InnerList.AddRange(objects)
    End Sub
End Class
