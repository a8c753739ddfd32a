' Writes rows for five tables (Aitisi_Eidos, Aitisi_Paralavi, WDept, WResponsible and Aitisi)
' through parameterised SQL commands. Each public method is self-contained: it asks
' Globals.GetNewConnection for its own connection, builds one command, runs it, and closes and
' disposes that connection in a Finally block, so no connection or command is shared between
' calls. Inserts hand back the new row's key by calling Globals.LastIdentity on the same
' connection right after the insert. Updates and deletes locate the row by its numeric ID, and
' deletes run inside a transaction that is rolled back when the delete fails.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CitizenServ.Objects

Partial Public Class Provide_Data

    ''' <summary>
    ''' Overwrites the description and category of the Aitisi_Eidos row whose AEidosID matches
    ''' e.AEidosID. The row count from ExecuteNonQuery is ignored, so an ID that matches no row
    ''' finishes silently with nothing changed.
    ''' </summary>
    Public Shared Sub UpdateSqlAitisi_Eidos(ByVal e As Aitisi_Eidos)
        'Creates Connection to database and then executes update
        Dim cn As SqlConnection = Globals.GetNewConnection()
        ' No Open call is made on cn, so the command can only run if GetNewConnection returns a
        ' connection that is already open.
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "UPDATE Aitisi_Eidos SET AEidosDescr=@AEidosDescr, ACatID=@ACatID WHERE AEidosID=@AEidosID"
        Dim p As SqlParameter

        p = New SqlParameter("@AEidosDescr", System.Data.SqlDbType.NVarChar)
        ' Prefixing with "" turns a Nothing description into an empty string, so this column gets
        ' '' rather than NULL; any other value is converted to its string form.
        p.Value = "" & e.AEidosDescr
        cmd.Parameters.Add(p)
        p = New SqlParameter("@ACatID", System.Data.SqlDbType.Int)
        ' A missing category is sent as DBNull so the column is cleared; otherwise Convert.ToInt32
        ' coerces the value, e.g. the string "7" becomes 7 and the Double 7.5 becomes 8 by
        ' banker's rounding.
        If e.ACatID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.ACatID)
        End If
        cmd.Parameters.Add(p)
        ' The key is sent as Decimal and compared in the WHERE clause; SqlClient binds by
        ' parameter name, so each name here must match the placeholder in CommandText exactly.
        p = New SqlParameter("@AEidosID", System.Data.SqlDbType.Decimal)
        p.Value = e.AEidosID
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Database error occured
            Throw ex
        Finally
            ' Runs whether or not the update failed, so the connection is released on both paths;
            ' the caught exception is rethrown, not swallowed.
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one Aitisi_Eidos row by key inside a transaction. The key arrives as a string and is
    ''' only converted to Decimal when the command runs, so a non-numeric pID fails inside the Try,
    ''' which rolls back and rethrows. An ID with no matching row deletes nothing and still commits.
    ''' </summary>
    Public Shared Sub DeleteSqlAitisi_Eidos(ByVal pID As String)
        'Creates a new connection and sets it to a command
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        Dim p As SqlParameter
        Dim oTrans As SqlTransaction
        ' BeginTransaction needs an open connection, and it is called before the Try, so a failure
        ' here propagates straight to the caller.
        oTrans = cn.BeginTransaction()
        cmd.Transaction = oTrans
        ' Try deleting the record
        cmd.CommandText = "DELETE FROM Aitisi_Eidos WHERE AEidosID=@pID"
        p = New SqlParameter("@pID", System.Data.SqlDbType.Decimal)
        ' The string goes into a Decimal-typed parameter; for example "15" is sent as 15, while ""
        ' or "abc" throws when ExecuteNonQuery prepares the parameter.
        p.Value = pID
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
            ' Commit runs only after the delete succeeds; if it throws, control drops into the
            ' Catch and a rollback is attempted.
            oTrans.Commit()
        Catch ex As Exception
            ' Database error occured
            Try
                ' The rollback is wrapped in its own Try with an empty Catch so that a failed
                ' rollback cannot replace the original database error.
                oTrans.Rollback()
            Catch ex1 As Exception
            End Try
            ' The delete's original exception is passed on to the caller after the rollback
            ' attempt.
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
            ' The transaction is disposed after its connection has been closed; both objects were
            ' created in this method and are not used again.
            oTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts an Aitisi_Paralavi row and returns the key produced for it. The result is whatever
    ''' Globals.LastIdentity reports for cn. If the insert or the identity lookup throws, the
    ''' exception propagates and nothing is returned, so the initial -1 is always replaced before
    ''' Return is reached.
    ''' </summary>
    Public Shared Function AddSqlAitisi_Paralavi(ByVal e As Aitisi_Paralavi) As Long
        'Creates Connection to database and then executes insert
        Dim retVal As Long = -1
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "INSERT INTO Aitisi_Paralavi (AParalaviDescr, AParalaviCost) VALUES (@AParalaviDescr, @AParalaviCost)"
        Dim p As SqlParameter

        p = New SqlParameter("@AParalaviDescr", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.AParalaviDescr
        cmd.Parameters.Add(p)
        ' The cost is sent as NVarChar text, not as a number, so 12.5 travels as the string "12.5"
        ' and Nothing travels as an empty string.
        p = New SqlParameter("@AParalaviCost", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.AParalaviCost
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
            ' The identity is read from cn before Finally closes it; it must use the same
            ' connection that ran the INSERT to see the row just added.
            retVal = Globals.LastIdentity(cn)
        Catch ex As Exception
            ' Database error occured
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Replaces the description and cost of the Aitisi_Paralavi row with key e.AParalaviID, using
    ''' the same text conversions as the insert. A key that matches no row changes nothing and
    ''' raises no error.
    ''' </summary>
    Public Shared Sub UpdateSqlAitisi_Paralavi(ByVal e As Aitisi_Paralavi)
        'Creates Connection to database and then executes update
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "UPDATE Aitisi_Paralavi SET AParalaviDescr=@AParalaviDescr, AParalaviCost=@AParalaviCost WHERE AParalaviID=@AParalaviID"
        Dim p As SqlParameter

        p = New SqlParameter("@AParalaviDescr", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.AParalaviDescr
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AParalaviCost", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.AParalaviCost
        cmd.Parameters.Add(p)
        ' The key is the third parameter added but the last placeholder in the SQL; because
        ' SqlClient binds by name, the order of Add calls does not have to follow the text.
        p = New SqlParameter("@AParalaviID", System.Data.SqlDbType.Decimal)
        p.Value = e.AParalaviID
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Database error occured
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes an Aitisi_Paralavi row by key in a transaction, committing on success and rolling
    ''' back and rethrowing on failure, in the same way as DeleteSqlAitisi_Eidos.
    ''' </summary>
    Public Shared Sub DeleteSqlAitisi_Paralavi(ByVal pID As String)
        'Creates a new connection and sets it to a command
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        Dim p As SqlParameter
        Dim oTrans As SqlTransaction
        oTrans = cn.BeginTransaction()
        cmd.Transaction = oTrans
        ' Try deleting the record
        cmd.CommandText = "DELETE FROM Aitisi_Paralavi WHERE AParalaviID=@pID"
        p = New SqlParameter("@pID", System.Data.SqlDbType.Decimal)
        p.Value = pID
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
            oTrans.Commit()
        Catch ex As Exception
            ' Database error occured
            Try
                oTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
            oTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a WDept row and returns its new key from Globals.LastIdentity. Name and phone go in
    ''' as NVarChar and the description as Text, each turned into an empty string when Nothing. The
    ''' responsible person's ID is optional and is stored as NULL when absent.
    ''' </summary>
    Public Shared Function AddSqlWDept(ByVal e As WDept) As Long
        'Creates Connection to database and then executes insert
        Dim retVal As Long = -1
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "INSERT INTO WDept (WDeptName, WDeptDescr, WRespID, WDeptTel) VALUES (@WDeptName, @WDeptDescr, @WRespID, @WDeptTel)"
        Dim p As SqlParameter

        p = New SqlParameter("@WDeptName", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WDeptName
        cmd.Parameters.Add(p)
        ' WDeptDescr uses the Text type while the other string columns use NVarChar; the "" prefix
        ' still applies, so a Nothing description is stored as ''.
        p = New SqlParameter("@WDeptDescr", System.Data.SqlDbType.Text)
        p.Value = "" & e.WDeptDescr
        cmd.Parameters.Add(p)
        ' Nothing becomes DBNull, so a department can be saved with no responsible person; any
        ' other value must convert with Convert.ToInt32 or the call fails.
        p = New SqlParameter("@WRespID", System.Data.SqlDbType.Int)
        If e.WRespID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.WRespID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WDeptTel", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WDeptTel
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
            retVal = Globals.LastIdentity(cn)
        Catch ex As Exception
            ' Database error occured
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Rewrites all four editable WDept columns of the row with key e.WDeptID. Every column is
    ''' always overwritten, so a Nothing field on e clears the stored value to '' or NULL rather
    ''' than leaving it unchanged.
    ''' </summary>
    Public Shared Sub UpdateSqlWDept(ByVal e As WDept)
        'Creates Connection to database and then executes update
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "UPDATE WDept SET WDeptName=@WDeptName, WDeptDescr=@WDeptDescr, WRespID=@WRespID, WDeptTel=@WDeptTel WHERE WDeptID=@WDeptID"
        Dim p As SqlParameter

        p = New SqlParameter("@WDeptName", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WDeptName
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WDeptDescr", System.Data.SqlDbType.Text)
        p.Value = "" & e.WDeptDescr
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WRespID", System.Data.SqlDbType.Int)
        If e.WRespID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.WRespID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WDeptTel", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WDeptTel
        cmd.Parameters.Add(p)
        ' The WHERE key is taken from e.WDeptID; a value that matches no row updates nothing and
        ' is not reported.
        p = New SqlParameter("@WDeptID", System.Data.SqlDbType.Decimal)
        p.Value = e.WDeptID
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Database error occured
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a WDept row by key inside a transaction, following the same commit, rollback and
    ''' dispose sequence as the other delete methods.
    ''' </summary>
    Public Shared Sub DeleteSqlWDept(ByVal pID As String)
        'Creates a new connection and sets it to a command
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        Dim p As SqlParameter
        Dim oTrans As SqlTransaction
        oTrans = cn.BeginTransaction()
        cmd.Transaction = oTrans
        ' Try deleting the record
        cmd.CommandText = "DELETE FROM WDept WHERE WDeptID=@pID"
        p = New SqlParameter("@pID", System.Data.SqlDbType.Decimal)
        p.Value = pID
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
            oTrans.Commit()
        Catch ex As Exception
            ' Database error occured
            Try
                oTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
            oTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a WResponsible row and returns the new key from Globals.LastIdentity on the same
    ''' connection. Text fields become empty strings when Nothing, and the department link becomes
    ''' NULL when absent.
    ''' </summary>
    Public Shared Function AddSqlWResponsible(ByVal e As WResponsible) As Long
        'Creates Connection to database and then executes insert
        Dim retVal As Long = -1
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "INSERT INTO WResponsible (WRespName, WRespText, WRespTel, WDeptID, WRespEmail) VALUES (@WRespName, @WRespText, @WRespTel, @WDeptID, @WRespEmail)"
        Dim p As SqlParameter

        p = New SqlParameter("@WRespName", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WRespName
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WRespText", System.Data.SqlDbType.Text)
        p.Value = "" & e.WRespText
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WRespTel", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WRespTel
        cmd.Parameters.Add(p)
        ' WDeptID is optional: Nothing is written as NULL, otherwise Convert.ToInt32 coerces it,
        ' e.g. "3" becomes 3.
        p = New SqlParameter("@WDeptID", System.Data.SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.WDeptID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WRespEmail", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WRespEmail
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
            retVal = Globals.LastIdentity(cn)
        Catch ex As Exception
            ' Database error occured
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Rewrites every column of the WResponsible row with key e.WRespID. All fields are sent, so
    ''' the caller must supply the full record; a Nothing field replaces stored data with '' or
    ''' NULL.
    ''' </summary>
    Public Shared Sub UpdateSqlWResponsible(ByVal e As WResponsible)
        'Creates Connection to database and then executes update
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "UPDATE WResponsible SET WRespName=@WRespName, WRespText=@WRespText, WRespTel=@WRespTel, WDeptID=@WDeptID, WRespEmail=@WRespEmail WHERE WRespID=@WRespID"
        Dim p As SqlParameter

        p = New SqlParameter("@WRespName", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WRespName
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WRespText", System.Data.SqlDbType.Text)
        p.Value = "" & e.WRespText
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WRespTel", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WRespTel
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WDeptID", System.Data.SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.WDeptID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WRespEmail", System.Data.SqlDbType.NVarChar)
        p.Value = "" & e.WRespEmail
        cmd.Parameters.Add(p)
        ' The key parameter is typed Decimal while WDeptID above is Int; each parameter's type is
        ' fixed separately and is not shared with the other parameters.
        p = New SqlParameter("@WRespID", System.Data.SqlDbType.Decimal)
        p.Value = e.WRespID
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Database error occured
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a WResponsible row by key in a transaction, rolling back and rethrowing on any error
    ''' and releasing the connection and transaction afterward.
    ''' </summary>
    Public Shared Sub DeleteSqlWResponsible(ByVal pID As String)
        'Creates a new connection and sets it to a command
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        Dim p As SqlParameter
        Dim oTrans As SqlTransaction
        oTrans = cn.BeginTransaction()
        cmd.Transaction = oTrans
        ' Try deleting the record
        cmd.CommandText = "DELETE FROM WResponsible WHERE WRespID=@pID"
        p = New SqlParameter("@pID", System.Data.SqlDbType.Decimal)
        p.Value = pID
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
            oTrans.Commit()
        Catch ex As Exception
            ' Database error occured
            Try
                oTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
            oTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a full Aitisi row and returns its new key from Globals.LastIdentity. Every optional
    ''' numeric or date field on e becomes NULL when Nothing. The three free-text fields become ''
    ''' when Nothing.
    ''' </summary>
    Public Shared Function AddSqlAitisi(ByVal e As Aitisi) As Long
        'Creates Connection to database and then executes insert
        Dim retVal As Long = -1
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        ' The column list and VALUES list both contain 19 entries in the same order, and each
        ' placeholder needs a parameter of the same name in cmd.Parameters, or the statement fails
        ' at execution.
        cmd.CommandText = "INSERT INTO Aitisi (AParalaviID, AEidosID, AStatusID, WRespID, WUserID, AText, ADateIn, ADateReceived, AProjectEndDate, AActualEndDate, AProtok, AComment, ACommentInt, ReceiveSource_ID, AStartDate, F_ID, SF_ID, AA_Arxeiou, WDeptID) VALUES (@AParalaviID, @AEidosID, @AStatusID, @WRespID, @WUserID, @AText, @ADateIn, @ADateReceived, @AProjectEndDate, @AActualEndDate, @AProtok, @AComment, @ACommentInt, @ReceiveSource_ID, @AStartDate, @F_ID, @SF_ID, @AA_Arxeiou, @WDeptID)"
        Dim p As SqlParameter

        ' Each ID block follows one rule: Nothing becomes DBNull, and any other value becomes an
        ' Int32 through Convert.ToInt32, so a value that cannot convert throws while the
        ' parameters are being built.
        p = New SqlParameter("@AParalaviID", System.Data.SqlDbType.Int)
        If e.AParalaviID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.AParalaviID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AEidosID", System.Data.SqlDbType.Int)
        If e.AEidosID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.AEidosID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AStatusID", System.Data.SqlDbType.Int)
        If e.AStatusID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.AStatusID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WRespID", System.Data.SqlDbType.Int)
        If e.WRespID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.WRespID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WUserID", System.Data.SqlDbType.Int)
        If e.WUserID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.WUserID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AText", System.Data.SqlDbType.Text)
        p.Value = "" & e.AText
        cmd.Parameters.Add(p)
        ' The five date fields use the same pattern; Convert.ToDateTime passes DateTime values
        ' through unchanged and parses strings using the current culture, so "03/04/2024" may mean
        ' March or April depending on that culture.
        p = New SqlParameter("@ADateIn", System.Data.SqlDbType.DateTime)
        If e.ADateIn Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToDateTime(e.ADateIn)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@ADateReceived", System.Data.SqlDbType.DateTime)
        If e.ADateReceived Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToDateTime(e.ADateReceived)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AProjectEndDate", System.Data.SqlDbType.DateTime)
        If e.AProjectEndDate Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToDateTime(e.AProjectEndDate)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AActualEndDate", System.Data.SqlDbType.DateTime)
        If e.AActualEndDate Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToDateTime(e.AActualEndDate)
        End If
        cmd.Parameters.Add(p)
        ' AProtok is stored as an Int, so a value such as "0012" arrives as 12 and its leading
        ' zeros are lost.
        p = New SqlParameter("@AProtok", System.Data.SqlDbType.Int)
        If e.AProtok Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.AProtok)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AComment", System.Data.SqlDbType.Text)
        p.Value = "" & e.AComment
        cmd.Parameters.Add(p)
        p = New SqlParameter("@ACommentInt", System.Data.SqlDbType.Text)
        p.Value = "" & e.ACommentInt
        cmd.Parameters.Add(p)
        p = New SqlParameter("@ReceiveSource_ID", System.Data.SqlDbType.Int)
        If e.ReceiveSource_ID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.ReceiveSource_ID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AStartDate", System.Data.SqlDbType.DateTime)
        If e.AStartDate Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToDateTime(e.AStartDate)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@F_ID", System.Data.SqlDbType.Int)
        If e.F_ID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.F_ID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@SF_ID", System.Data.SqlDbType.Int)
        If e.SF_ID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.SF_ID)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@AA_Arxeiou", System.Data.SqlDbType.Int)
        If e.AA_Arxeiou Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.AA_Arxeiou)
        End If
        cmd.Parameters.Add(p)
        p = New SqlParameter("@WDeptID", System.Data.SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            p.Value = System.DBNull.Value
        Else
            p.Value = Convert.ToInt32(e.WDeptID)
        End If
        cmd.Parameters.Add(p)

        Try
            cmd.ExecuteNonQuery()
            ' The returned key is read on this connection after the insert and before Finally
            ' closes it.
            retVal = Globals.LastIdentity(cn)
        Catch ex As Exception
            ' Database error occured
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        ' The returned value is the key of the Aitisi row just inserted.
        Return retVal
    End Function

End Class
