' Defines serializable record classes for work types and responsible persons, each paired with a
' strongly typed list. Every record keeps its columns as untyped Object fields and converts them
' only when read: numeric ones with CInt and text ones with CStr. An unset field reads as Nothing.
' Each record also carries a shared column list with joins to the department table, plus its table
' name. The collection classes wrap CollectionBase, so items are added, indexed and copied out
' through typed members.
Imports CitizenServ.Interfaces

<Serializable()> _
Public Class WorkType
	Implements IWorkType

	''' <summary>
	''' Values are kept as assigned, without a cast, so a setter accepts any object without failing
	''' and conversion happens only in the getters.
	''' </summary>
	Private f_WTypeID, f_WTypeName, f_WDeptID, f_WDaysToComplete As Object
	Private f_WDeptName As Object
	''' <summary>
	''' Holds the column list and FROM clause without a leading SELECT keyword, so text must be put
	''' before it to form a query. The left outer join keeps work types whose WDeptID has no WDept
	''' row, and WDeptName is then null.
	''' </summary>
	Public Shared Select_Statement As String = " T1.WTypeID, T1.WTypeName, T1.WDeptID, T1.WDaysToComplete, T2.WDeptName " + _
"from WorkType as T1 " + _
"left outer join WDept as T2 on T1.WDeptID = T2.WDeptID "

	Public Property WDaysToComplete() As Object Implements IWorkType.WDaysToComplete
		Get
			' CInt rounds half to even and accepts numeric strings: a stored 7.5 reads as 8, 6.5
			' reads as 6 and "12" reads as 12. Anything it cannot convert, such as text or DBNull,
			' throws, and the catch turns that into Nothing, so this getter does not throw.
			Try
				If (f_WDaysToComplete Is Nothing) Then
					Return Nothing
				Else
					Return CInt(f_WDaysToComplete)
				End If
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set(ByVal Value As Object)
			f_WDaysToComplete = Value
		End Set
    End Property

    Public Property WDeptID() As Object Implements IWorkType.WDeptID
        Get
            Try
                If (f_WDeptID Is Nothing) Then
                    Return Nothing
                Else
                    Return CInt(f_WDeptID)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_WDeptID = Value
        End Set
    End Property

    Public Property WDeptName() As Object Implements IWorkType.WDeptName
        Get
            ' Unlike the numeric getters, there is no Try here, so a value CStr cannot convert
            ' raises an exception in the caller.
            If (f_WDeptName Is Nothing) Then
                Return Nothing
            Else
                Return CStr(f_WDeptName)
            End If
        End Get
        Set(ByVal Value As Object)
            f_WDeptName = Value
        End Set
    End Property

    Public Property WTypeID() As Object Implements IWorkType.WTypeID
        Get
            Try
                If (f_WTypeID Is Nothing) Then
                    Return Nothing
                Else
                    Return CInt(f_WTypeID)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_WTypeID = Value
        End Set
    End Property

    Public Property WTypeName() As Object Implements IWorkType.WTypeName
        Get
            If (f_WTypeName Is Nothing) Then
                Return Nothing
            Else
                Return CStr(f_WTypeName)
            End If
        End Get
        Set(ByVal Value As Object)
            f_WTypeName = Value
        End Set
    End Property

	''' <summary>
	''' Clears every field through its setter, so a reused instance reads as empty; Length and
	''' Table_Name are left as they are.
	''' </summary>
	Public Sub Init()
		WDaysToComplete = Nothing
		WDeptID = Nothing
		WDeptName = Nothing
		WTypeID = Nothing
		WTypeName = Nothing
	End Sub

	''' <summary>
	''' These are instance fields, unlike the shared Select_Statement, so each object carries its
	''' own copy.
	''' </summary>
	Public Length As Integer = 4
    Public Table_Name As String = "WorkType"
End Class

<Serializable()> _
Public Class WorkTypeCollection
	Inherits System.Collections.CollectionBase

	''' <summary>
	''' The cast throws InvalidCastException if the stored item is not a WorkType, and List throws
	''' ArgumentOutOfRangeException for an index outside 0 to Count - 1.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal index As Integer) As WorkType
		Get
			Return CType(List(index), WorkType)
		End Get
	End Property

	Public Sub Add(ByVal item As WorkType)
		List.Add(item)
	End Sub

	Public Sub Insert(ByVal index As Integer, ByVal item As WorkType)
		List.Insert(index, item)
	End Sub

	Public Function ToArray() As WorkType()
		' An upper bound of Count - 1 gives exactly Count slots. On an empty list the bound is -1,
		' which makes a zero-length array, and the loop below never runs.
		Dim arr(Count - 1) As WorkType
		For i As Integer = 0 To Count - 1
			' Copies references, so the array is new but its elements are the same objects the
			' list holds.
			arr(i) = Item(i)
		Next

		Return arr
	End Function

