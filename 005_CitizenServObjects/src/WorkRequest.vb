' Holds one work request row together with descriptive columns pulled from its lookup tables, and
' keeps every value as an untyped Object. Setters store whatever they receive unchanged, and each
' getter converts on read to String, Int32 or Date depending on the column, returning Nothing when
' the stored value is Nothing. The Int32 and Date getters also catch conversion failures and
' return Nothing, while the String getters let a failed conversion reach the caller. The shared
' Select_Statement supplies the column list and joins, and each result column name in it equals
' one property name. Table_Name names its base table.
Imports System
Imports CitizenServ.Interfaces
''' <summary>
''' The attribute makes the instance fields serializable, including the raw Object values behind
''' each property and the public Length and Table_Name fields; the shared Select_Statement is not
''' part of that state, and a stored value that is itself not serializable makes serializing the
''' whole object fail.
''' </summary>
<Serializable()> _
Public Class WorkRequest
    Implements IWorkRequest    
''' <summary>
''' Sends Nothing through each of the 47 property setters, so every getter returns Nothing until a
''' value is assigned. Because the setters do no conversion, the fields end up exactly as an
''' uninitialised Object field would be.
''' </summary>
Public Sub New()
    MyBase.New()
    U_bWRequest = Nothing
    U_FirstName = Nothing
    U_isCitizen = Nothing
    U_LastName = Nothing
    WActualEndDate = Nothing
    WAddr_City = Nothing
    WAddr_Country = Nothing
    WAddr_No = Nothing
    WAddr_Nomos = Nothing
    WAddr_TK = Nothing
    WAddress = Nothing
    WComment = Nothing
    WCommentInt = Nothing
    WDateIn = Nothing
    WDateReceived = Nothing
    WDeptName = Nothing
    WLatitude = Nothing
    WLongtitude = Nothing
    WorkID = Nothing
    WProjectEndDate = Nothing
    WProtok = Nothing
    WRespID = Nothing
    WRespName = Nothing
    WRespTel = Nothing
    WSourceID = Nothing
    WSourceName = Nothing
    WStartDate = Nothing
    WStatusID = Nothing
    WStatusName = Nothing
    WText = Nothing
    WTitle = Nothing
    WTypeID = Nothing
    WTypeName = Nothing
    WUserID = Nothing
    U_EMail = Nothing
    WRespEmail = Nothing
    ReceiveSource_ID = Nothing
    RS_Descr = Nothing
    U_DateIn = Nothing
    F_ID = Nothing
    SF_ID = Nothing
    F_Descr = Nothing
    SF_Descr = Nothing
    AA_Arxeiou = Nothing
    WArea = Nothing
    WDeptID = Nothing
    WorkRequest_DeptName = Nothing
End Sub

    Public Length As Integer = 29
    ''' <summary>
    ''' Matches the base table aliased T1 in Select_Statement, whose own columns back the first
    ''' thirty fields below.
    ''' </summary>
    Public Table_Name As String = "WorkRequest"
''' <summary>
''' Backing fields are typed Object so that a field can hold Nothing, a database null or a value of
''' any type. The first thirty follow the order of the T1 columns in Select_Statement.
''' </summary>
Private f_WorkID As Object
Private f_WSourceID As Object
Private f_WTypeID As Object
Private f_WStatusID As Object
Private f_WRespID As Object
Private f_WUserID As Object
Private f_WTitle As Object
Private f_WText As Object
Private f_WDateIn As Object
Private f_WDateReceived As Object
Private f_WStartDate As Object
Private f_WProjectEndDate As Object
Private f_WActualEndDate As Object
Private f_WProtok As Object
Private f_WAddress As Object
Private f_WArea As Object
Private f_WAddr_No As Object
Private f_WAddr_City As Object
Private f_WAddr_TK As Object
Private f_WAddr_Nomos As Object
Private f_WAddr_Country As Object
Private f_WComment As Object
Private f_WCommentInt As Object
Private f_WLongtitude As Object
Private f_WLatitude As Object
Private f_ReceiveSource_ID As Object
Private f_F_ID As Object
Private f_SF_ID As Object
Private f_AA_Arxeiou As Object
Private f_WDeptID As Object
''' <summary>
''' These seventeen hold columns from the joined tables T2 to T11. Every join is a left outer join,
''' so any of them can arrive as a database null when the matching lookup row is missing.
''' </summary>
Private f_WSourceName As Object
Private f_WTypeName As Object
Private f_WStatusName As Object
Private f_WRespName As Object
Private f_WRespTel As Object
Private f_WRespEmail As Object
Private f_WDeptName As Object
Private f_U_FirstName As Object
Private f_U_DateIn As Object
Private f_U_LastName As Object
Private f_U_isCitizen As Object
Private f_U_bWRequest As Object
Private f_U_EMail As Object
Private f_RS_Descr As Object
Private f_F_Descr As Object
Private f_SF_Descr As Object
Private f_WorkRequest_DeptName As Object

''' <summary>
''' String getter pattern: Nothing passes straight through and anything else goes through CType to
''' String, so a number comes back as its text. There is no Try here, so a value CType cannot turn
''' into a String, such as DBNull.Value, raises InvalidCastException to the caller.
''' </summary>
Public Property [U_FirstName]() As Object Implements IWorkRequest.U_FirstName
Get
    If f_U_FirstName Is Nothing Then
        Return Nothing
    Else
        Return CType(f_U_FirstName, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    ' Stores the value as given; no type check happens until a getter reads it.
    f_U_FirstName = newValue
End Set
End Property
''' <summary>
''' Int32 getter pattern, shared by the ID and numeric properties: the stored value is converted on
''' each read and the result comes back boxed as Object.
''' </summary>
Public Property [U_bWRequest]() As Object Implements IWorkRequest.U_bWRequest
Get
    Try
        If f_U_bWRequest Is Nothing Then
            Return Nothing
        Else
            ' CType follows VB numeric conversion: the string "42" gives 42, the Double 3.5 rounds
            ' to 4 and 2.5 rounds to 2, and a stored 0 is returned as 0, not Nothing.
            Return CType(f_U_bWRequest, System.Int32)
        End If
    Catch ex As Exception
        ' Any failed conversion lands here. Text such as "abc", DBNull.Value, or a Long above
        ' 2147483647 that overflows Int32 all read back as Nothing, which looks the same as a
        ' field that was never set.
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_U_bWRequest = newValue
End Set
End Property
''' <summary>
''' Comes from the portal member row T7 and is read as Int32, so under VB rules a stored Boolean
''' True converts to -1, not 1.
''' </summary>
Public Property [U_isCitizen]() As Object Implements IWorkRequest.U_isCitizen
Get
    Try
        If f_U_isCitizen Is Nothing Then
            Return Nothing
        Else
            Return CType(f_U_isCitizen, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_U_isCitizen = newValue
End Set
End Property
Public Property [U_LastName]() As Object Implements IWorkRequest.U_LastName
Get
    If f_U_LastName Is Nothing Then
        Return Nothing
    Else
        Return CType(f_U_LastName, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_U_LastName = newValue
End Set
End Property
''' <summary>
''' Date getter pattern: a stored Date is returned unchanged and a string is parsed by CType. Text
''' that does not parse, or DBNull.Value, is caught below and reads as Nothing.
''' </summary>
Public Property [WActualEndDate]() As Object Implements IWorkRequest.WActualEndDate
Get
    Try
        If f_WActualEndDate Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WActualEndDate, Date)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WActualEndDate = newValue
End Set
End Property
Public Property [WAddr_City]() As Object Implements IWorkRequest.WAddr_City
Get
    If f_WAddr_City Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WAddr_City, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WAddr_City = newValue
End Set
End Property
Public Property [WAddr_Country]() As Object Implements IWorkRequest.WAddr_Country
Get
    If f_WAddr_Country Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WAddr_Country, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WAddr_Country = newValue
End Set
End Property
Public Property [WAddr_No]() As Object Implements IWorkRequest.WAddr_No
Get
    If f_WAddr_No Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WAddr_No, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WAddr_No = newValue
End Set
End Property
Public Property [WAddr_Nomos]() As Object Implements IWorkRequest.WAddr_Nomos
Get
    If f_WAddr_Nomos Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WAddr_Nomos, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WAddr_Nomos = newValue
End Set
End Property
Public Property [WAddr_TK]() As Object Implements IWorkRequest.WAddr_TK
Get
    If f_WAddr_TK Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WAddr_TK, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WAddr_TK = newValue
End Set
End Property
Public Property [WAddress]() As Object Implements IWorkRequest.WAddress
Get
    If f_WAddress Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WAddress, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WAddress = newValue
End Set
End Property
Public Property [WComment]() As Object Implements IWorkRequest.WComment
Get
    If f_WComment Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WComment, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WComment = newValue
End Set
End Property
Public Property [WCommentInt]() As Object Implements IWorkRequest.WCommentInt
Get
    If f_WCommentInt Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WCommentInt, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WCommentInt = newValue
End Set
End Property
Public Property [WDateIn]() As Object Implements IWorkRequest.WDateIn
Get
    Try
        If f_WDateIn Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WDateIn, Date)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WDateIn = newValue
End Set
End Property
Public Property [WDateReceived]() As Object Implements IWorkRequest.WDateReceived
Get
    Try
        If f_WDateReceived Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WDateReceived, Date)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WDateReceived = newValue
