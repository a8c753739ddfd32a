' Holds one row of the Aitisi_Categ table joined with its department name, and a typed list of
' such rows. Each property stores a loose Object and casts it on read. The integer getters catch a
' failed cast and return Nothing, while the string getters do not guard their cast.
' Select_Statement gives the column list and the FROM clause, with a left outer join on WDeptID,
' but no SELECT keyword, so a caller must add it in front. WDeptName is filled only through that
' join. The collection wraps CollectionBase so entries come back already typed.
Imports CitizenServ.Interfaces

<Serializable()> Public Class Aitisi_Categ
    Implements IAitisi_Categ
    Private f_ACatID, f_ACatDescr, f_WDeptID, f_ADaysToComplete, f_WDeptName As Object
    ''' <summary>
    ''' The leading and trailing spaces let this fragment sit between other SQL text without running
    ''' words together. Because the join is left outer, a category whose WDeptID matches no
    ''' department still appears, with WDeptName null.
    ''' </summary>
    Public Shared Select_Statement As String = " T1.ACatID, T1.ACatDescr, T1.WDeptID, T1.ADaysToComplete, T2.WDeptName from Aitisi_Categ as T1 left outer join WDept as T2 on T1.WDeptID = T2.WDeptID "
    Public Property WDeptName() As Object Implements CitizenServ.Interfaces.IAitisi_Categ.WDeptName
        Get
            If f_WDeptName Is Nothing Then
                Return Nothing
            Else
                Return CType(f_WDeptName, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_WDeptName = Value
        End Set
    End Property
    Public Property ACatDescr() As Object Implements CitizenServ.Interfaces.IAitisi_Categ.ACatDescr
        Get
            If f_ACatDescr Is Nothing Then
                Return Nothing
            Else
                Return CType(f_ACatDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_ACatDescr = Value
        End Set
    End Property

    Public Property ACatID() As Object Implements CitizenServ.Interfaces.IAitisi_Categ.ACatID
        Get
            ' Any cast failure returns Nothing instead of throwing, whether from a non-numeric
            ' string or a value past the Int32 range. A stored "12" reads back as the integer 12.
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

    Public Property WDeptID() As Object Implements CitizenServ.Interfaces.IAitisi_Categ.WDeptID
        Get
            Try
                If f_WDeptID Is Nothing Then
                    Return Nothing
                Else
                    Return CType(f_WDeptID, Int32)
                End If
            Catch Ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_WDeptID = Value
        End Set
    End Property

    Public Property ADaysToComplete() As Object Implements CitizenServ.Interfaces.IAitisi_Categ.ADaysToComplete
        Get
            Try
                If f_ADaysToComplete Is Nothing Then
                    Return Nothing
                Else
                    Return CType(f_ADaysToComplete, Int32)
                End If
            Catch Ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_ADaysToComplete = Value
        End Set
    End Property

    Public Sub New()
        ' Length counts only the table's own four columns and leaves out the joined WDeptName.
        Length = 4
        Table_Name = "Aitisi_Categ"
        ACatDescr = Nothing
        ACatID = Nothing
        WDeptID = Nothing
        WDeptName = Nothing
        ADaysToComplete = Nothing
    End Sub

    Public Length As Integer
    Public Table_Name As String

End Class

<Serializable()> Public Class Aitisi_CategCollection
    Inherits System.Collections.CollectionBase

    Public Sub Add(ByVal item As Aitisi_Categ)
        list.Add(item)
    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal item As Aitisi_Categ)
        List.Insert(index, item)
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Aitisi_Categ
        Get
            Return CType(list.Item(index), Aitisi_Categ)
        End Get
    End Property

    Public Function ToArray() As Aitisi_Categ()
        ' With Count 0 the upper bound is -1, which yields an empty array rather than an error.
        Dim arr(Count - 1) As Aitisi_Categ

        Dim i As Integer
        For i = 0 To Count - 1
            arr(i) = Me.Item(i)
        Next

        Return arr
    End Function

End Class
