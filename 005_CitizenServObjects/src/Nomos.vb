''' <summary>
''' Holds one Torlafen_Nomos row, the ID as Long and the description as String, both stored as
''' Object so that Nothing marks a null column. Item and Value pair a column name with the string
''' form of its value for i = 0 or 1, in the order of SelectStatement, which lacks the leading
''' SELECT. NomosCollection keeps rows in insertion order and copies them out with ToArray.
''' </summary>
<Serializable()> Public Class Nomos
    Implements CitizenServ.Interfaces.INomos

    Public Function Item(ByVal i As Integer) As String Implements CitizenServ.Interfaces.INomos.Item
        Dim Items(1, 1) As String
        Items(0, 1) = "NomosID"
        Items(1, 1) = "NomosDescr"
        Return Items(i, 1)
    End Function

    Public Function Value(ByVal i As Integer) As String Implements CitizenServ.Interfaces.INomos.Value
        Dim Vals(1, 1) As String
        Vals(0, 1) = NomosID
        Vals(1, 1) = NomosDescr
        Return Vals(i, 1)
    End Function

    ''' <summary>
    ''' There is no trailing space, so a caller appending a clause must add its own separator.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.NomosID, T1.NomosDescr FROM Torlafen_Nomos T1"
    Private f_NomosID As Object
 
    Public ReadOnly Property NomosID_IsNull() As Boolean Implements CitizenServ.Interfaces.INomos.NomosID_IsNull
        Get
            Return f_NomosID Is Nothing
        End Get
    End Property
 
    Public Property NomosID() As Object Implements CitizenServ.Interfaces.INomos.NomosID
        Get

            If NomosID_IsNull = True Then
                Return Nothing
            Else
                Return CType(f_NomosID, Long)
            End If

        End Get
        Set(ByVal Value As Object)

            f_NomosID = Value

        End Set
    End Property

	Private f_NomosDescr As Object
	Public ReadOnly Property NomosDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.INomos.NomosDescr_IsNull
		Get
			Return f_NomosDescr Is Nothing
		End Get
	End Property


	Public Property NomosDescr() As Object Implements CitizenServ.Interfaces.INomos.NomosDescr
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
    ''' <summary>
    ''' Equals the number of indices that Item and Value accept, 0 and 1.
    ''' </summary>
    Public Length As Integer = 2
    Public Table_Name As String = "Torlafen_Nomos"
	Public Sub New()
		NomosID = Nothing
		NomosDescr = Nothing
    End Sub

End Class

<Serializable()> Public Class NomosCollection
	Inherits System.Collections.CollectionBase


	Default Public ReadOnly Property Item(ByVal index As Integer) As Nomos
		Get
			Return (CType(List.Item(index), Nomos))
		End Get
	End Property

	Public Sub Add(ByVal item As Nomos)
		List.Add(item)
	End Sub

	Public Sub Insert(ByVal index As Integer, ByVal item As Nomos)
		List.Insert(index, item)
	End Sub

	Public Function ToArray() As Nomos()


		' Count 0 gives an empty array, and the loop body never runs.
		Dim arr(Me.Count - 1) As Nomos

		Dim i As Integer
		For i = 0 To Me.Count - 1
			arr(i) = CType(List.Item(i), Nomos)
		Next

		Return arr
	End Function

End Class
