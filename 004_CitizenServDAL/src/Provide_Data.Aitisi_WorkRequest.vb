' Writes request records to SQL Server. It updates an existing Aitisi row from an Aitisi object,
' deletes Aitisi rows either by their ID or by the user ID they carry, and inserts a WorkRequest
' row and returns its new identity. Each method takes its own connection from
' Globals.GetNewConnection, builds a parameterized command one field at a time, runs it once, and
' closes and disposes the connection in a Finally block, so calls share no connection state.
' Optional numeric and date properties are sent as DBNull when they are Nothing. Text properties
' are concatenated with an empty string, so they are stored as empty text rather than NULL.
Imports CitizenServ.Objects
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.configuration

Partial Public Class Provide_Data


    ''' <summary>
    ''' Overwrites every listed column of the rows whose AitisiID matches e.AitisiID. There is no
    ''' partial update: an optional property left as Nothing sets its column to NULL, and an unset
    ''' text property clears its column to empty text, so callers must pass a fully populated
    ''' object. If no row matches, ExecuteNonQuery affects zero rows and nothing reports it.
    ''' </summary>
    Public Shared Sub UpdateSqlAitisi(ByVal e As Aitisi)
        ' The connection is obtained before the Try, and all later work is inside it, so Finally
        ' releases the connection whatever fails while the command is built or run.
        Dim oConn As SqlConnection = Globals.GetNewConnection()
        Try

        Dim oCmd As New SqlCommand
        oCmd.Connection = oConn
        ' Every @name in this text needs a matching parameter added below. SqlClient binds
        ' parameters by name, so the order of the Add calls does not matter, but a missing
        ' parameter makes execution fail.
        oCmd.CommandText = "UPDATE Aitisi " & _
        "SET AParalaviID=@AParalaviID, " & _
        "AEidosID=@AEidosID, " & _
        "AStatusID=@AStatusID, " & _
        "WRespID=@WRespID, " & _
        "WUserID=@WUserID, " & _
        "AText=@AText, " & _
         "ADateIn=@ADateIn, " & _
         "ADateReceived=@ADateReceived, " & _
         "AProjectEndDate=@AProjectEndDate, " & _
         "AActualEndDate=@AActualEndDate, " & _
         "AProtok=@AProtok, " & _
        "AComment=@AComment, " & _
        "ACommentInt=@ACommentInt, " & _
        "ReceiveSource_ID=@ReceiveSource_ID, " & _
        "AStartDate=@AStartDate, F_ID = @F_ID, SF_ID = @SF_ID, AA_Arxeiou = @AA_Arxeiou, WDeptID = @WDeptID WHERE AitisiID=@AitisiID"


        Dim oparam As SqlParameter
        ' Pattern for the nullable IDs: Nothing becomes DBNull, and any other value goes through
        ' Convert.ToInt32. For example, a value of 5 is sent as integer 5. A value that cannot be
        ' converted throws here, before the query runs, and Finally still releases the connection.
        oparam = New SqlParameter("@AParalaviID", SqlDbType.Int)
        If e.AParalaviID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.AParalaviID)
        End If
        oCmd.Parameters.Add(oparam)


        oparam = New SqlParameter("@AEidosID", SqlDbType.Int)
        If e.AEidosID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.AEidosID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@AStatusID", SqlDbType.Int)
        If e.AStatusID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.AStatusID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WRespID", SqlDbType.Int)
        If e.WRespID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WRespID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WUserID", SqlDbType.Int)
        If e.WUserID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WUserID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@AText", SqlDbType.Text)
        ' Concatenating with an empty string turns Nothing into "", so AText is never written as
        ' NULL. A value that is set passes through unchanged.
        oparam.Value = "" & e.AText
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@ADateIn", SqlDbType.DateTime)
        ' Dates follow the same Nothing-to-DBNull rule. Other values go through
        ' Convert.ToDateTime, which throws on a value it cannot convert.
        If e.ADateIn Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.ADateIn)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@ADateReceived", SqlDbType.DateTime)
        If e.ADateReceived Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.ADateReceived)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@AProjectEndDate", SqlDbType.DateTime)
        If e.AProjectEndDate Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.AProjectEndDate)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@AActualEndDate", SqlDbType.DateTime)
        If e.AActualEndDate Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.AActualEndDate)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@AProtok", SqlDbType.Int)
        If e.AProtok Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.AProtok)
        End If
        oCmd.Parameters.Add(oparam)


        oparam = New SqlParameter("@AComment", SqlDbType.Text)
        ' AComment and ACommentInt follow the same empty-string rule as AText.
        oparam.Value = "" & e.AComment
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@ACommentInt", SqlDbType.Text)
        oparam.Value = "" & e.ACommentInt
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@ReceiveSource_ID", SqlDbType.Int)
        If e.ReceiveSource_ID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.ReceiveSource_ID)
        End If
        oCmd.Parameters.Add(oparam)


        oparam = New SqlParameter("@AStartDate", SqlDbType.DateTime)
        If e.AStartDate Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.AStartDate)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@F_ID", SqlDbType.Int)
        If e.F_ID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.F_ID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@SF_ID", SqlDbType.Int)
        If e.SF_ID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.SF_ID)
        End If
        oCmd.Parameters.Add(oparam)


        oparam = New SqlParameter("@AA_Arxeiou", SqlDbType.Int)
        If e.AA_Arxeiou Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.AA_Arxeiou)
        End If
        oCmd.Parameters.Add(oparam)


        oparam = New SqlParameter("@WDeptID", SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WDeptID)
        End If
        oCmd.Parameters.Add(oparam)

        ' The key is not checked for Nothing. It is sent as Decimal and decides which rows the
        ' UPDATE changes.
        oparam = New SqlParameter("@AitisiID", SqlDbType.Decimal)
        oparam.Value = e.AitisiID
        oCmd.Parameters.Add(oparam)



            ' This is the only database round trip in the method. All the parameter building above
            ' happens locally.
            oCmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            oConn.Close()
            oConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes by pID when it is non-empty, otherwise by pUserID, so pID wins when both are given.
    ''' For example, pID "" with pUserID "7" removes every Aitisi row whose WUserID is 7. When both
    ''' are empty no CommandText is set, so ExecuteNonQuery throws, the transaction is rolled back
    ''' and the exception reaches the caller.
    ''' </summary>
    Public Shared Sub DeleteSqlAitisi(ByVal pID As String, ByVal pUserID As String)
        Dim oConn As SqlConnection = Globals.GetNewConnection()
        Dim oCmd As New SqlCommand
        oCmd.Connection = oConn


        Dim oparam As SqlParameter
        ' BeginTransaction requires an open connection. The command must also be enlisted through
        ' oCmd.Transaction, or SqlClient refuses to execute it on a connection that has a pending
        ' transaction.
        Dim oSQLTrans As SqlTransaction = oConn.BeginTransaction
        oCmd.Transaction = oSQLTrans
        If pID <> "" Then
            oCmd.CommandText = "DELETE FROM Aitisi WHERE AitisiID=@pID"

            oparam = New SqlParameter("@pID", SqlDbType.Decimal)
            ' The string is converted to Decimal when the command executes. A non-numeric pID
            ' therefore fails at ExecuteNonQuery and takes the rollback path.
            oparam.Value = pID
            oCmd.Parameters.Add(oparam)

        ElseIf pUserID <> "" Then
            oCmd.CommandText = "DELETE FROM Aitisi WHERE WUserID=@pUserID"

            ' The user ID is also sent as Decimal, even though the UPDATE and INSERT paths send
            ' WUserID as Int.
            oparam = New SqlParameter("@pUserID", SqlDbType.Decimal)
            oparam.Value = pUserID
            oCmd.Parameters.Add(oparam)
        End If

        Try

            oCmd.ExecuteNonQuery()
            ' Commit runs only after the delete statement has succeeded.
            oSQLTrans.Commit()

        Catch ex As Exception
            Try
                ' Errors from Rollback are swallowed, so the exception rethrown to the caller is
                ' the original failure and not the rollback error.
                oSQLTrans.Rollback()
            Catch rollbackex As Exception

            End Try
            Throw ex
        Finally
            oConn.Close()
            oConn.Dispose()
            oSQLTrans.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Inserts one WorkRequest row from e and returns the identity value the database assigned to
    ''' it. NewID starts at -1, but every failure is rethrown before the Return, so a returned value
    ''' always comes from Globals.LastIdentity.
    ''' </summary>
    Public Shared Function AddSqlWorkRequest(ByVal e As WorkRequest) As Long
        Dim NewID As Long = -1

        Dim oConn As SqlConnection = Globals.GetNewConnection()
        Try
        Dim oCmd As New SqlCommand
        oCmd.Connection = oConn

        ' The column list and the VALUES list must stay aligned one-to-one. The parameters are
        ' matched by name, which is why the address fields can be added below in a different order
        ' from the one they have here.
        oCmd.CommandText = "INSERT INTO WorkRequest (WSourceID, WTypeID, WStatusID, WRespID, WUserID, WTitle, WText, WDateIn, WDateReceived, WStartDate, WProjectEndDate, WActualEndDate, WProtok, WAddress, WArea, WAddr_No, WAddr_City, WAddr_TK, WAddr_Nomos, WAddr_Country, WComment, WCommentInt, WLongtitude, WLatitude, ReceiveSource_ID, F_ID, SF_ID, AA_Arxeiou, WDeptID) " & _
                                 " VALUES (@WSourceID, @WTypeID, @WStatusID, @WRespID, @WUserID, @WTitle, @WText, @WDateIn, @WDateReceived, @WStartDate, @WProjectEndDate, @WActualEndDate, @WProtok, @WAddress, @WArea, @WAddr_No, @WAddr_City, @WAddr_TK, @WAddr_Nomos, @WAddr_Country, @WComment, @WCommentInt, @WLongtitude, @WLatitude, @ReceiveSource_ID, @F_ID, @SF_ID, @AA_Arxeiou, @WDeptID) "

        Dim oparam As SqlParameter

        ' Nullable IDs and dates follow the same Nothing-to-DBNull and Convert pattern as in
        ' UpdateSqlAitisi, so a value that cannot be converted throws before the insert runs.
        oparam = New SqlParameter("@WSourceID", SqlDbType.Int)
        If e.WSourceID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WSourceID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WTypeID", SqlDbType.Int)
        If e.WTypeID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WTypeID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WStatusID", SqlDbType.Int)
        If e.WStatusID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WStatusID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WRespID", SqlDbType.Int)
        If e.WRespID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WRespID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WUserID", SqlDbType.Int)
        If e.WUserID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WUserID)
        End If
        oCmd.Parameters.Add(oparam)

        ' WTitle and the address fields are NVarChar, while the long text fields use Text. All of
        ' them use the empty-string rule, so none of them is stored as NULL.
        oparam = New SqlParameter("@WTitle", SqlDbType.NVarChar)
        oparam.Value = "" & e.WTitle
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WText", SqlDbType.Text)
        oparam.Value = "" & e.WText
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WDateIn", SqlDbType.DateTime)
        If e.WDateIn Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.WDateIn)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WDateReceived", SqlDbType.DateTime)
        If e.WDateReceived Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.WDateReceived)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WStartDate", SqlDbType.DateTime)
        If e.WStartDate Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.WStartDate)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WProjectEndDate", SqlDbType.DateTime)
        If e.WProjectEndDate Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.WProjectEndDate)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WActualEndDate", SqlDbType.DateTime)
        If e.WActualEndDate Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToDateTime(e.WActualEndDate)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WProtok", SqlDbType.Int)
        If e.WProtok Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WProtok)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WAddr_City", SqlDbType.NVarChar)
        oparam.Value = "" & e.WAddr_City
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WAddr_Country", SqlDbType.NVarChar)
        oparam.Value = "" & e.WAddr_Country
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WAddr_No", SqlDbType.NVarChar)
        oparam.Value = "" & e.WAddr_No
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WAddr_Nomos", SqlDbType.NVarChar)
        oparam.Value = "" & e.WAddr_Nomos
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WAddr_TK", SqlDbType.NVarChar)
        oparam.Value = "" & e.WAddr_TK
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WAddress", SqlDbType.NVarChar)
        oparam.Value = "" & e.WAddress
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WArea", SqlDbType.NVarChar)
        oparam.Value = "" & e.WArea
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WComment", SqlDbType.Text)
        oparam.Value = "" & e.WComment
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WCommentInt", SqlDbType.Text)
        oparam.Value = "" & e.WCommentInt
        oCmd.Parameters.Add(oparam)

        ' Coordinates are stored as strings, not numbers. Whatever text e holds is written
        ' unchanged, with no range or format check.
        oparam = New SqlParameter("@WLatitude", SqlDbType.NVarChar)
        oparam.Value = "" & e.WLatitude
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@WLongtitude", SqlDbType.NVarChar)
        oparam.Value = "" & e.WLongtitude
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@ReceiveSource_ID", SqlDbType.Int)
        If e.ReceiveSource_ID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.ReceiveSource_ID)
        End If
        oCmd.Parameters.Add(oparam)


        oparam = New SqlParameter("@F_ID", SqlDbType.Int)
        If e.F_ID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.F_ID)
        End If
        oCmd.Parameters.Add(oparam)

        oparam = New SqlParameter("@SF_ID", SqlDbType.Int)
        If e.SF_ID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.SF_ID)
        End If
        oCmd.Parameters.Add(oparam)


        oparam = New SqlParameter("@AA_Arxeiou", SqlDbType.Int)
        If e.AA_Arxeiou Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.AA_Arxeiou)
        End If
        oCmd.Parameters.Add(oparam)

        ' WDeptID is the last of the 29 parameters that match the 29 columns named in the INSERT.
        oparam = New SqlParameter("@WDeptID", SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            oparam.Value = DBNull.Value
        Else
            oparam.Value = Convert.ToInt32(e.WDeptID)
        End If
        oCmd.Parameters.Add(oparam)

            oCmd.ExecuteNonQuery()
            ' The identity is read on the same connection right after the insert and before
            ' Finally closes it.
            NewID = Globals.LastIdentity(oConn)
        Catch ex As Exception
            Throw ex
        Finally
            oConn.Close()
            oConn.Dispose()
        End Try

        Return NewID
    End Function


End Class
