Imports CitizenServ.Objects
Imports System.Data.SqlClient

Partial Public Class Provide_Data

#Region " Work Request / WorkPerson  / WorkParam / WorkProperty / WorkDoc / WorkHistory "

    ''' <summary>
    ''' Writes every editable column of one WorkRequest row from the fields of e, matched by WorkID.
    ''' The parameters are built one by one, then the statement runs once and the connection is
    ''' closed. Nullable numeric and date fields become DBNull when Nothing. Text fields never
    ''' become NULL, because they are forced to empty strings. No row count is checked, so a WorkID
    ''' with no matching row updates nothing and raises no error.
    ''' </summary>
    Public Overloads Shared Sub UpdateSqlWorkRequest(ByVal e As WorkRequest)
        ' The command is executed without an Open call here, so the connection returned by
        ' Globals.GetNewConnection must already be open; it is closed and disposed in the Finally
        ' block below.
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As SqlCommand = New SqlCommand
        cmd.Connection = cn
        ' Each @name in this statement needs a matching parameter added below. SqlClient binds
        ' them by name, so the order of the Add calls need not follow the SET list, but a
        ' misspelled or missing name fails at execution.
        cmd.CommandText = "UPDATE WorkRequest " _
            & "SET WSourceID=@WSourceID, WTypeID=@WTypeID, WStatusID=@WStatusID, WRespID=@WRespID, " _
            & "WUserID=@WUserID, WTitle=@WTitle, WText=@WText, WDateIn=@WDateIn, WDateReceived=@WDateReceived, " _
            & "WStartDate=@WStartDate, WProjectEndDate=@WProjectEndDate, WActualEndDate=@WActualEndDate, " _
            & "WProtok=@WProtok, WAddress=@WAddress, WArea=@WArea, WAddr_No=@WAddr_No, WAddr_City=@WAddr_City, " _
            & "WAddr_TK=@WAddr_TK, WAddr_Nomos=@WAddr_Nomos, WAddr_Country=@WAddr_Country, WComment=@WComment, " _
            & "WCommentInt=@WCommentInt, WLongtitude=@WLongtitude, WLatitude=@WLatitude, ReceiveSource_ID = @ReceiveSource_ID, " _
            & "F_ID = @F_ID, SF_ID = @SF_ID, AA_Arxeiou = @AA_Arxeiou, WDeptID = @WDeptID " _
            & "WHERE WorkID=@WorkID"

        Dim oParam As SqlParameter

        ' Pattern for the integer columns: Nothing maps to DBNull so the column is cleared,
        ' otherwise Convert.ToInt32 turns the value into an Int. For example, a field holding "7"
        ' or 7 both send 7, and a value that cannot convert throws here, before the query runs.
        oParam = New SqlParameter("@WSourceID", SqlDbType.Int)
        If e.WSourceID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.WSourceID)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WTypeID", SqlDbType.Int)
        If e.WTypeID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.WTypeID)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WStatusID", SqlDbType.Int)
        If e.WStatusID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.WStatusID)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WRespID", SqlDbType.Int)
        If e.WRespID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.WRespID)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WUserID", SqlDbType.Int)
        If e.WUserID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.WUserID)
        End If
        cmd.Parameters.Add(oParam)

        ' Concatenating with "" turns a Nothing property into an empty string, so WTitle = Nothing
        ' stores '' rather than NULL; non-null values pass through unchanged.
        oParam = New SqlParameter("@WTitle", SqlDbType.NVarChar)
        oParam.Value = "" & e.WTitle
        cmd.Parameters.Add(oParam)

        ' WText, WComment and WCommentInt use SqlDbType.Text, the large-text type, while short
        ' fields such as the title use NVarChar.
        oParam = New SqlParameter("@WText", SqlDbType.Text)
        oParam.Value = "" & e.WText
        cmd.Parameters.Add(oParam)

        ' Dates follow the same Nothing-to-DBNull rule. Anything else goes through
        ' Convert.ToDateTime, so a value held as a string is parsed with the current culture
        ' settings and throws if it cannot be read as a date.
        oParam = New SqlParameter("@WDateIn", SqlDbType.DateTime)
        If e.WDateIn Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToDateTime(e.WDateIn)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WDateReceived", SqlDbType.DateTime)
        If e.WDateReceived Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToDateTime(e.WDateReceived)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WStartDate", SqlDbType.DateTime)
        If e.WStartDate Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToDateTime(e.WStartDate)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WProjectEndDate", SqlDbType.DateTime)
        If e.WProjectEndDate Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToDateTime(e.WProjectEndDate)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WActualEndDate", SqlDbType.DateTime)
        If e.WActualEndDate Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToDateTime(e.WActualEndDate)
        End If
        cmd.Parameters.Add(oParam)

        ' WProtok is sent as an integer, not as text, so it follows the integer-column pattern
        ' above.
        oParam = New SqlParameter("@WProtok", SqlDbType.Int)
        If e.WProtok Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.WProtok)
        End If
        cmd.Parameters.Add(oParam)

        ' The address fields are added in a different order from the SET clause; this has no
        ' effect because binding is by name.
        oParam = New SqlParameter("@WAddr_City", SqlDbType.NVarChar)
        oParam.Value = "" & e.WAddr_City
        cmd.Parameters.Add(oParam)
        oParam = New SqlParameter("@WAddr_Country", SqlDbType.NVarChar)
        oParam.Value = "" & e.WAddr_Country
        cmd.Parameters.Add(oParam)
        oParam = New SqlParameter("@WAddr_No", SqlDbType.NVarChar)
        oParam.Value = "" & e.WAddr_No
        cmd.Parameters.Add(oParam)
        oParam = New SqlParameter("@WAddr_Nomos", SqlDbType.NVarChar)
        oParam.Value = "" & e.WAddr_Nomos
        cmd.Parameters.Add(oParam)
        oParam = New SqlParameter("@WAddr_TK", SqlDbType.NVarChar)
        oParam.Value = "" & e.WAddr_TK
        cmd.Parameters.Add(oParam)
        oParam = New SqlParameter("@WAddress", SqlDbType.NVarChar)
        oParam.Value = "" & e.WAddress
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WArea", SqlDbType.NVarChar)
        oParam.Value = "" & e.WArea
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WComment", SqlDbType.Text)
        oParam.Value = "" & e.WComment
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WCommentInt", SqlDbType.Text)
        oParam.Value = "" & e.WCommentInt
        cmd.Parameters.Add(oParam)

        ' Latitude and longitude are sent as strings, not numbers, so whatever text the object
        ' holds is stored as is, with Nothing becoming an empty string.
        oParam = New SqlParameter("@WLatitude", SqlDbType.NVarChar)
        oParam.Value = "" & e.WLatitude
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WLongtitude", SqlDbType.NVarChar)
        oParam.Value = "" & e.WLongtitude
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@ReceiveSource_ID", SqlDbType.Int)
        If e.ReceiveSource_ID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.ReceiveSource_ID)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@F_ID", SqlDbType.Int)
        If e.F_ID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.F_ID)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@SF_ID", SqlDbType.Int)
        If e.SF_ID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.SF_ID)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@AA_Arxeiou", SqlDbType.Int)
        If e.AA_Arxeiou Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.AA_Arxeiou)
        End If
        cmd.Parameters.Add(oParam)

        oParam = New SqlParameter("@WDeptID", SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            oParam.Value = DBNull.Value
        Else
            oParam.Value = Convert.ToInt32(e.WDeptID)
        End If
        cmd.Parameters.Add(oParam)

        ' WorkID is the only key in the WHERE clause and is passed without a null check, typed as
        ' Decimal.
        oParam = New SqlParameter("@WorkID", SqlDbType.Decimal)
        oParam.Value = e.WorkID
        cmd.Parameters.Add(oParam)

        ' Only the execution is inside the Try. The Finally closes and disposes the connection
        ' whether the update succeeds or throws, and the exception is passed on to the caller.
        Try
            cmd.ExecuteNonQuery()
        Catch Ex As Exception
            Throw Ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes WorkRequest rows either by one WorkID or by every row of a WUserID, inside a
    ''' transaction so a failure leaves the table unchanged. pID wins when both are given: pID "15"
    ''' with pUserID "3" deletes only WorkID 15. Both arguments are compared to "" with &lt;&gt;,
    ''' and in Visual Basic a Nothing string compares equal to "", so Nothing counts as not given.
    ''' </summary>
    Public Shared Sub DeleteSqlWorkRequest(ByVal pID As String, ByVal pUserID As String)
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        Dim trn As SqlTransaction
        cmd.Connection = cn
        ' BeginTransaction needs an open connection, and the command must carry this same
        ' transaction object or SqlClient refuses to execute it.
        trn = cn.BeginTransaction
        cmd.Transaction = trn
        Dim param As SqlParameter

        If pID <> "" Then
            cmd.CommandText = "DELETE FROM WorkRequest WHERE WorkID=@pID"
            param = New SqlParameter("@pID", SqlDbType.Decimal)
            ' The string is assigned to a Decimal parameter and SqlClient converts it when the
            ' command runs, so "15" becomes 15. A non-numeric string fails inside the Try and
            ' triggers the rollback.
            param.Value = pID
            cmd.Parameters.Add(param)
        ElseIf pUserID <> "" Then
            ' Deleting by WUserID can remove many rows at once, all within the one transaction.
            cmd.CommandText = "DELETE FROM WorkRequest WHERE WUserID=@pUserID"
            param = New SqlParameter("@pUserID", SqlDbType.Decimal)
            param.Value = pUserID
            cmd.Parameters.Add(param)
        End If

        Try
            cmd.ExecuteNonQuery()
            ' Commit only follows a successful ExecuteNonQuery; any exception skips it and goes to
            ' the rollback.
            trn.Commit()
        Catch Ex As Exception
            ' A failure of the rollback itself is swallowed, so the exception that reaches the
            ' caller is the one raised by the delete rather than the rollback error.
            Try
                trn.Rollback()
            Catch myEx As Exception
            End Try
            Throw Ex
        Finally
            ' The connection is closed before the transaction object is disposed; by then the
            ' transaction has already been committed or rolled back.
            cn.Close()
            cn.Dispose()
            trn.Dispose()
        End Try
    End Sub

#End Region

#Region " Portal Members "

    ''' <summary>
    ''' Inserts one PortalMembers row from e and returns the identity value read back after the
    ''' insert. Booleans go in as bit 1 or 0, U_DateIn as a date or NULL, and every text field as a
    ''' string with Nothing turned into ''. The caller gets either the value from
    ''' Globals.LastIdentity or the exception. The -1 start value is replaced on success and never
    ''' returned on failure, because the exception is rethrown.
    ''' </summary>
    Public Shared Function AddSqlPortalMembers(ByVal e As PortalMembers) As Long
        Dim result As Long = -1
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As SqlCommand = New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "INSERT INTO PortalMembers (U_Name, U_Pass, U_EMail, U_FirstName, U_LastName, U_FatherName, U_CardNum, U_DateIn, U_bReceiveMail, " & _
            "U_bReceiveEMail, U_bWRequest, U_IsCitizen, U_IsCompany, U_Eponymia, AFM, " & _
           "OikOfeilID, OikPromithID, Oik_PlateNo, Dim_AA, Dim_Merida, WU_Tel, WU_Mobile, WU_Fax, WU_AT, AU_Address, AU_TK, " & _
           "AU_Area, AU_City, AU_Nomos, AU_Country, Enabled, AU_Addr_No) VALUES (@U_Name, @U_Pass, @U_EMail, @U_FirstName, @U_LastName, @U_FatherName, @U_CardNum, @U_DateIn, @U_bReceiveMail, " & _
           "@U_bReceiveEMail, @U_bWRequest, @U_IsCitizen, @U_IsCompany, @U_Eponymia, @AFM, " & _
           "@OikOfeilID, @OikPromithID, @Oik_PlateNo, @Dim_AA, @Dim_Merida, @WU_Tel, @WU_Mobile, @WU_Fax, @WU_AT, @AU_Address, @AU_TK, " & _
           "@AU_Area, @AU_City, @AU_Nomos, @AU_Country, @Enabled, @AU_Addr_No) "

        Dim mParam As SqlParameter

        ' U_DateIn is the only column in this insert that can be written as NULL.
        mParam = New SqlParameter("@U_DateIn", SqlDbType.DateTime)
        If e.U_DateIn Is Nothing Then
            mParam.Value = DBNull.Value
        Else
            mParam.Value = Convert.ToDateTime(e.U_DateIn)
        End If
        cmd.Parameters.Add(mParam)

        ' IIf turns each Boolean flag into 1 or 0 for the Bit column, so U_bReceiveMail True sends
        ' 1. IIf evaluates both branches, which has no side effect here because both are
        ' constants.
        mParam = New SqlParameter("@U_bReceiveMail", SqlDbType.Bit)
        mParam.Value = IIf(e.U_bReceiveMail, 1, 0)
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_bReceiveEMail", SqlDbType.Bit)
        mParam.Value = IIf(e.U_bReceiveEMail, 1, 0)
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_bWRequest", SqlDbType.Bit)
        mParam.Value = IIf(e.U_bWRequest, 1, 0)
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_IsCitizen", SqlDbType.Bit)
        mParam.Value = IIf(e.U_IsCitizen, 1, 0)
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_IsCompany", SqlDbType.Bit)
        mParam.Value = IIf(e.U_IsCompany, 1, 0)
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@Enabled", SqlDbType.Bit)
        mParam.Value = IIf(e.Enabled, 1, 0)
        cmd.Parameters.Add(mParam)

        ' From here on every field is text; Nothing becomes '', so none of these columns receive
        ' NULL from this method.
        mParam = New SqlParameter("@U_Name", SqlDbType.NVarChar)
        mParam.Value = "" & e.U_Name
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_Pass", SqlDbType.NVarChar)
        mParam.Value = "" & e.U_Pass
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@AU_Nomos", SqlDbType.NVarChar)
        mParam.Value = "" & e.AU_Nomos
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_EMail", SqlDbType.NVarChar)
        mParam.Value = "" & e.U_EMail
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_FirstName", SqlDbType.NVarChar)
        mParam.Value = "" & e.U_FirstName
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_LastName", SqlDbType.NVarChar)
        mParam.Value = "" & e.U_LastName
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_FatherName", SqlDbType.NVarChar)
        mParam.Value = "" & e.U_FatherName
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_CardNum", SqlDbType.NVarChar)
        mParam.Value = "" & e.U_CardNum
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@U_Eponymia", SqlDbType.NVarChar)
        mParam.Value = "" & e.U_Eponymia
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@AFM", SqlDbType.NVarChar)
        mParam.Value = "" & e.AFM
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@OikOfeilID", SqlDbType.NVarChar)
        mParam.Value = "" & e.OikOfeilID
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@OikPromithID", SqlDbType.NVarChar)
        mParam.Value = "" & e.OikPromithID
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@Oik_PlateNo", SqlDbType.NVarChar)
        mParam.Value = "" & e.Oik_PlateNo
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@Dim_AA", SqlDbType.NVarChar)
        mParam.Value = "" & e.Dim_AA
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@Dim_Merida", SqlDbType.NVarChar)
        mParam.Value = "" & e.Dim_Merida
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@WU_Tel", SqlDbType.NVarChar)
        mParam.Value = "" & e.WU_Tel
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@WU_Mobile", SqlDbType.NVarChar)
        mParam.Value = "" & e.WU_Mobile
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@WU_Fax", SqlDbType.NVarChar)
        mParam.Value = "" & e.WU_Fax
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@WU_AT", SqlDbType.NVarChar)
        mParam.Value = "" & e.WU_AT
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@AU_Address", SqlDbType.NVarChar)
        mParam.Value = "" & e.AU_Address
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@AU_Addr_No", SqlDbType.NVarChar)
        mParam.Value = "" & e.AU_Addr_No
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@AU_TK", SqlDbType.NVarChar)
        mParam.Value = "" & e.AU_TK
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@AU_Area", SqlDbType.NVarChar)
        mParam.Value = "" & e.AU_Area
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@AU_City", SqlDbType.NVarChar)
        mParam.Value = "" & e.AU_City
        cmd.Parameters.Add(mParam)

        mParam = New SqlParameter("@AU_Country", SqlDbType.NVarChar)
        mParam.Value = "" & e.AU_Country
        cmd.Parameters.Add(mParam)

        Try
            cmd.ExecuteNonQuery()
            ' LastIdentity receives the same connection the insert ran on, and it is called before
            ' that connection is closed in the Finally block.
            result = Globals.LastIdentity(cn)
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try
        ' Reached only when both the insert and the identity read succeeded.
        Return result
    End Function


#End Region


End Class
