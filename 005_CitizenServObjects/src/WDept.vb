''' <summary>
''' Holds one department record, keeping each value as an untyped Object and converting it only on
''' read: IDs come back as Integer and text fields as String, with Nothing passed through unchanged.
''' Select_Statement is a shared query fragment that lists these six columns, joining WDept to
''' WResponsible to get WRespName. The text starts at the column list. The parameterless constructor
''' leaves every value as Nothing, so any field not yet set reads as Nothing.
''' </summary>
<Serializable()> Public Class WDept
    Implements CitizenServ.Interfaces.IWDept
    ''' <summary>
    ''' Declared as Object so each can hold Nothing for a missing value; the typed conversion
    ''' happens in the getters.
    ''' </summary>
    Private f_WDeptID, f_WDeptName, f_WDeptDescr, f_WRespID, f_WDeptTel, f_WRespName As Object
    Public Length As Integer = 5
    Public Table_Name As String = "WDept"
    ''' <summary>
    ''' The left outer join keeps a department that has no matching WResponsible row, with WRespName
    ''' empty in that result row.
    ''' </summary>
    Public Shared Select_Statement As String = " T1.WDeptID, T1.WDeptName, T1.WDeptDescr, T1.WRespID, T1.WDeptTel, T2.WRespName from WDept as T1 left outer join WResponsible as T2 on T1.WRespID = T2.WRespID "

    Public Property WDeptDescr() As Object Implements CitizenServ.Interfaces.IWDept.WDeptDescr
        Get
            If f_WDeptDescr Is Nothing Then
                Return Nothing
            End If
            ' Unlike the ID getters there is no Try here, so a value CStr cannot convert raises to
            ' the caller; an Integer 12 reads back as "12".
            Return CStr(f_WDeptDescr)
        End Get
        Set(ByVal value As Object)
            f_WDeptDescr = value
        End Set
    End Property
    'gets the id of object using as the key
    Public Property WDeptID() As Object Implements CitizenServ.Interfaces.IWDept.WDeptID
        Get
            ' A value CInt cannot convert reads as Nothing instead of throwing: "42" gives 42,
            ' "abc" gives Nothing, and 3.7 rounds to 4.
            Try
                If f_WDeptID Is Nothing Then
                    Return Nothing
                End If
                Return CInt(f_WDeptID)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_WDeptID = value
        End Set
    End Property
    Public Property WDeptName() As Object Implements CitizenServ.Interfaces.IWDept.WDeptName
        Get
            If f_WDeptName Is Nothing Then
                Return Nothing
            End If
            Return CStr(f_WDeptName)
        End Get
        Set(ByVal value As Object)
            f_WDeptName = value
        End Set
    End Property
    Public Property WRespName() As Object Implements CitizenServ.Interfaces.IWDept.WRespName
        Get
            If f_WRespName Is Nothing Then
                Return Nothing
            End If
            Return CStr(f_WRespName)
        End Get
        Set(ByVal value As Object)
            f_WRespName = value
        End Set
    End Property

    Public Property WDeptTel() As Object Implements CitizenServ.Interfaces.IWDept.WDeptTel
        Get
            If f_WDeptTel Is Nothing Then
                Return Nothing
            End If
            Return CStr(f_WDeptTel)
        End Get
        Set(ByVal value As Object)
            f_WDeptTel = value
        End Set
    End Property

    Public Property WRespID() As Object Implements CitizenServ.Interfaces.IWDept.WRespID
        Get
            ' Same conversion rule as WDeptID: an unconvertible value reads as Nothing.
            Try
                If f_WRespID Is Nothing Then
                    Return Nothing
                End If
                Return CInt(f_WRespID)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_WRespID = value
        End Set
    End Property

    ''' <summary>
    ''' Goes through each setter to set every value to Nothing, which matches the fields' default
    ''' state.
    ''' </summary>
    Public Sub New()
        WDeptDescr = Nothing
        WDeptID = Nothing
        WDeptName = Nothing
        WRespName = Nothing
        WDeptTel = Nothing
        WRespID = Nothing
    End Sub
End Class
