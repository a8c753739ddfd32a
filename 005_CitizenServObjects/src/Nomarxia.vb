''' <summary>
''' Holds one Torlafen_Nomarxia row together with the description of its Nomos, each field stored as
''' Object so that Nothing stands for a null column. Getters convert on read: the two IDs become
''' Long and the two descriptions become String. Item and Value pair a column name with the string
''' form of its value by index. NomarxiaCollection keeps rows in insertion order and copies them out
''' with ToArray.
''' </summary>
<Serializable()> _
Public Class Nomarxia
    Implements CitizenServ.Interfaces.INomarxia

    ''' <summary>
    ''' Covers only the three Torlafen_Nomarxia columns, so NomosDescr from the join is not
    ''' reachable through Item or Value. Valid i is 0 to 2.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String Implements CitizenServ.Interfaces.INomarxia.Item
        Dim Items(2, 1) As String
        Items(0, 1) = "NomarxID"
        Items(1, 1) = "NomarxDescr"
        Items(2, 1) = "NomosID"
        Return Items(i, 1)
    End Function

    Public Function Value(ByVal i As Integer) As String Implements CitizenServ.Interfaces.INomarxia.Value
        Dim Vals(2, 1) As String
        ' Assigning a Long into the String array converts it, so a NomarxID of 12 gives "12", and
        ' a null ID gives Nothing.
        Vals(0, 1) = NomarxID
        Vals(1, 1) = NomarxDescr
        Vals(2, 1) = NomosID
        Return Vals(i, 1)
    End Function

    ''' <summary>
    ''' With the INNER JOIN, a Nomarxia whose NomosID has no Torlafen_Nomos row is left out. Four
    ''' columns are selected, one more than Length.
    ''' </summary>
    Public Shared SelectStatement As String = _
            "T1.NomarxID, T1.NomarxDescr, T1.NomosID, T2.NomosDescr FROM Torlafen_Nomarxia T1 INNER JOIN Torlafen_Nomos T2 ON T1.NomosID=T2.NomosID"
    Private f_NomarxID As Object
 
    Public ReadOnly Property NomarxID_IsNull() As Boolean Implements CitizenServ.Interfaces.INomarxia.NomarxID_IsNull
        Get
            Return f_NomarxID Is Nothing
        End Get
    End Property
 
    Public Property NomarxID() As Object Implements CitizenServ.Interfaces.INomarxia.NomarxID
        Get

            If NomarxID_IsNull = True Then
                Return Nothing
            Else
                ' Converted to Long on each read, so a stored Integer 12 returns 12L. A value that
                ' cannot convert throws here.
                Return CType(f_NomarxID, Long)
            End If

        End Get
        Set(ByVal Value As Object)

            f_NomarxID = Value

        End Set
    End Property

    Private f_NomarxDescr As Object
    Public ReadOnly Property NomarxDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.INomarxia.NomarxDescr_IsNull
        Get
            Return f_NomarxDescr Is Nothing
        End Get
    End Property
 
    Public Property NomarxDescr() As Object Implements CitizenServ.Interfaces.INomarxia.NomarxDescr
        Get

            If NomarxDescr_IsNull = True Then
                Return Nothing
            Else
                Return CType(f_NomarxDescr, String)
            End If

        End Get
        Set(ByVal Value As Object)

            f_NomarxDescr = Value

        End Set
    End Property

	Private f_NomosID As Object
	Public ReadOnly Property NomosID_IsNull() As Boolean Implements CitizenServ.Interfaces.INomarxia.NomosID_IsNull
		Get
            Return f_NomosID Is Nothing
		End Get
	End Property
	   
	Public Property NomosID() As Object Implements CitizenServ.Interfaces.INomarxia.NomosID
		Get

            If NomosID_IsNull = True Then
				Return Nothing
			Else
                ' NomosID is the join key to Torlafen_Nomos and is returned as Long.
                Return CType(f_NomosID, Long)
			End If

		End Get
        Set(ByVal Value As Object)

            f_NomosID = Value

        End Set
    End Property

    Private f_NomosDescr As Object
	Public ReadOnly Property NomosDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.INomarxia.NomosDescr_IsNull
		Get
            Return f_NomosDescr Is Nothing
		End Get
	End Property
	 
	''' <summary>
	''' Filled from the joined Torlafen_Nomos table, not from Torlafen_Nomarxia.
	''' </summary>
	Public Property NomosDescr() As Object Implements CitizenServ.Interfaces.INomarxia.NomosDescr
		Get

            If NomosDescr_IsNull = True Then
				Return Nothing
			Else
                Return CType(f_NomosDescr, String)
			End If

		End Get
        Set(ByVal Value As Object)

            f_NomosDescr = Value

        End Set
    End Property
    Public Length As Integer = 3
    ''' <summary>
    ''' Names only the base table, even though NomosDescr is filled from Torlafen_Nomos.
    ''' </summary>
    Public Table_Name As String = "Torlafen_Nomarxia"
    ''' <summary>
    ''' Sets all four properties to Nothing, so every _IsNull property is True on a new object.
    ''' </summary>
    Public Sub New()
        NomarxID = Nothing
        NomarxDescr = Nothing
        NomosID = Nothing
        NomosDescr = Nothing
    End Sub

End Class

<Serializable()> _
Public Class NomarxiaCollection
    Inherits System.Collections.CollectionBase
 
    Default Public ReadOnly Property Item(ByVal index As Integer) As Nomarxia
        Get
            ' An index outside 0 to Count-1 raises ArgumentOutOfRangeException from the underlying
            ' list.
            Return (CType(List.Item(index), Nomarxia))

        End Get
    End Property

    Public Sub Add(ByVal item As Nomarxia)

        List.Add(item)

    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal item As Nomarxia)

        ' index may run from 0 to Count. Items at and after it shift up by one.
        List.Insert(index, item)

    End Sub


    Public Function ToArray() As Nomarxia()


        ' Count 0 gives Dim arr(-1), an empty array, and the loop body never runs.
        Dim arr(Me.Count - 1) As Nomarxia

        Dim i As Integer
        For i = 0 To Me.Count - 1

            arr(i) = CType(List.Item(i), Nomarxia)
        Next

        Return arr
    End Function

End Class
