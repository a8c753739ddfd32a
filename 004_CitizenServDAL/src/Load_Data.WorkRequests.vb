' Reads work requests and receive-source lookup rows from SQL Server into object collections.
' Every method follows one path: GetNewConnection supplies a connection that ExecuteReader can use
' directly, SQL text is built with an optional TOP n and, in the filter overloads, a WHERE clause,
' a SqlDataReader runs it, and each row becomes a new object added to the returned collection
' before the reader, command and connection are closed. The two work-request loaders share the
' column list from WorkRequest.Select_Statement and map columns identically, so a column added
' there has to be mapped in both loops. Null columns become Nothing, and text columns become
' strings through VB concatenation.
#Region " Imports "

Imports System.Data
Imports System.Data.SqlClient
Imports CitizenServ.Objects
Imports System.Exception

#End Region


Partial Public Class Load_Data

#Region " WorkRequest "

    ''' <summary>
    ''' Returns work requests with no filter, all of them or only the first iCount rows when iCount
    ''' is not -1; any ordering comes from WorkRequest.Select_Statement, since no ORDER BY is added
    ''' here.
    ''' </summary>
    Public Shared Function LoadAll_WorkRequest_FromDb(ByVal iCount As Integer) As WorkRequestCollection

        Dim Conn As SqlConnection
        Dim Sql_String As String
        Dim Cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim Cln As WorkRequestCollection
        Dim obj As WorkRequest
        Dim strTop As String

        'Create SQL connection
        Conn = GetNewConnection()

        strTop = ""
        ' -1 is the "no limit" value. Any other number, 0 included, is spliced in as TOP n, so
        ' iCount = 25 yields "SELECT  TOP 25 " followed by the select list, and iCount = 0 returns
        ' no rows.
        If iCount <> -1 Then
            strTop = " TOP " & iCount & " "
        End If

        'Create SQL command
        Cmd = New SqlCommand("SELECT " & strTop & WorkRequest.Select_Statement, Conn)

        obj = New WorkRequest

        'Get data
        dr = Cmd.ExecuteReader()

        'Fill our object collection using data reader
        Cln = New WorkRequestCollection

        ' Each Read advances one row. A new WorkRequest is created per row so that the objects in
        ' the collection share no state.
        Do While dr.Read
            obj = New WorkRequest
            With obj
                ' WorkID is converted without a DBNull check, so the query must not return a null
                ' WorkID; Convert.ToInt32 throws InvalidCastException on DBNull.
                .WorkID = Convert.ToInt32(dr("WorkID"))
                ' Nullable columns are tested against DBNull.Value first because Convert.ToInt32,
                ' ToDateTime and ToBoolean throw on DBNull. A null column sets the property to
                ' Nothing, which becomes the default value of the property's type.
                If dr("WSourceID") Is System.DBNull.Value Then
                    .WSourceID = Nothing
                Else
                    .WSourceID = Convert.ToInt32(dr("WSourceID"))
                End If
                If dr("WTypeID") Is System.DBNull.Value Then
                    .WTypeID = Nothing
                Else
                    .WTypeID = Convert.ToInt32(dr("WTypeID"))
                End If
                If dr("WStatusID") Is System.DBNull.Value Then
                    .WStatusID = Nothing
                Else
                    .WStatusID = Convert.ToInt32(dr("WStatusID"))
                End If
                If dr("WRespID") Is System.DBNull.Value Then
                    .WRespID = Nothing
                Else
                    .WRespID = Convert.ToInt32(dr("WRespID"))
                End If
                If dr("WUserID") Is System.DBNull.Value Then
                    .WUserID = Nothing
                Else
                    .WUserID = Convert.ToInt32(dr("WUserID"))
                End If
                ' Concatenating with "" turns a DBNull into an empty string and any other value
                ' into its string form, so these text properties always receive a String.
                .WTitle = "" & dr("WTitle")
                .WText = "" & dr("WText")

                ' Date columns follow the same DBNull test. A non-null value goes through
                ' Convert.ToDateTime, which keeps the time of day stored in the column.
                If dr("WDateIn") Is System.DBNull.Value Then
                    .WDateIn = Nothing
                Else
                    .WDateIn = Convert.ToDateTime(dr("WDateIn"))
                End If
                If dr("WDateReceived") Is System.DBNull.Value Then
                    .WDateReceived = Nothing
                Else
                    .WDateReceived = Convert.ToDateTime(dr("WDateReceived"))
                End If
                If dr("WStartDate") Is System.DBNull.Value Then
                    .WStartDate = Nothing
                Else
                    .WStartDate = Convert.ToDateTime(dr("WStartDate"))
                End If
                If dr("WProjectEndDate") Is System.DBNull.Value Then
                    .WProjectEndDate = Nothing
                Else
                    .WProjectEndDate = Convert.ToDateTime(dr("WProjectEndDate"))
                End If
                If dr("WActualEndDate") Is System.DBNull.Value Then
                    .WActualEndDate = Nothing
                Else
                    .WActualEndDate = Convert.ToDateTime(dr("WActualEndDate"))
                End If
                If dr("WProtok") Is System.DBNull.Value Then
                    .WProtok = Nothing
                Else
                    .WProtok = Convert.ToInt32(dr("WProtok"))
                End If
                .WArea = "" & dr("WArea")
                .WAddr_City = "" & dr("WAddr_City")
                .WAddr_Country = "" & dr("WAddr_Country")
                .WAddr_No = "" & dr("WAddr_No")
                .WAddr_Nomos = "" & dr("WAddr_Nomos")
                .WAddr_TK = "" & dr("WAddr_TK")
                .WAddress = "" & dr("WAddress")
                .WComment = "" & dr("WComment")
                .WCommentInt = "" & dr("WCommentInt")
                ' Latitude and longitude are stored as text, so a numeric column arrives in its
                ' string form rather than as a number.
                .WLatitude = "" & dr("WLatitude")
                .WLongtitude = "" & dr("WLongtitude")

                If dr("ReceiveSource_ID") Is System.DBNull.Value Then
                    .ReceiveSource_ID = Nothing
                Else
                    .ReceiveSource_ID = Convert.ToInt32(dr("ReceiveSource_ID"))
                End If

                .WSourceName = "" & dr("WSourceName")
                .WTypeName = "" & dr("WTypeName")
                .WStatusName = "" & dr("WStatusName")
                .WRespName = "" & dr("WRespName")
                .WRespTel = "" & dr("WRespTel")
                .WDeptName = "" & dr("WDeptName")
                .U_FirstName = "" & dr("U_FirstName")
                .U_LastName = "" & dr("U_LastName")

                ' The two flag columns use Convert.ToBoolean, which accepts a SQL bit and also
                ' numeric values, where any nonzero number gives True.
                If dr("U_bWRequest") Is System.DBNull.Value Then
                    .U_bWRequest = Nothing
                Else
                    .U_bWRequest = Convert.ToBoolean(dr("U_bWRequest"))
                End If

                If dr("U_IsCitizen") Is System.DBNull.Value Then
                    .U_isCitizen = Nothing
                Else
                    .U_isCitizen = Convert.ToBoolean(dr("U_IsCitizen"))
                End If

                .U_EMail = "" & dr("U_EMail")
                .WRespEmail = "" & dr("WRespEmail")
                .RS_Descr = "" & dr("RS_Descr")

                If dr("U_DateIn") Is System.DBNull.Value Then
                    .U_DateIn = Nothing
                Else
                    .U_DateIn = Convert.ToDateTime(dr("U_DateIn"))
                End If

                If dr("F_ID") Is System.DBNull.Value Then
                    .F_ID = Nothing
                Else
                    .F_ID = Convert.ToInt32(dr("F_ID"))
                End If

                If dr("SF_ID") Is System.DBNull.Value Then
                    .SF_ID = Nothing
                Else
                    .SF_ID = Convert.ToInt32(dr("SF_ID"))
                End If

                .F_Descr = "" & dr("F_Descr")
                .SF_Descr = "" & dr("SF_Descr")

                If dr("AA_Arxeiou") Is System.DBNull.Value Then
                    .AA_Arxeiou = Nothing
                Else
                    .AA_Arxeiou = Convert.ToInt32(dr("AA_Arxeiou"))
                End If

                If dr("WDeptID") Is System.DBNull.Value Then
                    .WDeptID = Nothing
                Else
                    .WDeptID = Convert.ToInt32(dr("WDeptID"))
                End If

                .WorkRequest_DeptName = "" & dr("WorkRequest_DeptName")

            End With
            ' The object is added only after every column is mapped, so a row that fails
            ' conversion part-way is never added; the exception leaves the loop instead.
            Cln.Add(obj)
        Loop

        ' Clean up
        dr.Close()
        ' The reader is closed first because a connection with an open reader cannot serve other
        ' commands. Dispose after Close on the connection finishes the cleanup.
        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()

        Return Cln

    End Function

    ''' <summary>
    ''' Uses the same mapping as the unfiltered overload, but each non-empty string argument adds
    ''' one AND condition: pID to WorkID, the two dates to a WDateIn range, and the rest to the
    ''' status, user, work-source, work-type and receive-source IDs. An empty string disables its
    ''' filter, so passing "" everywhere and -1 for iCount returns the same rows as the unfiltered
    ''' overload.
    ''' </summary>
    Public Shared Function LoadAll_WorkRequest_FromDb(ByVal pID As String, ByVal pDateIn_From As String, ByVal pDateIn_To As String, ByVal pWorkSource As String, ByVal pWorkType As String, ByVal pStatusID As String, ByVal pUserID As String, ByVal pReceiveSource As String, ByVal iCount As Integer) As WorkRequestCollection

        Dim Conn As SqlConnection
        Dim Sql_String As String
        Dim Cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim Cln As WorkRequestCollection
        Dim obj As WorkRequest
        Dim strTop As String

        'Create SQL connection
        Conn = GetNewConnection()

        strTop = ""
        If iCount <> -1 Then
            strTop = " TOP " & iCount & " "
        End If

        ' The always-true "WHERE 1=1" lets every filter append " AND ..." without checking whether
        ' an earlier condition exists; with all filters empty it matches every row. The clause is
        ' appended directly after Select_Statement with no separator, so that text has to end
        ' where a WHERE can follow and has to expose the work-request table as T1.
        Sql_String = "WHERE 1=1"
        ' The ID filters use parameters whose values stay strings. SQL Server converts them to the
        ' column type when comparing, so non-numeric text fails when the query executes, not here.
        If Not pID = "" Then Sql_String = Sql_String & " AND T1.WorkID=@pID"

        ' The date is reduced to its day before it is spliced in. Text that Convert.ToDateTime
        ' cannot parse reaches the Catch, and the exception is passed on to the caller.
        If Not pDateIn_From = "" Then
            Try
                ' Only the date part is kept, so From is midnight at the start of the given day
                ' and any time of day in the argument is ignored.
                Sql_String = Sql_String & " AND T1.WDateIn >= '" & Convert.ToDateTime(pDateIn_From).ToString("yyyy-MM-dd") & "'"
            Catch ex As Exception
                Throw
            End Try
        End If

        If Not pDateIn_To = "" Then
            Try
                ' The To bound is midnight of the next day, so the whole To day matches, a WDateIn
                ' with a time later than 00:00 included.
                Sql_String = Sql_String & " AND T1.WDateIn < '" & Convert.ToDateTime(pDateIn_To).AddDays(1).ToString("yyyy-MM-dd") & "'"
            Catch ex As Exception
                Throw
            End Try
        End If

        ' Each condition here is matched by an AddWithValue below under the same test. The two
        ' must change together, because a placeholder without its parameter makes execution fail.
        If Not pStatusID = "" Then Sql_String = Sql_String & " AND T1.WStatusID = @pStatusID"
        If Not pUserID = "" Then Sql_String = Sql_String & " AND T1.WUserID = @pUserID"
        If Not pWorkSource = "" Then Sql_String = Sql_String & " AND T1.WSourceID = @pWorkSource"
        If Not pWorkType = "" Then Sql_String = Sql_String & " AND T1.WTypeID = @pWorkType"
        If Not pReceiveSource = "" Then Sql_String = Sql_String & " AND T1.ReceiveSource_ID = @pReceiveSource"

        'Create SQL command
        Cmd = New SqlCommand("SELECT " & strTop & WorkRequest.Select_Statement & Sql_String, Conn)

        'Add parameters
        If Not pID = "" Then Cmd.Parameters.AddWithValue("@pID", pID)
        If Not pStatusID = "" Then Cmd.Parameters.AddWithValue("@pStatusID", pStatusID)
        If Not pUserID = "" Then Cmd.Parameters.AddWithValue("@pUserID", pUserID)
        If Not pWorkSource = "" Then Cmd.Parameters.AddWithValue("@pWorkSource", pWorkSource)
        If Not pWorkType = "" Then Cmd.Parameters.AddWithValue("@pWorkType", pWorkType)
        If Not pReceiveSource = "" Then Cmd.Parameters.AddWithValue("@pReceiveSource", pReceiveSource)

        obj = New WorkRequest

        ' From here on, the Finally closes the reader if it was opened and disposes the command
        ' and connection even when the query or a row conversion throws. The exception still
        ' reaches the caller, and Cln is not returned in that case.
        Try

        'Get data
        dr = Cmd.ExecuteReader()

        'Fill our object collection using data reader
        Cln = New WorkRequestCollection

        ' The loop below mirrors the unfiltered overload column for column, including the rule
        ' that WorkID must be non-null.
        Do While dr.Read
            obj = New WorkRequest
            With obj
                .WorkID = Convert.ToInt32(dr("WorkID"))
                If dr("WSourceID") Is System.DBNull.Value Then
                    .WSourceID = Nothing
                Else
                    .WSourceID = Convert.ToInt32(dr("WSourceID"))
                End If
                If dr("WTypeID") Is System.DBNull.Value Then
                    .WTypeID = Nothing
                Else
                    .WTypeID = Convert.ToInt32(dr("WTypeID"))
                End If
                If dr("WStatusID") Is System.DBNull.Value Then
                    .WStatusID = Nothing
                Else
                    .WStatusID = Convert.ToInt32(dr("WStatusID"))
                End If
                If dr("WRespID") Is System.DBNull.Value Then
                    .WRespID = Nothing
                Else
                    .WRespID = Convert.ToInt32(dr("WRespID"))
                End If
                If dr("WUserID") Is System.DBNull.Value Then
                    .WUserID = Nothing
                Else
                    .WUserID = Convert.ToInt32(dr("WUserID"))
                End If
                .WTitle = "" & dr("WTitle")
                .WText = "" & dr("WText")

                If dr("WDateIn") Is System.DBNull.Value Then
                    .WDateIn = Nothing
                Else
                    .WDateIn = Convert.ToDateTime(dr("WDateIn"))
                End If
                If dr("WDateReceived") Is System.DBNull.Value Then
                    .WDateReceived = Nothing
                Else
                    .WDateReceived = Convert.ToDateTime(dr("WDateReceived"))
                End If
                If dr("WStartDate") Is System.DBNull.Value Then
                    .WStartDate = Nothing
                Else
                    .WStartDate = Convert.ToDateTime(dr("WStartDate"))
                End If
                If dr("WProjectEndDate") Is System.DBNull.Value Then
                    .WProjectEndDate = Nothing
                Else
                    .WProjectEndDate = Convert.ToDateTime(dr("WProjectEndDate"))
                End If
                If dr("WActualEndDate") Is System.DBNull.Value Then
                    .WActualEndDate = Nothing
                Else
                    .WActualEndDate = Convert.ToDateTime(dr("WActualEndDate"))
                End If
                If dr("WProtok") Is System.DBNull.Value Then
                    .WProtok = Nothing
                Else
                    .WProtok = Convert.ToInt32(dr("WProtok"))
                End If
                .WArea = "" & dr("WArea")
                .WAddr_City = "" & dr("WAddr_City")
                .WAddr_Country = "" & dr("WAddr_Country")
                .WAddr_No = "" & dr("WAddr_No")
                .WAddr_Nomos = "" & dr("WAddr_Nomos")
                .WAddr_TK = "" & dr("WAddr_TK")
                .WAddress = "" & dr("WAddress")
                .WComment = "" & dr("WComment")
                .WCommentInt = "" & dr("WCommentInt")
                .WLatitude = "" & dr("WLatitude")
                .WLongtitude = "" & dr("WLongtitude")

                If dr("ReceiveSource_ID") Is System.DBNull.Value Then
                    .ReceiveSource_ID = Nothing
                Else
                    .ReceiveSource_ID = Convert.ToInt32(dr("ReceiveSource_ID"))
                End If

                .WSourceName = "" & dr("WSourceName")
                .WTypeName = "" & dr("WTypeName")
                .WStatusName = "" & dr("WStatusName")
                .WRespName = "" & dr("WRespName")
                .WRespTel = "" & dr("WRespTel")
                .WDeptName = "" & dr("WDeptName")
                .U_FirstName = "" & dr("U_FirstName")
                .U_LastName = "" & dr("U_LastName")

                If dr("U_bWRequest") Is System.DBNull.Value Then
                    .U_bWRequest = Nothing
                Else
                    .U_bWRequest = Convert.ToBoolean(dr("U_bWRequest"))
                End If

                If dr("U_IsCitizen") Is System.DBNull.Value Then
                    .U_isCitizen = Nothing
                Else
                    .U_isCitizen = Convert.ToBoolean(dr("U_IsCitizen"))
                End If

                .U_EMail = "" & dr("U_EMail")
                .WRespEmail = "" & dr("WRespEmail")
                .RS_Descr = "" & dr("RS_Descr")

                If dr("U_DateIn") Is System.DBNull.Value Then
                    .U_DateIn = Nothing
                Else
                    .U_DateIn = Convert.ToDateTime(dr("U_DateIn"))
                End If

                If dr("F_ID") Is System.DBNull.Value Then
                    .F_ID = Nothing
                Else
                    .F_ID = Convert.ToInt32(dr("F_ID"))
                End If

                If dr("SF_ID") Is System.DBNull.Value Then
                    .SF_ID = Nothing
                Else
                    .SF_ID = Convert.ToInt32(dr("SF_ID"))
                End If

                .F_Descr = "" & dr("F_Descr")
                .SF_Descr = "" & dr("SF_Descr")

                If dr("AA_Arxeiou") Is System.DBNull.Value Then
                    .AA_Arxeiou = Nothing
                Else
                    .AA_Arxeiou = Convert.ToInt32(dr("AA_Arxeiou"))
                End If

                If dr("WDeptID") Is System.DBNull.Value Then
                    .WDeptID = Nothing
                Else
                    .WDeptID = Convert.ToInt32(dr("WDeptID"))
                End If

                .WorkRequest_DeptName = "" & dr("WorkRequest_DeptName")

            End With
            Cln.Add(obj)
        Loop

        Finally
        ' Clean up
        If dr IsNot Nothing Then dr.Close()
        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()
        End Try

        ' Reached only when no exception occurred, so the caller gets either the full collection
        ' or an exception, never a partial list.
        Return Cln

    End Function