End Set
End Property
''' <summary>
''' Filled from T6, which is reached through the responsible person's department (T5.WDeptID), not
''' through the request's own WDeptID; the request's own department name is WorkRequest_DeptName.
''' </summary>
Public Property [WDeptName]() As Object Implements IWorkRequest.WDeptName
Get
    If f_WDeptName Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WDeptName, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WDeptName = newValue
End Set
End Property
''' <summary>
''' Coordinates are read back as String, so a numeric value stored here returns as text, and any
''' arithmetic needs a conversion by the caller.
''' </summary>
Public Property [WLatitude]() As Object Implements IWorkRequest.WLatitude
Get
    If f_WLatitude Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WLatitude, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WLatitude = newValue
End Set
End Property
Public Property [WLongtitude]() As Object Implements IWorkRequest.WLongtitude
Get
    If f_WLongtitude Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WLongtitude, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WLongtitude = newValue
End Set
End Property
''' <summary>
''' Key column of the base table T1 that every join starts from. A value that cannot convert to
''' Int32 reads as Nothing, the same as an unset one.
''' </summary>
Public Property [WorkID]() As Object Implements IWorkRequest.WorkID
Get
    Try
        If f_WorkID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WorkID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WorkID = newValue
End Set
End Property
Public Property [WProjectEndDate]() As Object Implements IWorkRequest.WProjectEndDate
Get
    Try
        If f_WProjectEndDate Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WProjectEndDate, Date)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WProjectEndDate = newValue
