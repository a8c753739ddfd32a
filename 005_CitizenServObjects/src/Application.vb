' Holds one row of application data, with its six columns exposed both as typed properties and as
' name/value pairs. Item(i) and Value(i) share the index order 0 to 5. A caller can walk both up
' to Length - 1 and pair each column name with its current value as a string. Each property has a
' matching _IsNull flag that only tests whether the field is Nothing, and each getter checks that
' flag before casting. The collection adds AddArray for bulk loading on top of the typed Add,
' Insert and indexer.
Imports CitizenServ.Interfaces

''' <summary>
''' Record of application version info. It maps to table Torlafen_App, not a table named after the
''' class.
''' </summary>
<Serializable()> Public Class Application
    Implements IApplication
    Private f_AppID, f_AppName, f_AppText, f_AppVer, f_AppDate, f_IsActive As Object
    Public Function Item(ByVal i As Integer) As String Implements CitizenServ.Interfaces.IApplication.Item
        ' Only the second column of the two-dimensional array is used, and the first column stays
        ' empty. An index outside 0 to 5 throws IndexOutOfRangeException.
        Dim Array(5, 1) As String

        Array(0, 1) = "AppID"
        Array(1, 1) = "AppName"
        Array(2, 1) = "AppText"
        Array(3, 1) = "AppVer"
        Array(4, 1) = "AppDate"
        Array(5, 1) = "IsActive"

        Return Array(i, 1)
    End Function
    Public Function Value(ByVal i As Integer) As String Implements CitizenServ.Interfaces.IApplication.Value
        Dim Array(5, 1) As String

        ' Each property is converted to String on assignment, so AppDate becomes its date text and
        ' IsActive becomes "True" or "False". A property that is Nothing stays Nothing.
        Array(0, 1) = AppID
        Array(1, 1) = AppName
        Array(2, 1) = AppText
        Array(3, 1) = AppVer
        Array(4, 1) = AppDate
        Array(5, 1) = IsActive

        Return Array(i, 1)
    End Function
    ''' <summary>
    ''' Unlike the other entity classes, this is named SelectStatement without the underscore and
    ''' has no leading space. A caller must therefore add SELECT plus a separating space.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.AppID, T1.AppName, T1.AppText, T1.AppVer, T1.AppDate, T1.IsActive FROM Torlafen_App T1"
    Public ReadOnly Property AppID_IsNull() As Boolean Implements IApplication.AppID_IsNull
        Get
            ' Tests for Nothing only, so a DBNull stored in the field counts as present, and the
            ' getter would then attempt the Int64 cast.
            Return f_AppID Is Nothing
        End Get
    End Property
    Public Property AppID() As Object Implements CitizenServ.Interfaces.IApplication.AppID
        Get
            If AppID_IsNull Then
                Return Nothing
            Else
                ' No Try here, so a value that cannot become Int64 raises an error to the caller.
                Return CType(f_AppID, Int64)
            End If
        End Get
        Set(ByVal Value As Object)
            f_AppID = Value
        End Set
    End Property
    Public ReadOnly Property AppName_IsNull() As Boolean Implements IApplication.AppName_IsNull
        Get
            Return f_AppName Is Nothing
        End Get
    End Property
    Public Property AppName() As Object Implements CitizenServ.Interfaces.IApplication.AppName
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
    Public ReadOnly Property AppText_IsNull() As Boolean Implements IApplication.AppText_IsNull
        Get
            Return f_AppText Is Nothing
        End Get
    End Property
    Public Property AppText() As Object Implements CitizenServ.Interfaces.IApplication.AppText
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
    Public ReadOnly Property AppVer_IsNull() As Boolean Implements IApplication.AppVer_IsNull
        Get
            Return f_AppVer Is Nothing
        End Get
    End Property
    Public Property AppVer() As Object Implements CitizenServ.Interfaces.IApplication.AppVer
        Get
            If AppVer_IsNull Then
                Return Nothing
            Else
                Return CType(f_AppVer, String)
            End If
        End Get
        Set(ByVal Value As Object)
            f_AppVer = Value
        End Set
    End Property
    Public ReadOnly Property AppDate_IsNull() As Boolean Implements IApplication.AppDate_IsNull
        Get
            Return f_AppDate Is Nothing
        End Get
    End Property
    Public Property AppDate() As Object Implements CitizenServ.Interfaces.IApplication.AppDate
        Get
            If AppDate_IsNull Then
                Return Nothing
            Else
                Return CType(f_AppDate, Date)
            End If
        End Get
        Set(ByVal Value As Object)
            ' A value that IsDate rejects, such as an empty or unparsable string, is stored as
            ' Nothing. An invalid date therefore clears the field instead of failing.
            If IsDate(Value) Then
                f_AppDate = Value
            Else
                f_AppDate = Nothing
            End If
        End Set
    End Property
    Public ReadOnly Property IsActive_IsNull() As Boolean Implements IApplication.IsActive_IsNull
        Get
            Return f_IsActive Is Nothing
        End Get
    End Property
    Public Property IsActive() As Object Implements CitizenServ.Interfaces.IApplication.IsActive
        Get
            If IsActive_IsNull Then
                Return Nothing
            Else
                Return CType(f_IsActive, Boolean)
            End If
        End Get
        Set(ByVal Value As Object)
            f_IsActive = Value
        End Set
    End Property
    Public Sub New()
        ' Six equals the number of entries Item and Value expose, which makes Length - 1 the
        ' highest valid index for them.
        Length = 6
        Table_Name = "Torlafen_App"
        AppID = Nothing
        AppName = Nothing
        AppText = Nothing
        AppVer = Nothing
        AppDate = Nothing
        IsActive = Nothing
    End Sub
    Public Length As Integer
    Public Table_Name As String

End Class

<Serializable()> Public Class ApplicationCollection
    Inherits System.Collections.CollectionBase
    Public Sub Add(ByVal item As Application)
        list.Add(item)
    End Sub
    Public Sub Insert(ByVal index As Integer, ByVal item As Application)
        List.Insert(index, item)
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Integer) As Application
        Get
            Return CType(list.Item(index), Application)
        End Get
    End Property
    Public Function ToArray() As Application()
        Dim arr(Count - 1) As Application
        Dim i As Integer
        For i = 0 To Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
    Public Sub AddArray(ByVal objects() As Application)
        ' Goes straight to InnerList, so unlike Add, CollectionBase's OnInsert and OnValidate
        ' hooks are not run for these items.
        Me.InnerList.AddRange(objects)
    End Sub
End Class