#End Region

#Region " ReceiveSource "

    ''' <summary>
    ''' Returns the ReceiveSource row whose RS_ID equals pID as a Table_TwoFields. When no row
    ''' matches, the freshly created object comes back with Table_Name, T_ID and T_Descr left
    ''' unassigned, so callers must recognise that case themselves.
    ''' </summary>
    Public Shared Function Load_ReceiveSource_FromDb(ByVal pID As Long) As Table_TwoFields

        Dim Conn As SqlConnection
        Dim Cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim Cln As New Table_TwoFields

        'Create SQL connection
        Conn = GetNewConnection()

        'Create SQL command
        Cmd = New SqlCommand("SELECT RS_ID as pID, RS_Descr as PDescr from ReceiveSource WHERE RS_ID=@pID", Conn)

        'Add parameters
        Dim Param1 As New SqlParameter("@pID", SqlDbType.Decimal)
        ' The Long is sent as a Decimal parameter, and SQL Server compares it with RS_ID under its
        ' own conversion rules.
        Param1.Value = pID
        Cmd.Parameters.Add(Param1)

        'Get data
        dr = Cmd.ExecuteReader()

        'Fill our object collection using data reader
        If dr.Read Then
            ' Only the first returned row is read. The column was aliased PDescr, and reading
            ' "pDescr" still works because SqlDataReader falls back to a case-insensitive name
            ' match when no exact match exists.
            Cln.Table_Name = "ReceiveSource"
            Cln.T_ID = Convert.ToInt32(dr("pID"))
            Cln.T_Descr = "" & dr("pDescr")
        End If

        ' Clean up
        dr.Close()
        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()

        Return Cln

    End Function

    ''' <summary>
    ''' Returns receive sources ordered by RS_Descr, so iCount = 10 gives the ten descriptions that
    ''' sort first in the column's collation, and -1 gives all. Each item carries Table_Name
    ''' "ReceiveSource", as in the single-row loader.
    ''' </summary>
    Public Shared Function LoadAll_ReceiveSource_FromDb(ByVal iCount As Integer) As Table_TwoFieldsCollection

        Dim Conn As SqlConnection
        Dim Cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim Cln As Table_TwoFieldsCollection
        Dim obj As Table_TwoFields
        Dim strTop As String

        'Create SQL connection
        Conn = GetNewConnection()

        strTop = ""
        If iCount <> -1 Then
            strTop = " TOP " & iCount & " "
        End If

        'Create SQL command
        Cmd = New SqlCommand("SELECT " & strTop & " RS_ID as pID, RS_Descr as PDescr from ReceiveSource ORDER BY RS_Descr", Conn)

        obj = New Table_TwoFields

        'Get data
        dr = Cmd.ExecuteReader()

        'Fill our object collection using data reader
        Cln = New Table_TwoFieldsCollection

        ' Each row becomes a new Table_TwoFields. pID must be non-null because it goes through
        ' Convert.ToInt32 without a DBNull check.
        Do While dr.Read
            obj = New Table_TwoFields
            obj.Table_Name = "ReceiveSource"
            obj.T_ID = Convert.ToInt32(dr("pID"))
            obj.T_Descr = "" & dr("pDescr")

            Cln.Add(obj)
        Loop

        ' Clean up
        dr.Close()
        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()

        Return Cln

    End Function

    ''' <summary>
    ''' An empty pID or pDescr drops that condition, and with both empty and iCount = -1 the result
    ''' equals the unfiltered overload, in the same RS_Descr order.
    ''' </summary>
    Public Shared Function LoadAll_ReceiveSource_FromDb(ByVal pID As String, ByVal pDescr As String, ByVal iCount As Integer) As Table_TwoFieldsCollection

        Dim Conn As SqlConnection
        Dim Sql_String As String
        Dim Cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim Cln As Table_TwoFieldsCollection
        Dim obj As Table_TwoFields
        Dim strTop As String

        'Create SQL connection
        Conn = GetNewConnection()

        strTop = ""
        If iCount <> -1 Then
            strTop = " TOP " & iCount & " "
        End If

        ' This uses the same always-true start as the work-request filter, so the ORDER BY
        ' appended after it stays valid even when no condition is added.
        Sql_String = "WHERE 1=1"
        If Not pID = "" Then Sql_String = Sql_String & " AND RS_ID=@pID"
        If Not pDescr = "" Then Sql_String = Sql_String & " AND RS_Descr LIKE @pDescr"

        'Create SQL command
        Cmd = New SqlCommand("SELECT " & strTop & " RS_ID as pID, RS_Descr as PDescr from ReceiveSource " & Sql_String & " ORDER BY RS_Descr", Conn)

        'Add parameters
        If Not pID = "" Then Cmd.Parameters.AddWithValue("@pID", pID)
        ' The description filter is a prefix match with * as the caller's wildcard: "ab*c" becomes
        ' "ab%c%" and matches descriptions that start with "ab" and later contain "c". A % or _
        ' typed by the caller passes through unchanged and also acts as a LIKE wildcard.
        If Not pDescr = "" Then Cmd.Parameters.AddWithValue("@pDescr", pDescr.Replace("*", "%") & "%")

        obj = New Table_TwoFields

        ' As in the work-request filter overload, the Finally cleanup runs whether or not the
        ' query throws, and the reader is closed only if ExecuteReader returned one.
        Try

        'Get data
        dr = Cmd.ExecuteReader()

        'Fill our object collection using data reader
        Cln = New Table_TwoFieldsCollection

        Do While dr.Read
            obj = New Table_TwoFields
            obj.Table_Name = "ReceiveSource"
            obj.T_ID = Convert.ToInt32(dr("pID"))
            obj.T_Descr = "" & dr("pDescr")

            Cln.Add(obj)
        Loop

        Finally
        ' Clean up
        If dr IsNot Nothing Then dr.Close()
        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()
        End Try

        ' Reached only without an exception, so a failure never yields a partly filled collection.
        Return Cln

    End Function

#End Region

End Class
