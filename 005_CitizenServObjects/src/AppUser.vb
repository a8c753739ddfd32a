''' <summary>
''' Row object for one Torlafen_User record. Every field is held as Object so that Nothing can mark
''' a null column, and the typed conversion happens only when a property is read.
''' </summary>
<Serializable> _
Public Class AppUser
	Implements CitizenServ.Interfaces.IAppUser

	Public Function Item(ByVal i As Integer) As String Implements CitizenServ.Interfaces.IAppUser.Item
		Dim Items(5, 1) As String
		Items(0, 1) = "UserID"
		Items(1, 1) = "UserPass"
		Items(2, 1) = "UserName"
		Items(3, 1) = "UserFullName"
		Items(4, 1) = "UserPassNT"
		Items(5, 1) = "UserNameNT"
		Return Items(i, 1)
	End Function

	''' <summary>
	''' Value(i) reads the property whose name Item(i) returns and converts it to String on
	''' assignment. A UserID of 42 comes back as "42", and a null field comes back as Nothing.
	''' </summary>
	Public Function Value(ByVal i As Integer) As String Implements CitizenServ.Interfaces.IAppUser.Value
		Dim Vals(5, 1) As String
		Vals(0, 1) = UserID
		Vals(1, 1) = UserPass
		Vals(2, 1) = UserName
		Vals(3, 1) = UserFullName
		Vals(4, 1) = UserPassNT
		Vals(5, 1) = UserNameNT
		Return Vals(i, 1)
	End Function

	''' <summary>
	''' Holds the column list and FROM clause without the leading SELECT, which the caller supplies.
	''' The trailing space lets a WHERE or ORDER BY be appended directly. Column order matches the
	''' Item indices.
	''' </summary>
	Public Shared SelectStatement As String = "T1.UserID, T1.UserPass, T1.UserName, T1.UserFullName, T1.UserPassNT, T1.UserNameNT FROM Torlafen_User T1 "
	''' <summary>
	''' Nothing here marks a null column. The setter stores whatever object it is given, so a
	''' DBNull.Value or any other non-Nothing object counts as not null.
	''' </summary>
	Private f_UserID As Object

	Public ReadOnly Property UserID_IsNull() As Boolean Implements CitizenServ.Interfaces.IAppUser.UserID_IsNull
		Get
			Return f_UserID Is Nothing
		End Get
	End Property


    Public Property UserID() As Object Implements CitizenServ.Interfaces.IAppUser.UserID
        Get

            If UserID_IsNull Then
                Return Nothing
            Else
                ' The stored object is converted to Long on every read, so a stored Integer 7 and
                ' a stored string "7" both come back as 7L. A value that cannot convert throws
                ' here, not in the setter.
                Return CType(f_UserID, Long)
            End If

        End Get
        Set(ByVal Value As Object)

            f_UserID = Value

        End Set
    End Property

	Private f_UserPass As Object


	Public ReadOnly Property UserPass_IsNull() As Boolean Implements CitizenServ.Interfaces.IAppUser.UserPass_IsNull
		Get
			Return f_UserPass Is Nothing
		End Get
	End Property


    Public Property UserPass() As Object Implements CitizenServ.Interfaces.IAppUser.UserPass
        Get

            If UserPass_IsNull Then
                Return Nothing
            Else
                Return CType(f_UserPass, String)
            End If

        End Get
        Set(ByVal Value As Object)

            f_UserPass = Value

        End Set
    End Property

	Private f_UserName As Object


	Public ReadOnly Property UserName_IsNull() As Boolean Implements CitizenServ.Interfaces.IAppUser.UserName_IsNull
		Get
			Return f_UserName Is Nothing
		End Get
	End Property


    Public Property UserName() As Object Implements CitizenServ.Interfaces.IAppUser.UserName
        Get

            If UserName_IsNull Then
                Return Nothing
            Else
                Return CType(f_UserName, String)
            End If

        End Get
        Set(ByVal Value As Object)

            f_UserName = Value

        End Set
    End Property

	Private f_UserFullName As Object


	Public ReadOnly Property UserFullName_IsNull() As Boolean Implements CitizenServ.Interfaces.IAppUser.UserFullName_IsNull
		Get
			Return f_UserFullName Is Nothing
		End Get
	End Property


    Public Property UserFullName() As Object Implements CitizenServ.Interfaces.IAppUser.UserFullName
        Get

            If UserFullName_IsNull Then
                Return Nothing
            Else
                Return CType(f_UserFullName, String)
            End If

        End Get
        Set(ByVal Value As Object)

            f_UserFullName = Value

        End Set
    End Property

	Private f_UserPassNT As Object


	Public ReadOnly Property UserPassNT_IsNull() As Boolean Implements CitizenServ.Interfaces.IAppUser.UserPassNT_IsNull
		Get
			Return f_UserPassNT Is Nothing
		End Get
	End Property


    Public Property UserPassNT() As Object Implements CitizenServ.Interfaces.IAppUser.UserPassNT
        Get

            If UserPassNT_IsNull Then
                Return Nothing
            Else
                Return CType(f_UserPassNT, String)
            End If

        End Get
        Set(ByVal Value As Object)

            f_UserPassNT = Value

        End Set
    End Property

	Private f_UserNameNT As Object

	Public ReadOnly Property UserNameNT_IsNull() As Boolean Implements CitizenServ.Interfaces.IAppUser.UserNameNT_IsNull
		Get
			Return f_UserNameNT Is Nothing
		End Get

	End Property

 
    Public Property UserNameNT() As Object Implements CitizenServ.Interfaces.IAppUser.UserNameNT
        Get

            If UserNameNT_IsNull Then
                Return Nothing
            Else
                Return CType(f_UserNameNT, String)
            End If

        End Get
        Set(ByVal Value As Object)

            f_UserNameNT = Value

        End Set
    End Property
    ''' <summary>
    ''' Number of columns that Item and Value expose. It is one more than their largest valid index.
    ''' </summary>
    Public Length As Integer = 6
    Public Table_Name As String = "Torlafen_User"
    ''' <summary>
    ''' Each setter only stores its value, so after construction every _IsNull property is True
    ''' until a field is assigned.
    ''' </summary>
    Public Sub New()
        UserID = Nothing
        UserPass = Nothing
        UserName = Nothing
        UserFullName = Nothing
        UserPassNT = Nothing
        UserNameNT = Nothing
    End Sub

End Class

<Serializable()> Public Class AppUserCollection
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Casts the stored element back to AppUser. An index outside 0 to Count-1 raises
    ''' ArgumentOutOfRangeException from the underlying list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As AppUser
        Get
            Return (CType(List.Item(index), AppUser))

        End Get
    End Property

    Public Sub Add(ByVal item As AppUser)

        List.Add(item)

    End Sub

    ''' <summary>
    ''' index may run from 0 to Count. Items at and after index shift up by one.
    ''' </summary>
    Public Sub Insert(ByVal index As Integer, ByVal item As AppUser)

        List.Insert(index, item)

    End Sub


    ''' <summary>
    ''' Copies the items into a new array in list order. Dim arr(Count-1) gives Count slots, so 3
    ''' items fill arr(0) to arr(2), and an empty collection gives a zero-length array.
    ''' </summary>
    Public Function ToArray() As AppUser()


        Dim arr(Me.Count - 1) As AppUser

        Dim i As Integer
        For i = 0 To Me.Count - 1

            arr(i) = CType(List.Item(i), AppUser)
        Next

        Return arr
    End Function

End Class
