' Holds one row of Aitisi_Eidos together with the description of its category, and a typed list of
' such rows. ACatDescr is filled through the left outer join in Select_Statement on ACatID, the
' same key that Aitisi_Categ exposes. Fields are loose Objects that are cast on read. The integer
' getters swallow cast errors and return Nothing, whereas the string getters let those errors
' reach the caller.
Imports CitizenServ.Interfaces

<Serializable()> Public Class Aitisi_Eidos
    Implements IAitisi_Eidos
    Private f_AEidosID, f_AEidosDescr, f_ACatID, f_ACatDescr As Object
    ''' <summary>
    ''' The text begins after the absent SELECT keyword, so callers put SELECT in front. The
    ''' trailing space lets further clauses follow directly.
    ''' </summary>
    Public Shared Select_Statement As String = " T1.AEidosID, T1.AEidosDescr, T1.ACatID, T2.ACatDescr from Aitisi_Eidos as T1 left outer join Aitisi_Categ as T2 on T1.ACatID = T2.ACatID "
    Public Property ACatDescr() As Object Implements CitizenServ.Interfaces.IAitisi_Eidos.ACatDescr
        Get
            If f_ACatDescr Is Nothing Then
                Return Nothing
            Else
                ' Unlike the ID getters, this cast sits outside any Try, so a value that cannot
                ' become a String raises an error to the caller.
                Return CType(f_ACatDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_ACatDescr = Value
        End Set
    End Property
    Public Property ACatID() As Object Implements CitizenServ.Interfaces.IAitisi_Eidos.ACatID
        Get
            Try
                If f_ACatID Is Nothing Then
                    Return Nothing
                Else
                    Return CType(f_ACatID, Int32)
                End If
            Catch Ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_ACatID = Value
        End Set
    End Property
    Public Property AEidosDescr() As Object Implements CitizenServ.Interfaces.IAitisi_Eidos.AEidosDescr
        Get
            If f_AEidosDescr Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AEidosDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_AEidosDescr = Value
        End Set
    End Property
    Public Property AEidosID() As Object Implements CitizenServ.Interfaces.IAitisi_Eidos.AEidosID
        Get
            Try
                If f_AEidosID Is Nothing Then
                    Return Nothing
                Else
                    Return CType(f_AEidosID, Int32)
                End If
            Catch Ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_AEidosID = Value
        End Set
    End Property
    Public Sub New()
        ' Three matches the table's own columns, AEidosID, AEidosDescr and ACatID. ACatDescr comes
        ' from the join and is not counted.
        Length = 3
        Table_Name = "Aitisi_Eidos"
        ACatDescr = Nothing
        ACatID = Nothing
        AEidosDescr = Nothing
        AEidosID = Nothing
    End Sub
    Public Length As Integer
    Public Table_Name As String
End Class

<Serializable()> Public Class Aitisi_EidosCollection
    Inherits System.Collections.CollectionBase
    Public Sub Add(ByVal item As Aitisi_Eidos)
        List.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As Aitisi_Eidos)
        List.Insert(index, item)
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As Aitisi_Eidos
        Get
            Return CType(list.Item(index), Aitisi_Eidos)
        End Get
    End Property
    Public Function ToArray() As Aitisi_Eidos()
        ' An empty collection gives Count - 1 = -1 and therefore a zero-length array.
        Dim arr(Count - 1) As Aitisi_Eidos
        Dim i As Integer
        For i = 0 To Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
End Class
