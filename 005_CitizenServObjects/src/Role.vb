' Holds one role record in untyped fields, read back as Long for the IDs and String for the texts.
' Beside each sits an _IsNull property that is True only while the field is Nothing. Item and
' Value pair column names and values for indices 0 to 2, matching Length 3. AppText comes only
' from the joined read and is left out of both, so a caller iterating up to Length sees only the
' three Torlafen_Role columns.
Imports CitizenServ.Interfaces
Imports System

''' <summary>
''' Data object for one Torlafen_Role row, plus the application text read through the join in
''' SelectStatement.
''' </summary>
<Serializable()> Public Class Role
    Implements IRole

    ''' <summary>
    ''' Index 0 to 2 gives the column name. Any other index throws IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String Implements IRole.Item
        Dim arrValue(2, 1) As String
            arrValue(0, 1) = "RoleID"
            arrValue(1, 1) = "RoleDescr"
            arrValue(2, 1) = "AppID"
            Return arrValue(i, 1)
    End Function

    ''' <summary>
    ''' Returns the matching property as String. For example, RoleID 4 gives "4", and an unset
    ''' property gives Nothing.
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String Implements IRole.Value
        Dim arrValue(2, 1) As String
            arrValue(0, 1) = RoleID
            arrValue(1, 1) = RoleDescr
            arrValue(2, 1) = AppID
            Return arrValue(i, 1)
    End Function

    ''' <summary>
    ''' The INNER JOIN drops any role whose AppID has no Torlafen_App row. There is no SELECT keyword
    ''' and no leading space here.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.RoleID, T1.RoleDescr, T1.AppID, T2.AppText FROM Torlafen_Role T1 INNER JOIN Torlafen_App T2 ON T1.AppID=T2.AppID"
    ''' <summary>
    ''' Counts RoleID, RoleDescr and AppID only.
    ''' </summary>
    Public Length As Integer = 3
    Public Table_Name As String = "Torlafen_Role"


    Private f_RoleID As Object
    Public ReadOnly Property RoleID_IsNull() As Boolean Implements IRole.RoleID_IsNull
        Get
            Return f_RoleID Is Nothing
        End Get
    End Property
    Public Property RoleID() As Object Implements IRole.RoleID
        Get
            If RoleID_IsNull Then
                Return Nothing
            Else
                ' A stored DBNull.Value is not Nothing, so it reaches this cast and throws
                ' InvalidCastException. Numeric text converts.
                Return CType(f_RoleID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            f_RoleID = Value
        End Set
    End Property

    Private f_RoleDescr As Object
    Public ReadOnly Property RoleDescr_IsNull() As Boolean Implements IRole.RoleDescr_IsNull
        Get
            Return f_RoleDescr Is Nothing
        End Get
    End Property
    Public Property RoleDescr() As Object Implements IRole.RoleDescr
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
    Public ReadOnly Property AppID_IsNull() As Boolean Implements IRole.AppID_IsNull
        Get
            Return f_AppID Is Nothing
        End Get
    End Property
    Public Property AppID() As Object Implements IRole.AppID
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

    Private f_AppText As Object
    Public ReadOnly Property AppText_IsNull() As Boolean Implements IRole.AppText_IsNull
        Get
            Return f_AppText Is Nothing
        End Get
    End Property
    ''' <summary>
    ''' Filled from the T2.AppText column of the join. It is not one of the Length columns.
    ''' </summary>
    Public Property AppText() As Object Implements IRole.AppText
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
    ''' Every _IsNull property reads True after construction.
    ''' </summary>
    Public Sub New()
        RoleID = Nothing
        RoleDescr = Nothing
        AppID = Nothing
        AppText = Nothing
    End Sub
End Class
