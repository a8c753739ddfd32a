' Holds one row of Torlafen_Signatures, with an ID, a title, a text and a Boolean flag, plus a
' typed list of such rows. Every getter returns Nothing for an empty field and also catches a
' failed cast, returning Nothing instead of throwing. Item(i) and Value(i) pair column names with
' current values as text for i from 0 to 3. They carry no Implements clause, so they are not
' mapped to ITorlafen_Signatures members.
Imports CitizenServ.Interfaces

<Serializable()> Public Class Torlafen_Signatures
    Implements ITorlafen_Signatures
    Private f_S_ID, f_S_Title, f_S_Text, f_S_Def As Object
    ''' <summary>
    ''' Index 3 is the last filled slot, and any index past it throws IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String
        Dim Array(3, 1) As String

        Array(0, 1) = "S_ID"
        Array(1, 1) = "S_Title"
        Array(2, 1) = "S_Text"
        array(3, 1) = "S_Def"

        Return Array(i, 1)
    End Function
    Public Function Value(ByVal i As Integer) As String
        Dim Array(3, 1) As String

        ' S_ID is an Int64 and S_Def a Boolean, and each is converted to text on assignment, so
        ' Value(3) returns "True" or "False".
        Array(0, 1) = S_ID
        Array(1, 1) = S_Title
        Array(2, 1) = S_Text
        Array(3, 1) = S_Def
        Return Array(i, 1)
    End Function
    ''' <summary>
    ''' Does the job Select_Statement does in the other entity classes, under a different name. It
    ''' also omits SELECT and carries padding spaces for concatenation.
    ''' </summary>
    Public Shared SQL_Script As String = " S_ID, S_Title, S_Text, S_Def from Torlafen_Signatures "
    Public Property S_ID() As Object Implements ITorlafen_Signatures.S_ID
        Get
            If f_S_ID Is Nothing Then
                Return Nothing
            Else
                Try
                    ' A value outside the Int64 range or a non-numeric string is caught and yields
                    ' Nothing.
                    Return CType(f_S_ID, Int64)
                Catch Ex As Exception
                    Return Nothing
                End Try
            End If
        End Get
        Set(ByVal Value As Object)
            f_S_ID = Value
        End Set
    End Property
    Public Property S_Title() As Object Implements ITorlafen_Signatures.S_Title
        Get
            If f_S_Title Is Nothing Then
                Return Nothing
            Else
                Try
                    Return CType(f_S_Title, String)
                Catch Ex As Exception
                    Return Nothing
                End Try
            End If
        End Get
        Set(ByVal Value As Object)
            f_S_Title = Value
        End Set
    End Property
    Public Property S_Text() As Object Implements ITorlafen_Signatures.S_Text
        Get
            If f_S_Text Is Nothing Then
                Return Nothing
            Else
                Try
                    Return CType(f_S_Text, String)
                Catch Ex As Exception
                    Return Nothing
                End Try
            End If
        End Get
        Set(ByVal Value As Object)
            f_S_Text = Value
        End Set
    End Property
    Public Property S_Def() As Object Implements ITorlafen_Signatures.S_Def
        Get
            If f_S_Def Is Nothing Then
                Return Nothing
            Else
                Try
                    ' A stored 1 or "True" reads back as True. A string such as "yes" fails the
                    ' cast and yields Nothing.
                    Return CType(f_S_Def, Boolean)
                Catch Ex As Exception
                    Return Nothing
                End Try
            End If
        End Get
        Set(ByVal Value As Object)
            f_S_Def = Value
        End Set
    End Property
    Public Sub New()
        Length = 4
        Table_Name = "Torlafen_Signatures"
        S_ID = Nothing
        S_Title = Nothing
        S_Text = Nothing
        S_Def = Nothing
    End Sub
    Public Length As Integer
    Public Table_Name As String
End Class

<Serializable()> Public Class Torlafen_SignaturesCollection
    Inherits System.Collections.CollectionBase
    Public Sub Add(ByVal item As Torlafen_Signatures)
        list.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As Torlafen_Signatures)
        List.Insert(index, item)
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As Torlafen_Signatures
        Get
            Return CType(list.Item(index), Torlafen_Signatures)
        End Get
    End Property
    Public Function ToArray() As Torlafen_Signatures()
        ' An empty collection gives an upper bound of -1 and a zero-length array.
        Dim arr(Count - 1) As Torlafen_Signatures
        Dim i As Integer
        For i = 0 To Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
End Class