End Class
<Serializable()> _
Public Class WResponsible
	Implements IWResponsible
	Private f_WRespID, f_WRespName, f_WRespText, f_WRespTel, f_WDeptID, f_WRespEmail As Object
	Private f_WDeptName, f_WRespName_Dept As Object
	''' <summary>
	''' Joins WDept for the department name, then joins WResponsible again as T3 through the
	''' department's WRespID to fetch that person's name as WRespName_Dept. Both joins are left
	''' outer, so a missing department or a missing referenced person gives nulls and the row is
	''' still returned.
	''' </summary>
	Public Shared Select_Statement As String = " T1.WRespID, T1.WRespName, T1.WRespText, " + _
"T1.WRespTel, T1.WDeptID, T1.WRespEmail, T2.WDeptName, " + _
"T3.WRespName as WRespName_Dept from WResponsible as T1 left " + _
"outer join WDept as T2 on T1.WDeptID = T2.WDeptID left outer " + _
"join WResponsible as T3 on T2.WRespID = T3.WRespID "

	Public Property WDeptID() As Object Implements IWResponsible.WDeptID
		Get
			Try
				If (f_WDeptID Is Nothing) Then
					Return Nothing
				Else
					Return CInt(f_WDeptID)
				End If
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set(ByVal Value As Object)
			f_WDeptID = Value
		End Set
	End Property


	Public Property WDeptName() As Object Implements IWResponsible.WDeptName
		Get
            If (f_WDeptName Is Nothing) Then
                Return Nothing
            Else
                Return CStr(f_WDeptName)
            End If
		End Get
		Set(ByVal Value As Object)
			f_WDeptName = Value
		End Set
	End Property

	''' <summary>
	''' Holds the T3 name from the second join, which is not the record's own WRespName.
	''' </summary>
	Public Property WRespName_Dept() As Object Implements IWResponsible.WRespName_Dept
		Get
            If (f_WRespName_Dept Is Nothing) Then
                Return Nothing
            Else
                Return CStr(f_WRespName_Dept)
            End If
		End Get
		Set(ByVal Value As Object)
			f_WRespName_Dept = Value
		End Set
	End Property

    Public Property WRespID() As Object Implements IWResponsible.WRespID
		Get
			Try
                If (f_WRespID Is Nothing) Then
                    Return Nothing
                Else
                    Return CInt(f_WRespID)
                End If
			Catch ex As Exception
				Return Nothing
			End Try
		End Get
		Set(ByVal Value As Object)
			f_WRespID = Value
		End Set
	End Property


    Public Property WRespName() As Object Implements IWResponsible.WRespName
		Get
            If (f_WRespName Is Nothing) Then
                Return Nothing
            Else
                Return CStr(f_WRespName)
            End If
		End Get
		Set(ByVal Value As Object)
			f_WRespName = Value
		End Set
	End Property


    Public Property WRespTel() As Object Implements IWResponsible.WRespTel
		Get
            If (f_WRespTel Is Nothing) Then
                Return Nothing
            Else
                Return CStr(f_WRespTel)
            End If
		End Get
		Set(ByVal Value As Object)
			f_WRespTel = Value
		End Set
	End Property


    Public Property WRespText() As Object Implements IWResponsible.WRespText
		Get
            If (f_WRespText Is Nothing) Then
                Return Nothing
            Else
                Return CStr(f_WRespText)
            End If
		End Get
		Set(ByVal Value As Object)
			f_WRespText = Value
		End Set
	End Property


	Public Property WRespEmail() As Object Implements IWResponsible.WRespEmail
		Get
			If (f_WRespEmail Is Nothing) Then
				Return Nothing
			Else
				Return CStr(f_WRespEmail)
			End If
		End Get
		Set(ByVal Value As Object)
			f_WRespEmail = Value
		End Set
    End Property

    Public Length As Integer = 6
    Public Table_Name As String = "WResponsible"
	''' <summary>
	''' Resets each field through its setter, as WorkType.Init does, but at construction rather than
	''' on demand.
	''' </summary>
	Public Sub New()
		WDeptID = Nothing
		WDeptName = Nothing
		WRespName_Dept = Nothing
		WRespID = Nothing
		WRespName = Nothing
		WRespTel = Nothing
		WRespText = Nothing
		WRespEmail = Nothing
	End Sub
End Class

<Serializable()> _
Public Class WResponsibleCollection
	Inherits System.Collections.CollectionBase

	Public Default ReadOnly Property Item(ByVal index As Integer) As WResponsible
		Get
			Return CType(List(index), WResponsible)
		End Get
	End Property

	Public Sub Add(ByVal item As WResponsible)
		List.Add(item)
	End Sub

	Public Sub Insert(ByVal index As Integer, ByVal item As WResponsible)
		List.Insert(index, item)
	End Sub

	Public Function ToArray() As WResponsible()
		' Same copy as in WorkTypeCollection: an empty list gives a zero-length array.
		Dim arr(Count - 1) As WResponsible
		For i As Integer = 0 To Count - 1
			arr(i) = Item(i)
		Next

		Return arr
	End Function

End Class
