' Holds one portal member row as a loosely typed record, and groups such records into a typed
' list. Every column lives in an Object field that starts as Nothing. Setters store whatever they
' are given, and getters convert on read: to String for text columns, and to Integer, Boolean or
' Date for the others. The shared select text supplies the column list and FROM clause that
' produce these values, including a name looked up from the [_Nomoi] table by a left join.
' PortalMembersCollection wraps CollectionBase, so callers can add, insert, index and export
' PortalMembers without casting.
Imports CitizenServ.Interfaces

<Serializable()> _
Public Class PortalMembers
    Implements IPortalMembers


    ''' <summary>
    ''' Each backing field is typed Object so it can hold Nothing or any value that a caller or data
    ''' reader assigns. Nothing is converted on store, so a wrongly typed value only shows up when
    ''' the matching getter converts it.
    ''' </summary>
    Private f_EDUserID As Object = Nothing
    Private f_U_Name As Object = Nothing
    Private f_U_Pass As Object = Nothing
    Private f_U_EMail As Object = Nothing
    Private f_U_FirstName As Object = Nothing
    Private f_U_LastName As Object = Nothing
    Private f_U_bWRequest As Object = Nothing
    Private f_U_FatherName As Object = Nothing
    Private f_U_CardNum As Object = Nothing
    Private f_U_DateIn As Object = Nothing
    Private f_U_bReceiveMail As Object = Nothing
    Private f_U_bReceiveEMail As Object = Nothing
    Private f_U_IsCitizen As Object = Nothing
    Private f_U_IsCompany As Object = Nothing
    Private f_U_Eponymia As Object = Nothing
    Private f_AFM As Object = Nothing
    Private f_OikOfeilID As Object = Nothing
    Private f_OikPromithID As Object = Nothing
    Private f_Oik_PlateNo As Object = Nothing
    Private f_Dim_AA As Object = Nothing
    Private f_Dim_Merida As Object = Nothing
    Private f_WU_Tel As Object = Nothing
    Private f_WU_Mobile As Object = Nothing
    Private f_WU_Fax As Object = Nothing
    Private f_WU_AT As Object = Nothing
    Private f_AU_Address As Object = Nothing
    Private f_AU_TK As Object = Nothing
    Private f_AU_Area As Object = Nothing
    Private f_AU_City As Object = Nothing
    Private f_AU_Nomos As Object = Nothing
    Private f_AU_Country As Object = Nothing
    Private f_Enabled As Object = Nothing
    Private f_AU_Addr_No As Object = Nothing
    Private f_Nomos_Name As Object = Nothing

    ''' <summary>
    ''' Length and Table_Name are public instance fields, not Shared, so each instance carries its
    ''' own copy and any caller can overwrite them.
    ''' </summary>
    Public Length As Integer = 33
    Public Table_Name As String = "PortalMembers"

    ''' <summary>
    ''' The text begins with a space and has no SELECT keyword, so a caller must prefix SELECT (or a
    ''' variant of it) and may append a WHERE or ORDER BY after the join. Because of the left outer
    ''' join, every PortalMembers row is returned even when AU_Nomos matches no [_Nomoi] row. In
    ''' that case Nomos_Name comes back NULL. The columns other than n.[Name] are unqualified.
    ''' </summary>
    Public Shared Select_Statement As String = " EDUserID, U_Name, U_Pass, U_EMail, U_FirstName, U_LastName, " + _
                "U_FatherName, U_CardNum, U_DateIn, U_bReceiveMail, U_bReceiveEMail, U_bWRequest, " + _
                "U_IsCitizen, U_IsCompany, U_Eponymia, AFM, OikOfeilID, OikPromithID, Oik_PlateNo, " + _
                "Dim_AA, Dim_Merida, WU_Tel, WU_Mobile, WU_Fax, WU_AT, AU_Address, AU_TK, AU_Area, " + _
                "AU_City, AU_Nomos, AU_Country, Enabled, AU_Addr_No, n.[Name] as Nomos_Name FROM PortalMembers left outer join [_Nomoi] as n on PortalMembers.AU_Nomos = n.[Name] "
    ''' <summary>
    ''' The text getters share one pattern: Nothing stays Nothing, and anything else goes through
    ''' CType to String. A number stored here therefore reads back as its string form, so 123 gives
    ''' "123". These getters have no Try block, so a value that cannot be converted raises its
    ''' exception to the caller.
    ''' </summary>
    Public Property AFM() As Object Implements IPortalMembers.AFM
        Get
            If f_AFM Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AFM, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_AFM = value
        End Set
    End Property

    Public Property AU_Address() As Object Implements IPortalMembers.AU_Address
        Get
            If f_AU_Address Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AU_Address, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_AU_Address = value
        End Set
    End Property

    Public Property AU_Area() As Object Implements IPortalMembers.AU_Area
        Get
            If f_AU_Area Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AU_Area, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_AU_Area = value
        End Set
    End Property

    Public Property AU_City() As Object Implements IPortalMembers.AU_City
        Get
            If f_AU_City Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AU_City, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_AU_City = value
        End Set
    End Property

    Public Property AU_Country() As Object Implements IPortalMembers.AU_Country
        Get
            If f_AU_Country Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AU_Country, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_AU_Country = value
        End Set
    End Property

    Public Property AU_Nomos() As Object Implements IPortalMembers.AU_Nomos
        Get
            If f_AU_Nomos Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AU_Nomos, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_AU_Nomos = value
        End Set
    End Property

    Public Property AU_TK() As Object Implements IPortalMembers.AU_TK
        Get
            If f_AU_TK Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AU_TK, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_AU_TK = value
        End Set
    End Property

    Public Property Dim_AA() As Object Implements IPortalMembers.Dim_AA
        Get
            If f_Dim_AA Is Nothing Then
                Return Nothing
            Else
                Return CType(f_Dim_AA, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_Dim_AA = value
        End Set
    End Property

    Public Property Dim_Merida() As Object Implements IPortalMembers.Dim_Merida
        Get
            If f_Dim_Merida Is Nothing Then
                Return Nothing
            Else
                Return CType(f_Dim_Merida, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_Dim_Merida = value
        End Set
    End Property

    ''' <summary>
    ''' The numeric, flag and date getters wrap their conversion in Try and turn any failure into
    ''' Nothing, so a caller cannot tell a missing value from one that failed to convert. A stored
    ''' "42" reads as 42, while "abc" makes CInt throw and the getter returns Nothing. CInt rounds
    ''' half to even, so a stored 2.5 reads back as 2.
    ''' </summary>
    Public Property EDUserID() As Object Implements IPortalMembers.EDUserID
        Get
            Try
                If f_EDUserID Is Nothing Then
                    Return Nothing
                Else
                    Return CInt(f_EDUserID)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            ' Setters accept anything without checking, so the type is tested only later, inside
            ' the getter.
            f_EDUserID = value
        End Set
    End Property

    ''' <summary>
    ''' CBool treats any nonzero number as True and 0 as False, and accepts the strings "True" and
    ''' "False". Other text throws inside the Try, and the getter then returns Nothing.
    ''' </summary>
    Public Property Enabled() As Object Implements IPortalMembers.Enabled
        Get
            Try
                If f_Enabled Is Nothing Then
                    Return Nothing
                Else
                    Return CBool(f_Enabled)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_Enabled = value
        End Set
    End Property

    Public Property Oik_PlateNo() As Object Implements IPortalMembers.Oik_PlateNo
        Get
            If f_Oik_PlateNo Is Nothing Then
                Return Nothing
            Else
                Return CType(f_Oik_PlateNo, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_Oik_PlateNo = value
        End Set
    End Property

    Public Property OikOfeilID() As Object Implements IPortalMembers.OikOfeilID
        Get
            If f_OikOfeilID Is Nothing Then
                Return Nothing
            Else
                Return CType(f_OikOfeilID, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_OikOfeilID = value
        End Set
    End Property

    Public Property OikPromithID() As Object Implements IPortalMembers.OikPromithID
        Get
            If f_OikPromithID Is Nothing Then
                Return Nothing
            Else
                Return CType(f_OikPromithID, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_OikPromithID = value
        End Set
    End Property

    Public Property U_bReceiveEMail() As Object Implements IPortalMembers.U_bReceiveEMail
        Get
            Try
                If f_U_bReceiveEMail Is Nothing Then
                    Return Nothing
                Else
                    Return CBool(f_U_bReceiveEMail)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_U_bReceiveEMail = value
        End Set
    End Property

    Public Property U_bReceiveMail() As Object Implements IPortalMembers.U_bReceiveMail
        Get
            Try
                If f_U_bReceiveMail Is Nothing Then
                    Return Nothing
                Else
                    Return CBool(f_U_bReceiveMail)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_U_bReceiveMail = value
        End Set
    End Property

    Public Property U_bWRequest() As Object Implements IPortalMembers.U_bWRequest
        Get
            Try
                If f_U_bWRequest Is Nothing Then
                    Return Nothing
                Else
                    Return CBool(f_U_bWRequest)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_U_bWRequest = value
        End Set
    End Property

    Public Property U_CardNum() As Object Implements IPortalMembers.U_CardNum
        Get
            If f_U_CardNum Is Nothing Then
                Return Nothing
            Else
                Return CType(f_U_CardNum, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_U_CardNum = value
        End Set
    End Property

    ''' <summary>
    ''' CDate parses strings using the current culture, so the same stored text can read back as a
    ''' different date, or as Nothing, on machines with different regional settings.
    ''' </summary>
    Public Property U_DateIn() As Object Implements IPortalMembers.U_DateIn
        Get
            Try
                If f_U_DateIn Is Nothing Then
                    Return Nothing
                Else
                    Return CDate(f_U_DateIn)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_U_DateIn = value
        End Set
    End Property

    Public Property U_EMail() As Object Implements IPortalMembers.U_EMail
        Get
            If f_U_EMail Is Nothing Then
                Return Nothing
            Else
                Return CType(f_U_EMail, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_U_EMail = value
        End Set
    End Property

    Public Property U_Eponymia() As Object Implements IPortalMembers.U_Eponymia
        Get
            If f_U_Eponymia Is Nothing Then
                Return Nothing
            Else
                Return CType(f_U_Eponymia, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_U_Eponymia = value
        End Set
    End Property

    Public Property U_FatherName() As Object Implements IPortalMembers.U_FatherName
        Get
            If f_U_FatherName Is Nothing Then
                Return Nothing
            Else
                Return CType(f_U_FatherName, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_U_FatherName = value
        End Set
    End Property

    Public Property U_FirstName() As Object Implements IPortalMembers.U_FirstName
        Get
            If f_U_FirstName Is Nothing Then
                Return Nothing
            Else
                Return CType(f_U_FirstName, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_U_FirstName = value
        End Set
    End Property

    ''' <summary>
    ''' U_IsCitizen and U_IsCompany are converted independently; nothing in this class stops both
    ''' from being True or both False.
    ''' </summary>
    Public Property U_IsCitizen() As Object Implements IPortalMembers.U_IsCitizen
        Get
            Try
                If f_U_IsCitizen Is Nothing Then
                    Return Nothing
                Else
                    Return CBool(f_U_IsCitizen)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_U_IsCitizen = value
        End Set
    End Property

    Public Property U_IsCompany() As Object Implements IPortalMembers.U_IsCompany
        Get
            Try
                If f_U_IsCompany Is Nothing Then
                    Return Nothing
                Else
                    Return CBool(f_U_IsCompany)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_U_IsCompany = value
        End Set
    End Property

    Public Property U_LastName() As Object Implements IPortalMembers.U_LastName
        Get
            If f_U_LastName Is Nothing Then
                Return Nothing
            Else
                Return CType(f_U_LastName, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_U_LastName = value
        End Set
    End Property

    Public Property U_Name() As Object Implements IPortalMembers.U_Name
        Get
            If f_U_Name Is Nothing Then
                Return Nothing
            Else
                Return CType(f_U_Name, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_U_Name = value
        End Set
    End Property

    Public Property U_Pass() As Object Implements IPortalMembers.U_Pass
        Get
            If f_U_Pass Is Nothing Then
                Return Nothing
            Else
                Return CType(f_U_Pass, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_U_Pass = value
        End Set
    End Property

    Public Property WU_AT() As Object Implements IPortalMembers.WU_AT
        Get
            If f_WU_AT Is Nothing Then
                Return Nothing
            Else
                Return CType(f_WU_AT, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_WU_AT = value
        End Set
    End Property

    Public Property WU_Fax() As Object Implements IPortalMembers.WU_Fax
        Get
            If f_WU_Fax Is Nothing Then
                Return Nothing
            Else
                Return CType(f_WU_Fax, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_WU_Fax = value
        End Set
    End Property

    Public Property WU_Mobile() As Object Implements IPortalMembers.WU_Mobile
        Get
            If f_WU_Mobile Is Nothing Then
                Return Nothing
            Else
                Return CType(f_WU_Mobile, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_WU_Mobile = value
        End Set
    End Property

    Public Property WU_Tel() As Object Implements IPortalMembers.WU_Tel
        Get
            If f_WU_Tel Is Nothing Then
                Return Nothing
            Else
                Return CType(f_WU_Tel, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_WU_Tel = value
        End Set
    End Property

    ''' <summary>
    ''' This is filled from the joined n.[Name] column. Because the join matches on AU_Nomos =
    ''' n.[Name], a matched row gives the same text as AU_Nomos, and an unmatched one leaves this
    ''' column NULL.
    ''' </summary>
    Public Property Nomos_Name() As Object Implements IPortalMembers.Nomos_Name
        Get
            If f_Nomos_Name Is Nothing Then
                Return Nothing
            Else
                Return CType(f_Nomos_Name, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_Nomos_Name = value
        End Set
    End Property

    Public Property AU_Addr_No() As Object Implements IPortalMembers.AU_Addr_No
        Get
            If f_AU_Addr_No Is Nothing Then
                Return Nothing
            Else
                Return CType(f_AU_Addr_No, String)
            End If
        End Get
        Set(ByVal value As Object)
            f_AU_Addr_No = value
        End Set
    End Property

    ''' <summary>
    ''' Resets each of the 34 properties to Nothing through its setter, which matches the field
    ''' initializers. A new instance therefore reports every value as Nothing until it is populated.
    ''' </summary>
    Public Sub New()
        EDUserID = Nothing
        U_Name = Nothing
        U_Pass = Nothing
        U_EMail = Nothing
        U_FirstName = Nothing
        U_LastName = Nothing
        U_FatherName = Nothing
        U_CardNum = Nothing
        U_DateIn = Nothing
        U_bReceiveMail = Nothing
        U_bReceiveEMail = Nothing
        U_bWRequest = Nothing
        U_IsCitizen = Nothing
        U_IsCompany = Nothing
        U_Eponymia = Nothing
        AFM = Nothing
        OikOfeilID = Nothing
        OikPromithID = Nothing
        Oik_PlateNo = Nothing
        Dim_AA = Nothing
        Dim_Merida = Nothing
        WU_Tel = Nothing
        WU_Mobile = Nothing
        WU_Fax = Nothing
        WU_AT = Nothing
        AU_Address = Nothing
        AU_TK = Nothing
        AU_Area = Nothing
        AU_City = Nothing
        AU_Nomos = Nothing
        AU_Country = Nothing
        Enabled = Nothing
        Nomos_Name = Nothing
        AU_Addr_No = Nothing
    End Sub
End Class

''' <summary>
''' Typed list built on CollectionBase. Its Add, Insert and indexer take and return PortalMembers,
''' so callers avoid casts. Being Serializable, it can be serialized together with its members,
''' provided the values stored in their Object fields are serializable too.
''' </summary>
<Serializable()> _
Public Class PortalMembersCollection
    Inherits CollectionBase
    Public Sub Add(ByVal item As PortalMembers)
        MyBase.List.Add(item)
    End Sub
    ''' <summary>
    ''' The index may equal Count, which appends the item; a negative index or one above Count makes
    ''' the underlying list throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub Insert(ByVal index As Integer, ByVal item As PortalMembers)
        MyBase.List.Insert(index, item)
    End Sub
    ''' <summary>
    ''' The index must run from 0 to Count - 1; outside that range the underlying list throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As PortalMembers
        Get
            Return CType(MyBase.List.Item(index), PortalMembers)
        End Get
    End Property

    ''' <summary>
    ''' Count - 1 is the array's upper bound, so an empty collection gives Dim arr(-1), a
    ''' zero-length array, and the loop runs no times. With three members, the bounds are 0 to 2 and
    ''' the members are copied in list order. The array is new, but it holds references to the same
    ''' member objects, so a change made through either one is seen through the other.
    ''' </summary>
    Public Function ToArray() As PortalMembers()
        Dim arr(Count - 1) As PortalMembers
        Dim i As Integer
        For i = 0 To Count - 1
            arr(i) = Item(i)
        Next
        Return arr
    End Function
End Class
