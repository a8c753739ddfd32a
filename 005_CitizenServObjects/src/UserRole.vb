' Holds one user-to-role link in untyped fields, read back as Long for the IDs and String for the
' texts. Beside each sits an _IsNull property that is True only while the field is Nothing. Item
' and Value cover just UserID and RoleID at indices 0 and 1, matching Length 2. The role
' description, application and user name come only from the joined read. A caller walking Item and
' Value up to Length therefore sees only the link table's two columns.
Imports CitizenServ.Interfaces
Imports System

''' <summary>
''' Data object for one Torlafen_UserRole link between a user and a role, with role, application and
''' user details from the joins.
''' </summary>
<Serializable()> Public Class UserRole
    Implements IUserRole

    ''' <summary>
    ''' Index 0 gives UserID and 1 gives RoleID. Other indices throw IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String Implements IUserRole.Item
        Dim arrValue(1, 1) As String
            arrValue(0, 1) = "UserID"
            arrValue(1, 1) = "RoleID"
            Return arrValue(i, 1)
    End Function

    ''' <summary>
    ''' For example, UserID 21 and RoleID 4 give "21" and "4", and an unset ID gives Nothing.
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String Implements IUserRole.Value
        Dim arrValue(1, 1) As String
            arrValue(0, 1) = UserID
            arrValue(1, 1) = RoleID
            Return arrValue(i, 1)
    End Function

    ''' <summary>
    ''' Uses three INNER JOINs, so a link appears only if its role, that role's application and the
    ''' user all have rows. AppID comes from the role row, and AppText from the application that
    ''' AppID points to.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.UserID, T1.RoleID, T2.RoleDescr, T2.AppID, T3.AppText, T4.UserFullName FROM ((Torlafen_UserRole T1 INNER JOIN Torlafen_Role T2 ON T1.RoleID=T2.RoleID) INNER JOIN Torlafen_App T3 ON T2.AppID=T3.AppID) INNER JOIN Torlafen_User T4 ON T1.UserID=T4.UserID"
    Public Length As Integer = 2
    Public Table_Name As String = "Torlafen_UserRole"

    Private f_UserID As Object
    Public ReadOnly Property UserID_IsNull() As Boolean Implements IUserRole.UserID_IsNull
        Get
            Return f_UserID Is Nothing
        End Get
    End Property
    Public Property UserID() As Object Implements IUserRole.UserID
        Get
            If UserID_IsNull Then
                Return Nothing
            Else
                ' A stored DBNull.Value passes the Nothing check and makes this cast throw.
                ' Numeric text such as "21" converts to 21.
                Return CType(f_UserID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            ' Stored as given, so the type is checked only on the next read.
            f_UserID = Value
        End Set
    End Property

    Private f_RoleID As Object
    Public ReadOnly Property RoleID_IsNull() As Boolean Implements IUserRole.RoleID_IsNull
        Get
            Return f_RoleID Is Nothing
        End Get
    End Property
    Public Property RoleID() As Object Implements IUserRole.RoleID
        Get
            If RoleID_IsNull Then
                Return Nothing
            Else
                Return CType(f_RoleID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_RoleID = Value
        End Set
    End Property

    Private f_RoleDescr As Object
    Public ReadOnly Property RoleDescr_IsNull() As Boolean Implements IUserRole.RoleDescr_IsNull
        Get
            Return f_RoleDescr Is Nothing
        End Get
    End Property
    Public Property RoleDescr() As Object Implements IUserRole.RoleDescr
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

    Private f_AppID As Object
    Public ReadOnly Property AppID_IsNull() As Boolean Implements IUserRole.AppID_IsNull
        Get
            Return f_AppID Is Nothing
        End Get
    End Property
    ''' <summary>
    ''' Read from T2.AppID, the role's application, not from the link table's own columns.
    ''' </summary>
    Public Property AppID() As Object Implements IUserRole.AppID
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

    Private f_UserFullName As Object
    Public ReadOnly Property UserFullName_IsNull() As Boolean Implements IUserRole.UserFullName_IsNull
        Get
            Return f_UserFullName Is Nothing
        End Get
    End Property
    ''' <summary>
    ''' Filled from T4.UserFullName of the joined user row.
    ''' </summary>
    Public Property UserFullName() As Object Implements IUserRole.UserFullName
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

    Private f_AppText As Object
    Public ReadOnly Property AppText_IsNull() As Boolean Implements IUserRole.AppText_IsNull
        Get
            Return f_AppText Is Nothing
        End Get
    End Property
    Public Property AppText() As Object Implements IUserRole.AppText
        Get
            If AppText_IsNull Then
                Return Nothing
            Else
                Return CType(f_AppText, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_AppText = Value
        End Set
    End Property

    ''' <summary>
    ''' All six _IsNull properties read True after construction.
    ''' </summary>
    Public Sub New()
        UserID = Nothing
        RoleID = Nothing
        RoleDescr = Nothing
        AppID = Nothing
        AppText = Nothing
        UserFullName = Nothing
    End Sub

End Class
