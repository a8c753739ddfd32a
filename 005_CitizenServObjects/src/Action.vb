''' <summary>
''' Row object for a Torlafen_Action record with the text of its application. The caller supplies the leading SELECT.
''' </summary>
<Serializable()> _
Public Class Action
    Implements CitizenServ.Interfaces.IAction

    ''' <summary>
    ''' T1 is Torlafen_Action and T2 is Torlafen_App. Because the join is INNER, an action whose
    ''' AppID has no matching application row is not returned at all, so AppText is never missing
    ''' for lack of a match, only when the column itself is NULL.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.ActionID, T1.ActionDescr, T1.AppID, T1.ActionDateIn, T2.AppText FROM Torlafen_Action T1 INNER JOIN Torlafen_App T2 ON T1.AppID=T2.AppID"
    ''' <summary>
    ''' Every column is held as Object so that Nothing can mean "no value": the _IsNull property
    ''' tests for Nothing, and the typed getter then returns Nothing instead of a default such as 0.
    ''' </summary>
    Private f_ActionID As Object
    Public ReadOnly Property ActionID_IsNull() As Boolean Implements CitizenServ.Interfaces.IAction.ActionID_IsNull
        Get
            Return f_ActionID Is Nothing
        End Get
    End Property
    Public Property ActionID() As Object Implements CitizenServ.Interfaces.IAction.ActionID
        Get
            If ActionID_IsNull Then
                Return Nothing
            Else
                ' The stored value is converted only here, on read. Whoever fills the object must
                ' store Nothing for a missing value, because DBNull.Value is not Nothing: the
                ' _IsNull check passes it through, and CType to Long then throws
                ' InvalidCastException.
                Return CType(f_ActionID, Long)
            End If
        End Get
        Set(ByVal Value As Object)
            ' Stored as given, with no type check; a value that cannot become a Long fails later
            ' in the getter, not here.
            f_ActionID = Value
        End Set
    End Property
    Private f_ActionDescr As Object
    Public ReadOnly Property ActionDescr_IsNull() As Boolean Implements CitizenServ.Interfaces.IAction.ActionDescr_IsNull
        Get
            Return f_ActionDescr Is Nothing
        End Get
    End Property
    Public Property ActionDescr() As Object Implements CitizenServ.Interfaces.IAction.ActionDescr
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
    Private f_AppID As Object
    Public ReadOnly Property AppID_IsNull() As Boolean Implements CitizenServ.Interfaces.IAction.AppID_IsNull
        Get
            Return f_AppID Is Nothing
        End Get
    End Property
    Public Property AppID() As Object Implements CitizenServ.Interfaces.IAction.AppID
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
    Private f_ActionDateIn As Object
    Public ReadOnly Property ActionDateIn_IsNull() As Boolean Implements CitizenServ.Interfaces.IAction.ActionDateIn_IsNull
        Get
            Return f_ActionDateIn Is Nothing
        End Get
    End Property
    Public Property ActionDateIn() As Object Implements CitizenServ.Interfaces.IAction.ActionDateIn
        Get
            If ActionDateIn_IsNull Then
                Return Nothing
            Else
                ' Because the setter keeps only values that IsDate accepts, this conversion
                ' succeeds for whatever was stored, including a date string such as "2031-03-25".
                Return CType(f_ActionDateIn, Date)
            End If
        End Get
        Set(ByVal Value As Object)
            ' Only this setter validates. IsDate is True for a Date or for a string that parses as
            ' a date, and such a value is kept as given. DBNull.Value, "" or "abc" fall to the
            ' Else branch.
            If IsDate(Value) Then
                f_ActionDateIn = Value
            Else
                ' Storing Nothing turns ActionDateIn_IsNull to True, so the getter returns Nothing
                ' instead of throwing on a bad value.
                f_ActionDateIn = Nothing
            End If
        End Set
    End Property
    Private f_AppText As Object
    Public ReadOnly Property AppText_IsNull() As Boolean Implements CitizenServ.Interfaces.IAction.AppText_IsNull
        Get
            Return f_AppText Is Nothing
        End Get
    End Property
    Public Property AppText() As Object Implements CitizenServ.Interfaces.IAction.AppText
        Get
            If AppText_IsNull Then
                Return Nothing
            Else
                ' Filled from the joined T2.AppText column, not from Torlafen_Action itself.
                Return CType(f_AppText, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_AppText = Value
        End Set
    End Property
End Class