End Set
End Property
Public Property [WProtok]() As Object Implements IWorkRequest.WProtok
Get
    Try
        If f_WProtok Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WProtok, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WProtok = newValue
End Set
End Property
''' <summary>
''' Joins to WResponsible as T5, which supplies WRespName, WRespTel and WRespEmail and also decides
''' which department WDeptName shows. Setting this property does not change those four, which keep
''' whatever was stored in them.
''' </summary>
Public Property [WRespID]() As Object Implements IWorkRequest.WRespID
Get
    Try
        If f_WRespID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WRespID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WRespID = newValue
End Set
End Property
Public Property [WRespName]() As Object Implements IWorkRequest.WRespName
Get
    If f_WRespName Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WRespName, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WRespName = newValue
End Set
End Property
Public Property [WRespTel]() As Object Implements IWorkRequest.WRespTel
Get
    If f_WRespTel Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WRespTel, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WRespTel = newValue
End Set
End Property
''' <summary>
''' Looked up in WorkSource (T2) to give WSourceName. It is separate from ReceiveSource_ID, which
''' joins a different table.
''' </summary>
Public Property [WSourceID]() As Object Implements IWorkRequest.WSourceID
Get
    Try
        If f_WSourceID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WSourceID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WSourceID = newValue
End Set
End Property
Public Property [WSourceName]() As Object Implements IWorkRequest.WSourceName
Get
    If f_WSourceName Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WSourceName, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WSourceName = newValue
End Set
End Property
Public Property [WStartDate]() As Object Implements IWorkRequest.WStartDate
Get
    Try
        If f_WStartDate Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WStartDate, Date)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WStartDate = newValue
End Set
End Property
''' <summary>
''' Resolved against WorkStatus (T4) to give WStatusName. As with the other ID and name pairs, the
''' two values are stored independently in this class.
''' </summary>
Public Property [WStatusID]() As Object Implements IWorkRequest.WStatusID
Get
    Try
        If f_WStatusID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WStatusID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WStatusID = newValue
End Set
End Property
Public Property [WStatusName]() As Object Implements IWorkRequest.WStatusName
Get
    If f_WStatusName Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WStatusName, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WStatusName = newValue
End Set
End Property
Public Property [WText]() As Object Implements IWorkRequest.WText
Get
    If f_WText Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WText, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WText = newValue
End Set
End Property
Public Property [WTitle]() As Object Implements IWorkRequest.WTitle
Get
    If f_WTitle Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WTitle, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WTitle = newValue
End Set
End Property
Public Property [WTypeID]() As Object Implements IWorkRequest.WTypeID
Get
    Try
        If f_WTypeID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WTypeID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WTypeID = newValue
End Set
End Property
Public Property [WTypeName]() As Object Implements IWorkRequest.WTypeName
Get
    If f_WTypeName Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WTypeName, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WTypeName = newValue
End Set
End Property
''' <summary>
''' Matched against EDUserID in Link_PortalMembers (T7), not against a column of the same name. That
''' join is the source of all six U_ properties.
''' </summary>
Public Property [WUserID]() As Object Implements IWorkRequest.WUserID
Get
    Try
        If f_WUserID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WUserID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WUserID = newValue
End Set
End Property
Public Property [U_EMail]() As Object Implements IWorkRequest.U_EMail
Get
    If f_U_EMail Is Nothing Then
        Return Nothing
    Else
        Return CType(f_U_EMail, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_U_EMail = newValue
End Set
End Property
Public Property [WRespEmail]() As Object Implements IWorkRequest.WRespEmail
Get
    If f_WRespEmail Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WRespEmail, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WRespEmail = newValue
End Set
End Property
''' <summary>
''' Joined as T1.ReceiveSource_ID = T8.RS_ID, so its description arrives as RS_Descr.
''' </summary>
Public Property [ReceiveSource_ID]() As Object Implements IWorkRequest.ReceiveSource_ID
Get
    Try
        If f_ReceiveSource_ID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_ReceiveSource_ID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_ReceiveSource_ID = newValue
