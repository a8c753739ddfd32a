' Holds one row of the Aitisi_Paralavi table, which has no joins, and a typed list of such rows.
' Select_Statement lists the three columns and the FROM clause, ready for a SELECT prefix. The ID
' getter converts to Int32 and returns Nothing on any cast failure, while the description and cost
' getters return text.
Imports CitizenServ.Interfaces

<Serializable()> Public Class Aitisi_Paralavi
    Implements IAitisi_Paralavi
    Private f_AParalaviID, f_AParalaviDescr, f_AParalaviCost As Object

    Public Shared Select_Statement As String = " AParalaviID, AParalaviDescr, AParalaviCost from Aitisi_Paralavi "

    Public Property AParalaviCost() As Object Implements CitizenServ.Interfaces.IAitisi_Paralavi.AParalaviCost
        Get
            If f_AParalaviCost Is Nothing Then
                Return Nothing
            Else
                ' The cost comes back as a String, not a number, so a numeric value from the
                ' database returns in its text form. Callers must parse it before doing
                ' arithmetic, and this cast has no Try.
                Return CType(f_AParalaviCost, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_AParalaviCost = Value
        End Set
    End Property

    Public Property AParalaviDescr() As Object Implements CitizenServ.Interfaces.IAitisi_Paralavi.AParalaviDescr
        Get
            If f_AParalaviDescr Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AParalaviDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_AParalaviDescr = Value
        End Set
    End Property

    Public Property AParalaviID() As Object Implements CitizenServ.Interfaces.IAitisi_Paralavi.AParalaviID
        Get
            Try
                If f_AParalaviID Is Nothing Then
                    Return Nothing
                Else
                    ' A stored "7" reads back as 7, while a non-numeric or out-of-range value
                    ' yields Nothing.
                    Return CType(f_AParalaviID, Int32)
                End If
            Catch Ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_AParalaviID = Value
        End Set
    End Property

    Public Sub New()
        Length = 3
        Table_Name = "Aitisi_Paralavi"
        AParalaviCost = Nothing
        AParalaviDescr = Nothing
        AParalaviID = Nothing
    End Sub

    Public Length As Integer
    Public Table_Name As String
End Class

<Serializable()> Public Class Aitisi_ParalaviCollection
    Inherits System.Collections.CollectionBase

    Public Sub Add(ByVal item As Aitisi_Paralavi)
        list.Add(item)
    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal item As Aitisi_Paralavi)
        ' The inherited CollectionBase list checks the index, so an index above Count throws.
        List.Insert(index, item)
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Aitisi_Paralavi
        Get
            Return CType(list.Item(index), Aitisi_Paralavi)
        End Get
    End Property

    Public Function ToArray() As Aitisi_Paralavi()
        ' For Count 0 the upper bound is -1, giving an empty array.
        Dim arr(Count - 1) As Aitisi_Paralavi

        Dim i As Integer
        For i = 0 To Count - 1
            arr(i) = Me.Item(i)
        Next

        Return arr
    End Function

End Class
