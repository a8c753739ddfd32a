''' <summary>
''' Row object for a Torlafen_DD record plus the description of its Ota. Unlike AppUser it has no
''' Item, Value, Length or Table_Name members.
''' </summary>
<Serializable()> _
Public Class DD
	Implements CitizenServ.Interfaces.IDD


	''' <summary>
	''' The INNER JOIN drops any DD row whose OtaID has no match in Torlafen_Ota, and OtaDescr comes
	''' from that joined table. The caller supplies the leading SELECT.
	''' </summary>
	Public Shared SelectStatement As String = "T1.DDID, T1.OtaID, T1.DDDescr, T1.DDXaraktir, T1.DDPopul, T1.DDIsEdra, T1.DDIsDimos, T2.OtaDescr FROM Torlafen_DD T1 INNER JOIN Torlafen_Ota T2 ON T1.OtaID=T2.OtaID"
	''' <summary>
	''' Held as Object so that Nothing marks a null column. DDID_IsNull only tests for Nothing, and
	''' the getter converts to Long only when the field is set.
	''' </summary>
	Private f_DDID As Object

	Public ReadOnly Property DDID_IsNull() As Boolean Implements CitizenServ.Interfaces.IDD.DDID_IsNull
		Get
			Return f_DDID Is Nothing
		End Get
	End Property

 
    Public Property DDID() As Object Implements CitizenServ.Interfaces.IDD.DDID
        Get

            If DDID_IsNull Then
                Return Nothing
            Else
                Return CType(f_DDID, Long)
            End If

        End Get
        Set(ByVal Value As Object)

            f_DDID = Value

        End Set
    End Property

    Private f_OtaID As Object
    Public ReadOnly Property OtaID_IsNull() As Boolean Implements CitizenServ.Interfaces.IDD.OtaID_IsNull
        Get
            Return f_OtaID Is Nothing
        End Get
    End Property

 
    Public Property OtaID() As Object Implements CitizenServ.Interfaces.IDD.OtaID
        Get

            If OtaID_IsNull Then
                Return Nothing
            Else
                Return CType(f_OtaID, Long)
            End If

        End Get
        Set(ByVal Value As Object)

            f_OtaID = Value

        End Set
    End Property

	Private f_DDDescr As Object
	Public ReadOnly Property DDDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.IDD.DDDescr_IsNull
		Get
			Return f_DDDescr Is Nothing
		End Get
	End Property

 	Public Property DDDescr() As Object Implements CitizenServ.Interfaces.IDD.DDDescr
		Get

			If DDDescr_IsNull Then
				Return Nothing
			Else
                ' CType converts rather than only casting, so a stored number 5 would be read back
                ' as the string "5".
                Return CType(f_DDDescr, String)
			End If

		End Get
		Set(ByVal Value As Object)

			f_DDDescr = Value

		End Set
	End Property

	Private f_DDXaraktir As Object
	Public ReadOnly Property DDXaraktir_IsNull() As Boolean Implements CitizenServ.Interfaces.IDD.DDXaraktir_IsNull
		Get
			Return f_DDXaraktir Is Nothing
		End Get
	End Property

 
 	Public Property DDXaraktir() As Object Implements CitizenServ.Interfaces.IDD.DDXaraktir
		Get

			If DDXaraktir_IsNull Then
				Return Nothing
			Else
                Return CType(f_DDXaraktir, String)
			End If

		End Get
		Set(ByVal Value As Object)

			f_DDXaraktir = Value

		End Set
	End Property

	Private f_DDPopul As Object
	Public ReadOnly Property DDPopul_IsNull() As Boolean Implements CitizenServ.Interfaces.IDD.DDPopul_IsNull
		Get
			Return f_DDPopul Is Nothing
		End Get
	End Property

 
 	Public Property DDPopul() As Object Implements CitizenServ.Interfaces.IDD.DDPopul
		Get

			If DDPopul_IsNull Then
				Return Nothing
			Else
                ' DDPopul is read back as Long, like the two IDs, not as String. A stored Integer
                ' 1500 returns 1500L.
                Return CType(f_DDPopul, Long)
			End If

		End Get
		Set(ByVal Value As Object)

			f_DDPopul = Value

		End Set
	End Property

	Private f_DDIsEdra As Object
	Public ReadOnly Property DDIsEdra_IsNull() As Boolean Implements CitizenServ.Interfaces.IDD.DDIsEdra_IsNull
		Get
			Return f_DDIsEdra Is Nothing
		End Get
	End Property

 
 	Public Property DDIsEdra() As Object Implements CitizenServ.Interfaces.IDD.DDIsEdra
		Get

			If DDIsEdra_IsNull Then
				Return Nothing
			Else
                ' Converted on each read, so a stored 1 or "True" both read back as True. A
                ' non-Nothing value that cannot become Boolean throws at this point. DDIsDimos
                ' below follows the same rule.
                Return CType(f_DDIsEdra, Boolean)
			End If

		End Get
		Set(ByVal Value As Object)

			f_DDIsEdra = Value

		End Set
	End Property

	Private f_DDIsDimos As Object
	Public ReadOnly Property DDIsDimos_IsNull() As Boolean Implements CitizenServ.Interfaces.IDD.DDIsDimos_IsNull
		Get
			Return f_DDIsDimos Is Nothing
		End Get
	End Property

 
 	Public Property DDIsDimos() As Object Implements CitizenServ.Interfaces.IDD.DDIsDimos
		Get

			If DDIsDimos_IsNull Then
				Return Nothing
			Else
                Return CType(f_DDIsDimos, Boolean)
			End If

		End Get
		Set(ByVal Value As Object)

			f_DDIsDimos = Value

		End Set
	End Property

	Private f_OtaDescr As Object
	Public ReadOnly Property OtaDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.IDD.OtaDescr_IsNull
		Get
			Return f_OtaDescr Is Nothing
		End Get
	End Property

 
 	''' <summary>
 	''' Filled only from the joined Torlafen_Ota column; it is not a column of Torlafen_DD itself.
 	''' </summary>
 	Public Property OtaDescr() As Object Implements CitizenServ.Interfaces.IDD.OtaDescr
		Get

			If OtaDescr_IsNull Then
				Return Nothing
			Else
                Return CType(f_OtaDescr, String)
			End If

		End Get
		Set(ByVal Value As Object)

			f_OtaDescr = Value

		End Set
	End Property

	''' <summary>
	''' Sets all eight properties to Nothing, so a fresh DD reports every _IsNull as True.
	''' </summary>
	Public Sub New()
		DDID = Nothing
        OtaID = Nothing
		DDDescr = Nothing
		DDXaraktir = Nothing
		DDPopul = Nothing
		DDIsEdra = Nothing
		DDIsDimos = Nothing
		OtaDescr = Nothing
    End Sub

End Class


''' <summary>
''' Typed wrapper over the inner list of CollectionBase. Add and Insert accept only DD objects, and
''' Item casts each stored element back to DD.
''' </summary>
<Serializable()> Public Class DDCollection
	Inherits System.Collections.CollectionBase


	''' <summary>
	''' An index outside 0 to Count-1 raises ArgumentOutOfRangeException from the underlying list.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal index As Integer) As DD
		Get
			Return (CType(List.Item(index), DD))
		End Get
	End Property

	Public Sub Add(ByVal item As DD)
		List.Add(item)
	End Sub

	Public Sub Insert(ByVal index As Integer, ByVal item As DD)
		' index may run from 0 to Count. Later items shift up by one.
		List.Insert(index, item)
	End Sub

	Public Function ToArray() As DD()

		' Dim arr(Count-1) gives exactly Count slots, so an empty collection yields a zero-length
		' array rather than Nothing.
		Dim arr(Me.Count - 1) As DD

		Dim i As Integer
		For i = 0 To Me.Count - 1
			arr(i) = CType(List.Item(i), DD)
		Next

		Return arr

	End Function

End Class
