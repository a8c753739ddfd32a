''' <summary>
''' Row object for one Torlafen_DefaultValues entry, carrying the name of its application from
''' Torlafen_App.
''' </summary>
<Serializable()> Public Class DefaultValue
	Implements CitizenServ.Interfaces.IDefaultValue


	''' <summary>
	''' With the INNER JOIN, a default value whose AppID has no row in Torlafen_App is not returned.
	''' The caller prepends SELECT.
	''' </summary>
	Public Shared SelectStatement As String = "T1.DefValID, T1.AppID, T1.DefValueName, T1.DefValue, T2.AppName FROM Torlafen_DefaultValues T1 INNER JOIN Torlafen_App T2 ON T1.AppID = T2.AppID"
	''' <summary>
	''' Nothing marks a null column. The _IsNull property tests only for Nothing, and conversion to
	''' the column's type happens in the getter.
	''' </summary>
	Private f_DefValID As Object

	Public ReadOnly Property DefValID_IsNull() As Boolean Implements CitizenServ.Interfaces.IDefaultValue.DefValID_IsNull
		Get
			Return f_DefValID Is Nothing
		End Get
	End Property

    Public Property DefValID() As Object Implements CitizenServ.Interfaces.IDefaultValue.DefValID
        Get

            If DefValID_IsNull Then
                Return Nothing
            Else
                ' Converted to Long on each read, so a stored Integer 3 returns 3L.
                Return CType(f_DefValID, Long)
            End If

        End Get
        Set(ByVal Value As Object)

            f_DefValID = Value

        End Set
    End Property

	Private f_AppID As Object

	Public ReadOnly Property AppID_IsNull() As Boolean Implements CitizenServ.Interfaces.IDefaultValue.AppID_IsNull
		Get
			Return f_AppID Is Nothing
		End Get
	End Property


    ''' <summary>
    ''' Join key to Torlafen_App, returned as Long like DefValID.
    ''' </summary>
    Public Property AppID() As Object Implements CitizenServ.Interfaces.IDefaultValue.AppID
        Get

            If AppID_IsNull Then
                Return Nothing
            Else
                Return CType(f_AppID, Long)
            End If

        End Get
        Set(ByVal Value As Object)

            f_AppID = Value

        End Set
    End Property

	Private f_DefValueName As Object
	Public ReadOnly Property DefValueName_IsNull() As Boolean Implements CitizenServ.Interfaces.IDefaultValue.DefValueName_IsNull
		Get
			Return f_DefValueName Is Nothing
		End Get
	End Property


	Public Property DefValueName() As Object Implements CitizenServ.Interfaces.IDefaultValue.DefValueName
		Get

			If DefValueName_IsNull Then
				Return Nothing
			Else
                Return CType(f_DefValueName, String)
			End If

		End Get
		Set(ByVal Value As Object)

			f_DefValueName = Value

		End Set
	End Property

	Private f_DefValue As Object
	Public ReadOnly Property DefValue_IsNull() As Boolean Implements CitizenServ.Interfaces.IDefaultValue.DefValue_IsNull
		Get
			Return f_DefValue Is Nothing
		End Get
	End Property


	Public Property DefValue() As Object Implements CitizenServ.Interfaces.IDefaultValue.DefValue
		Get

			If DefValue_IsNull Then
				Return Nothing
			Else
                ' DefValue is always read as a String, whatever it holds. A stored number 10 comes
                ' back as "10".
                Return CType(f_DefValue, String)
			End If

		End Get
		Set(ByVal Value As Object)

			f_DefValue = Value

		End Set
	End Property

	Private f_AppName As Object
	Public ReadOnly Property AppName_IsNull() As Boolean Implements CitizenServ.Interfaces.IDefaultValue.AppName_IsNull
		Get
			Return f_AppName Is Nothing
		End Get
	End Property


	''' <summary>
	''' Comes from the joined Torlafen_App table. Table_Name names only Torlafen_DefaultValues.
	''' </summary>
	Public Property AppName() As Object Implements CitizenServ.Interfaces.IDefaultValue.AppName
		Get

			If AppName_IsNull Then
				Return Nothing
			Else
                Return CType(f_AppName, String)
			End If

		End Get
		Set(ByVal Value As Object)

			f_AppName = Value

		End Set
	End Property

  	''' <summary>
  	''' Unlike AppUser, this class has no Length, Item or Value members.
  	''' </summary>
  	Public Table_Name As String = "Torlafen_DefaultValues"
	''' <summary>
	''' Every property starts as Nothing, so each _IsNull property is True on a new object.
	''' </summary>
	Public Sub New()
		DefValID = Nothing
		AppID = Nothing
		DefValueName = Nothing
		DefValue = Nothing
		AppName = Nothing
    End Sub

End Class

''' <summary>
''' Typed wrapper over the inner list of CollectionBase. Item casts back to DefaultValue and throws
''' ArgumentOutOfRangeException for an index outside 0 to Count-1.
''' </summary>
<Serializable()> Public Class DefaultValueCollection

	Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As DefaultValue
        Get
            Return (CType(List.Item(index), DefaultValue))


        End Get
    End Property

    Public Sub Add(ByVal item As DefaultValue)
        List.Add(item)

    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal item As DefaultValue)
        ' index may run from 0 to Count. Later items shift up by one.
        List.Insert(index, item)

    End Sub

    ''' <summary>
    ''' Copies items in list order. With Count 0, Dim arr(-1) yields an empty array.
    ''' </summary>
    Public Function ToArray() As DefaultValue()


        Dim arr(Me.Count - 1) As DefaultValue

        Dim i As Integer
        For i = 0 To Me.Count - 1

            arr(i) = CType(List.Item(i), DefaultValue)
        Next

        Return arr
    End Function

End Class
