' Holds one row of Torlafen_Argies, a date and a description, plus a typed list of such rows. As
' in Application, Item(i) gives a column name and Value(i) the matching value as text, for i from
' 0 to Length - 1. The date setter accepts only values that IsDate recognizes. The date getter
' returns Nothing if the stored value cannot be cast.
Imports CitizenServ.Interfaces

<Serializable()> Public Class Torlafen_Argies
    Implements ITorlafen_Argies
    Private f_Date, f_Descr As Object
    Public Function Item(ByVal i As Integer) As String Implements CitizenServ.Interfaces.ITorlafen_Argies.Item
        ' The array allows index 2, but only 0 and 1 are filled, so Item(2) returns Nothing rather
        ' than throwing.
        Dim Array(2, 1) As String

        Array(0, 1) = "Arg_Date"
        Array(1, 1) = "Arg_Descr"

        Return Array(i, 1)
    End Function
    Public Function Value(ByVal i As Integer) As String Implements CitizenServ.Interfaces.ITorlafen_Argies.Value
        Dim Array(2, 1) As String

        ' Arg_Date is converted to its date text on assignment, and Nothing stays Nothing.
        Array(0, 1) = Arg_Date
        Array(1, 1) = Arg_Descr

        Return Array(i, 1)
    End Function
    Public Shared Select_Statement As String = " Arg_Date, Arg_Descr from Torlafen_Argies "
    Public Property Arg_Descr() As Object Implements CitizenServ.Interfaces.ITorlafen_Argies.Arg_Descr
        Get
            ' No Try surrounds this cast, so a failure reaches the caller.
            If f_Descr Is Nothing Then
                Return Nothing
            Else
                Return CType(f_Descr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_Descr = Value
        End Set
    End Property
    Public Property Arg_Date() As Object Implements CitizenServ.Interfaces.ITorlafen_Argies.Arg_Date
        Get
            Try
                If f_Date Is Nothing Then
                    Return Nothing
                Else
                    Return CType(f_Date, Date)
                End If
            Catch Ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            ' Anything IsDate rejects leaves the field Nothing, so Arg_Date cannot hold a non-date
            ' value.
            If IsDate(Value) Then
                f_Date = Value
            Else
                f_Date = Nothing
            End If
        End Set
    End Property
    Public Sub New()
        Length = 2
        Table_Name = "Torlafen_Argies"
        Arg_Date = Nothing
        Arg_Descr = Nothing
    End Sub
    Public Length As Integer
    Public Table_Name As String

End Class

<Serializable()> Public Class Torlafen_ArgiesCollection
    Inherits System.Collections.CollectionBase
    Public Sub Add(ByVal item As Torlafen_Argies)
        list.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As Torlafen_Argies)
        List.Insert(index, item)
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As Torlafen_Argies
        Get
            Return CType(list.Item(index), Torlafen_Argies)
        End Get
    End Property
    Public Function ToArray() As Torlafen_Argies()
        ' With an empty collection this declares arr(-1), an empty array.
        Dim arr(Count - 1) As Torlafen_Argies
        Dim i As Integer
        For i = 0 To Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
End Class