End Set
End Property
Public Property [RS_Descr]() As Object Implements IWorkRequest.RS_Descr
Get
    If f_RS_Descr Is Nothing Then
        Return Nothing
    Else
        Return CType(f_RS_Descr, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_RS_Descr = newValue
End Set
End Property
''' <summary>
''' Read from T7. If a missing portal member leaves a database null here, the Date conversion fails
''' and the getter returns Nothing.
''' </summary>
Public Property [U_DateIn]() As Object Implements IWorkRequest.U_DateIn
Get
    Try
        If f_U_DateIn Is Nothing Then
            Return Nothing
        Else
            Return CType(f_U_DateIn, Date)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_U_DateIn = newValue
End Set
End Property
''' <summary>
''' Joined to Folder (T9) to give F_Descr. SF_ID joins SubFolder (T10) on its own, so the two joins
''' are independent and each is keyed only on its own ID.
''' </summary>
Public Property [F_ID]() As Object Implements IWorkRequest.F_ID
Get
    Try
        If f_F_ID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_F_ID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_F_ID = newValue
End Set
End Property
Public Property [SF_Descr]() As Object Implements IWorkRequest.SF_Descr
Get
    If f_SF_Descr Is Nothing Then
        Return Nothing
    Else
        Return CType(f_SF_Descr, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_SF_Descr = newValue
End Set
End Property
Public Property [F_Descr]() As Object Implements IWorkRequest.F_Descr
Get
    If f_F_Descr Is Nothing Then
        Return Nothing
    Else
        Return CType(f_F_Descr, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_F_Descr = newValue
End Set
End Property
Public Property [SF_ID]() As Object Implements IWorkRequest.SF_ID
Get
    Try
        If f_SF_ID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_SF_ID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_SF_ID = newValue
End Set
End Property
''' <summary>
''' Read as Int32, like the other numeric T1 columns; no joined column in Select_Statement depends
''' on it.
''' </summary>
Public Property [AA_Arxeiou]() As Object Implements IWorkRequest.AA_Arxeiou
Get
    Try
        If f_AA_Arxeiou Is Nothing Then
            Return Nothing
        Else
            Return CType(f_AA_Arxeiou, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_AA_Arxeiou = newValue
End Set
End Property
Public Property [WArea]() As Object Implements IWorkRequest.WArea
Get
    If f_WArea Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WArea, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WArea = newValue
End Set
End Property
''' <summary>
''' The request's own department, joined to WDept a second time as T11. T6 is a separate join
''' through the responsible person, so the two department names can differ for one row.
''' </summary>
Public Property [WDeptID]() As Object Implements IWorkRequest.WDeptID
Get
    Try
        If f_WDeptID Is Nothing Then
            Return Nothing
        Else
            Return CType(f_WDeptID, System.Int32)
        End If
    Catch ex As Exception
        Return Nothing
    End Try
End Get
Set(ByVal newValue As Object)
    f_WDeptID = newValue
End Set
End Property
''' <summary>
''' Holds the alias of T11.WDeptName in Select_Statement. The alias keeps it apart from T6.WDeptName
''' and matches this property's name.
''' </summary>
Public Property [WorkRequest_DeptName]() As Object Implements IWorkRequest.WorkRequest_DeptName
Get
    If f_WorkRequest_DeptName Is Nothing Then
        Return Nothing
    Else
        Return CType(f_WorkRequest_DeptName, System.String)
    End If
End Get
Set(ByVal newValue As Object)
    f_WorkRequest_DeptName = newValue
End Set
End Property
''' <summary>
''' Starts with the column list and has no SELECT keyword, so it needs SELECT, and any modifiers, in
''' front before it can run. It ends with a space after the last join, so a WHERE or ORDER BY clause
''' can follow directly, with filters referring to the base table as T1. All eleven tables are
''' linked by left outer joins. Each WorkRequest row therefore appears once per combination of
''' matching lookup rows, and missing lookups give nulls.
''' </summary>
Public Shared Select_Statement As String = " T1.WorkID, T1.WSourceID, T1.WTypeID, T1.WStatusID, T1.WRespID, T1.WUserID, T1.WTitle, T1.WText, T1.WDateIn, T1.WDateReceived, T1.WStartDate, T1.WProjectEndDate, T1.WActualEndDate, T1.WProtok, T1.WAddress, T1.WArea, T1.WAddr_No, T1.WAddr_City, T1.WAddr_TK, T1.WAddr_Nomos, T1.WAddr_Country, T1.WComment, T1.WCommentInt, T1.WLongtitude, T1.WLatitude, T1.ReceiveSource_ID, T1.F_ID, T1.SF_ID, T1.AA_Arxeiou, T1.WDeptID, T2.WSourceName, T3.WTypeName, T4.WStatusName, T5.WRespName, T5.WRespTel, T5.WRespEmail, T6.WDeptName, T7.U_FirstName, T7.U_LastName, T7.U_EMail, T7.U_isCitizen, T7.U_bWRequest, T7.U_DateIn, T8.RS_Descr, T9.F_Descr, T10.SF_Descr, T11.WDeptName as WorkRequest_DeptName from WorkRequest as T1 left outer join WorkSource as T2 on T1.WSourceID = T2.WSourceID left outer join WorkType as T3 on T1.WTypeID = T3.WTypeID left outer join WorkStatus as T4 on T1.WStatusID = T4.WStatusID left outer join WResponsible as T5 on T1.WRespID = T5.WRespID left outer join WDept as T6 on T5.WDeptID = T6.WDeptID left outer join Link_PortalMembers as T7 on T1.WUserID = T7.EDUserID left outer join ReceiveSource as T8 on T1.ReceiveSource_ID = T8.RS_ID left outer join Folder as T9 on T1.F_ID = T9.F_ID left outer join SubFolder as T10 on T1.SF_ID = T10.SF_ID left outer join WDept as T11 on T1.WDeptID = T11.WDeptID "
End Class
