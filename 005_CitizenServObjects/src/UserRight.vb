' Holds one role-to-action link in untyped fields, read back as Long for the IDs and String for
' the texts. Each field has an _IsNull property that is True only while the field is Nothing. Item
' and Value expose only the two key columns, at indices 0 and 1, matching Length 2, so the joined
' descriptions and application IDs are not part of those column lists. SelectStatement supplies
' the FROM part with the joins that fill the extra properties.
Imports CitizenServ.Interfaces
Imports System

''' <summary>
''' Data object for one Torlafen_UserRight link between a role and an action, plus descriptions and
''' application IDs read through the joins.
''' </summary>
<Serializable()> Public Class UserRight
    Implements IUserRight

    ''' <summary>
    ''' Index 0 gives RoleID and 1 gives ActionID. Any other index throws IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String Implements IUserRight.Item
        Dim arrValue(1, 1) As String
            arrValue(0, 1) = "RoleID"
            arrValue(1, 1) = "ActionID"
            Return arrValue(i, 1)
    End Function

    ''' <summary>
    ''' Value(i) is the string form of the column that Item(i) names. For example, RoleID 3 and
    ''' ActionID 9 give "3" and "9", and an unset ID gives Nothing.
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String Implements IUserRight.Value
        Dim arrValue(1, 1) As String
            arrValue(0, 1) = RoleID
            arrValue(1, 1) = ActionID
            Return arrValue(i, 1)
    End Function

    ''' <summary>
    ''' Both joins are INNER, so a link whose role row or action row is missing is not returned. The
    ''' aliases RoleAppID and ActionAppID keep the two AppID columns apart.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.RoleID, T1.ActionID, T2.RoleDescr, T2.AppID AS RoleAppID, T3.ActionDescr, T3.AppID AS ActionAppID FROM (Torlafen_UserRight T1 INNER JOIN Torlafen_Role T2 ON T1.RoleID=T2.RoleID) INNER JOIN Torlafen_Action T3 ON T1.ActionID=T3.ActionID"
    ''' <summary>
    ''' Counts only RoleID and ActionID.
    ''' </summary>
    Public Length As Integer = 2
    Public Table_Name As String = "Torlafen_UserRight"

    Private f_RoleID As Object
    Public ReadOnly Property RoleID_IsNull() As Boolean Implements IUserRight.RoleID_IsNull
        Get
            Return f_RoleID Is Nothing
        End Get
    End Property
    Public Property RoleID() As Object Implements IUserRight.RoleID
        Get
            If RoleID_IsNull Then
                Return Nothing
            Else
                ' DBNull.Value is not Nothing, so it reaches this cast and throws
                ' InvalidCastException. Numeric text converts.
                Return CType(f_RoleID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_RoleID = Value
        End Set
    End Property

    Private f_ActionID As Object
    Public ReadOnly Property ActionID_IsNull() As Boolean Implements IUserRight.ActionID_IsNull
        Get
            Return f_ActionID Is Nothing
        End Get
    End Property
    Public Property ActionID() As Object Implements IUserRight.ActionID
        Get
            If ActionID_IsNull Then
                Return Nothing
            Else
                Return CType(f_ActionID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_ActionID = Value
        End Set
    End Property

    Private f_ActionDescr As Object
    Public ReadOnly Property ActionDescr_IsNull() As Boolean Implements IUserRight.ActionDescr_IsNull
        Get
            Return f_ActionDescr Is Nothing
        End Get
    End Property
    ''' <summary>
    ''' Read from T3.ActionDescr and, like every text property here, returned as String.
    ''' </summary>
    Public Property ActionDescr() As Object Implements IUserRight.ActionDescr
        Get
            If ActionDescr_IsNull Then
                Return Nothing
            Else
                Return CType(f_ActionDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_ActionDescr = Value
        End Set
    End Property

    Private f_RoleDescr As Object
    Public ReadOnly Property RoleDescr_IsNull() As Boolean Implements IUserRight.RoleDescr_IsNull
        Get
            Return f_RoleDescr Is Nothing
        End Get
    End Property
    Public Property RoleDescr() As Object Implements IUserRight.RoleDescr
        Get
            If RoleDescr_IsNull Then
                Return Nothing
            Else
                Return CType(f_RoleDescr, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_RoleDescr = Value
        End Set
    End Property

    Private f_ActionAppID As Object
    Public ReadOnly Property ActionAppID_IsNull() As Boolean Implements IUserRight.ActionAppID_IsNull
        Get
            Return f_ActionAppID Is Nothing
        End Get
    End Property
    ''' <summary>
    ''' Taken from T3.AppID, the action's application, under the alias ActionAppID.
    ''' </summary>
    Public Property ActionAppID() As Object Implements IUserRight.ActionAppID
        Get
            If ActionAppID_IsNull Then
                Return Nothing
            Else
                Return CType(f_ActionAppID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_ActionAppID = Value
        End Set
    End Property

    Private f_RoleAppID As Object
    Public ReadOnly Property RoleAppID_IsNull() As Boolean Implements IUserRight.RoleAppID_IsNull
        Get
            Return f_RoleAppID Is Nothing
        End Get
    End Property
    ''' <summary>
    ''' Taken from T2.AppID, the role's application, under the alias RoleAppID.
    ''' </summary>
    Public Property RoleAppID() As Object Implements IUserRight.RoleAppID
        Get
            If RoleAppID_IsNull Then
                Return Nothing
            Else
                Return CType(f_RoleAppID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_RoleAppID = Value
        End Set
    End Property

    ''' <summary>
    ''' All six _IsNull properties read True after construction.
    ''' </summary>
    Public Sub New()
        RoleID = Nothing
        ActionID = Nothing
        ActionAppID = Nothing
        RoleAppID = Nothing
        ActionDescr = Nothing
        RoleDescr = Nothing
    End Sub

End Class
