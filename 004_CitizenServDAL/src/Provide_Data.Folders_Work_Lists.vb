' Inserts, updates and deletes rows in several lookup and hierarchy tables: Torlafen_Argies
' entries keyed by date, Folder and SubFolder, WorkType, WorkStatus, WorkSource, Aitisi_Categ and
' Aitisi_Eidos. Every routine gets its own connection from GetNewConnection, builds one
' parameterised command, runs it, and closes and disposes the connection in a Finally block, so no
' connection or command is shared between calls. Insert routines read the new key with
' LastIdentity on the same connection before closing it. Only the delete routines wrap their
' command in a transaction, committing on success and rolling back before rethrowing the original
' exception.
Imports System.Data.SqlClient
Imports CitizenServ.Globals
Imports CitizenServ.Objects

Partial Public Class Provide_Data

#Region "Torlafen_Argies"
    ''' <summary>
    ''' Updates the description of every Torlafen_Argies row whose Arg_Date equals e.Arg_Date. The
    ''' DateTime comparison includes the time part, so a value of 10:00 on a given day will not
    ''' match a row stored at midnight of that day.
    ''' </summary>
    Public Shared Sub UpdateSqlTorlafen_Argies(ByVal e As Torlafen_Argies)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        ' The command runs on this connection without calling Open, so GetNewConnection must hand
        ' back a connection that is already open, or ExecuteNonQuery throws.
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "UPDATE Torlafen_Argies SET Arg_Descr=@Arg_Descr WHERE Arg_Date=@Arg_Date"

        'Παράμετρος Arg_Descr 
        param = New SqlParameter("@Arg_Descr", SqlDbType.VarChar, 50)
        ' Concatenating with "" turns a Nothing description into an empty string, so these
        ' routines store an empty text rather than SQL NULL.
        param.Value = "" & e.Arg_Descr
        cmd.Parameters.Add(param)

        'Παράμετρος Arg_Date 
        param = New SqlParameter("@Arg_Date", SqlDbType.DateTime)
        param.Value = e.Arg_Date
        cmd.Parameters.Add(param)

        Try
            ' The affected-row count is discarded, so a date that matches no row leaves the table
            ' unchanged and raises no error.
            cmd.ExecuteNonQuery()
        Catch myException As Exception
            ' The exception is passed on to the caller. The Finally block still runs first, so the
            ' connection is released on both the success and the failure path.
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Removes every Torlafen_Argies row whose Arg_Date matches exactly, time part included. The
    ''' delete runs inside a transaction so that a failure leaves the table as it was.
    ''' </summary>
    Public Shared Sub DeleteSqlTorlafen_Argies(ByVal Arg_Date As Date)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        ' BeginTransaction also needs an open connection. The command must be enlisted through
        ' cmd.Transaction, or SqlClient refuses to run it on a connection with a pending local
        ' transaction.
        Dim myTrans As SqlTransaction = myConnection.BeginTransaction()
        cmd.Transaction = myTrans
        cmd.CommandText = "DELETE FROM Torlafen_Argies WHERE Arg_Date=@Arg_Date"

        'Παράμετρος Arg_Date 
        param = New SqlParameter("@Arg_Date", SqlDbType.DateTime)
        param.Value = Arg_Date
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            ' Commit runs only after ExecuteNonQuery returns without error, so a failed delete
            ' never reaches it.
            myTrans.Commit()
        Catch myException As Exception
            ' The rollback has its own empty handler, so an error during rollback, such as a
            ' transaction the server has already ended, does not replace the exception that is
            ' rethrown next.
            Try
                myTrans.Rollback()
            Catch
            End Try
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
            ' The transaction is disposed after the connection is closed. Closing the connection
            ' ends any uncommitted transaction on the server side.
            myTrans.Dispose()
        End Try

    End Sub
#End Region

#Region "Folder"
    ''' <summary>
    ''' Inserts a folder with its description and returns the key the database generated for it.
    ''' </summary>
    Public Shared Function AddSqlFolder(ByVal e As Folder) As Long

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        ' The -1 start value is overwritten on success, and every failure rethrows, so a failed
        ' insert never returns -1 to the caller.
        Dim Fld_ID As Long = -1
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "INSERT INTO Folder (F_Descr) VALUES (@F_Descr)"

        'Παράμετρος F_Descr 
        param = New SqlParameter("@F_Descr", SqlDbType.VarChar, 50)
        param.Value = "" & e.F_Descr
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            ' LastIdentity is given the same connection, still open, so it reads the identity
            ' created by the insert just executed. Running it after the Finally would be too late,
            ' because the connection is closed there.
            Fld_ID = LastIdentity(myConnection)
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

        Return Fld_ID

    End Function

    ''' <summary>
    ''' Changes the description of the folder whose F_ID equals e.F_ID. An unmatched id updates
    ''' nothing and raises no error.
    ''' </summary>
    Public Shared Sub UpdateSqlFolder(ByVal e As Folder)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "UPDATE Folder SET F_Descr=@F_Descr WHERE F_ID=@F_ID"

        'Παράμετρος F_Descr 
        param = New SqlParameter("@F_Descr", SqlDbType.VarChar, 50)
        param.Value = "" & e.F_Descr
        cmd.Parameters.Add(param)

        'Παράμετρος F_ID 
        param = New SqlParameter("@F_ID", SqlDbType.Decimal)
        param.Value = e.F_ID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The key arrives as a String and is bound to a Decimal parameter, so it is converted when the
    ''' command runs. For example, "15" becomes 15, while a non-numeric string fails in
    ''' ExecuteNonQuery and the transaction is rolled back.
    ''' </summary>
    Public Shared Sub DeleteSqlFolder(ByVal F_ID As String)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        Dim myTrans As SqlTransaction = myConnection.BeginTransaction()
        cmd.Transaction = myTrans
        cmd.CommandText = "DELETE FROM Folder WHERE F_ID=@F_ID"

        'Παράμετρος F_ID 
        param = New SqlParameter("@F_ID", SqlDbType.Decimal)
        param.Value = F_ID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            myTrans.Commit()
        Catch myException As Exception
            Try
                myTrans.Rollback()
            Catch
            End Try
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
            myTrans.Dispose()
        End Try

    End Sub
#End Region

#Region "SubFolder"
    ''' <summary>
    ''' Inserts a subfolder under the folder e.F_ID and returns the generated subfolder key.
    ''' </summary>
    Public Shared Function AddSqlSubFolder(ByVal e As SubFolder) As Long

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim SubFld_ID As Long = -1
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "INSERT INTO SubFolder (SF_Descr, F_ID) VALUES (@SF_Descr, @F_ID)"

        'Παράμετρος SF_Descr 
        param = New SqlParameter("@SF_Descr", SqlDbType.VarChar, 50)
        param.Value = "" & e.SF_Descr
        cmd.Parameters.Add(param)

        'Παράμετρος F_ID 
        param = New SqlParameter("@F_ID", SqlDbType.Decimal)
        ' A missing parent id is written as DBNull, so a subfolder can be stored with no folder
        ' unless the table forbids NULL there.
        If e.F_ID Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = e.F_ID
        End If
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            SubFld_ID = LastIdentity(myConnection)
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

        Return SubFld_ID

    End Function

    ''' <summary>
    ''' Rewrites both the description and the parent folder of subfolder e.SF_ID, so this update can
    ''' also move a subfolder to another folder or detach it.
    ''' </summary>
    Public Shared Sub UpdateSqlSubFolder(ByVal e As SubFolder)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "UPDATE SubFolder SET SF_Descr=@SF_Descr, F_ID=@F_ID WHERE SF_ID=@SF_ID"

        'Παράμετρος SF_Descr 
        param = New SqlParameter("@SF_Descr", SqlDbType.VarChar, 50)
        param.Value = "" & e.SF_Descr
        cmd.Parameters.Add(param)

        'Παράμετρος F_ID 
        param = New SqlParameter("@F_ID", SqlDbType.Decimal)
        If e.F_ID Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = e.F_ID
        End If
        cmd.Parameters.Add(param)

        'Παράμετρος SF_ID 
        param = New SqlParameter("@SF_ID", SqlDbType.Decimal)
        ' The key is concatenated into a string and converted back to a decimal when the command
        ' executes. For example, SF_ID 12 becomes "12" and then 12. A Nothing key becomes "",
        ' which does not convert to a decimal.
        param.Value = "" & e.SF_ID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Has two modes. A non-empty F_ID deletes every subfolder of that folder and ignores SF_ID;
    ''' otherwise only the single subfolder SF_ID is deleted. For example, ("7", "") removes
    ''' subfolder 7, and ("7", "3") removes all subfolders of folder 3.
    ''' </summary>
    Public Shared Sub DeleteSqlSubFolder(ByVal SF_ID As String, ByVal F_ID As String)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()
        Dim Sql As String

        cmd = New SqlCommand
        Dim myTrans As SqlTransaction = myConnection.BeginTransaction()
        cmd.Transaction = myTrans
        ' In Visual Basic, Nothing compares equal to "", so an F_ID of Nothing also selects the
        ' single-subfolder branch.
        If F_ID <> "" Then
            Sql = "DELETE FROM SubFolder WHERE F_ID=@F_ID"
            cmd.CommandText = Sql
            param = New SqlParameter("@F_ID", SqlDbType.Decimal)
            param.Value = F_ID
            cmd.Parameters.Add(param)
        Else
            Sql = "DELETE FROM SubFolder WHERE SF_ID=@SF_ID"
            cmd.CommandText = Sql
            param = New SqlParameter("@SF_ID", SqlDbType.Decimal)
            param.Value = SF_ID
            cmd.Parameters.Add(param)
        End If
        ' The connection is assigned after the transaction and the command text. This still works
        ' because everything is set before ExecuteNonQuery runs.
        cmd.Connection = myConnection

        Try
            cmd.ExecuteNonQuery()
            myTrans.Commit()
        Catch myException As Exception
            Try
                myTrans.Rollback()
            Catch
            End Try
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
            myTrans.Dispose()
        End Try

    End Sub
#End Region

#Region "WorkType"
    ''' <summary>
    ''' Inserts a work type with its name, department and day count, and returns the generated key.
    ''' </summary>
    Public Shared Function AddSqlWorkType(ByVal e As WorkType) As Long

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim WTp_ID As Long = -1
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        ' The parameter @pDescr fills the WTypeName column. The same parameter name is reused for
        ' the name or description column in other tables of this class.
        cmd.CommandText = "INSERT INTO WorkType (WTypeName, WDeptID, WDaysToComplete) VALUES (@pDescr, @WDeptID, @WDaysToComplete)"

        'Παράμετρος WTypeName 
        param = New SqlParameter("@pDescr", SqlDbType.NVarChar)
        param.Value = "" & e.WTypeName
        cmd.Parameters.Add(param)

        'Παράμετρος WDeptID 
        param = New SqlParameter("@WDeptID", SqlDbType.Int)
        ' Department and day count are optional. Nothing becomes SQL NULL, and any other value
        ' must be convertible to a 32-bit integer.
        If e.WDeptID Is Nothing Then
            param.Value = DBNull.Value
        Else
            ' Convert.ToInt32 accepts numeric values and numeric strings, so "14" is stored as 14.
            ' A value it cannot convert throws here, before the command runs.
            param.Value = Convert.ToInt32(e.WDeptID)
        End If
        cmd.Parameters.Add(param)

        'Παράμετρος WDaysToComplete 
        param = New SqlParameter("@WDaysToComplete", SqlDbType.Int)
        If e.WDaysToComplete Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = Convert.ToInt32(e.WDaysToComplete)
        End If
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            WTp_ID = LastIdentity(myConnection)
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

        Return WTp_ID

    End Function

    ''' <summary>
    ''' Overwrites name, department and day count of the work type with key e.WTypeID. Optional
    ''' values that are Nothing clear the column to NULL.
    ''' </summary>
    Public Shared Sub UpdateSqlWorkType(ByVal e As WorkType)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "UPDATE WorkType SET WTypeName=@pDescr, WDeptID=@WDeptID, WDaysToComplete=@WDaysToComplete WHERE WTypeID=@pID"


        'Παράμετρος WTypeName 
        param = New SqlParameter("@pDescr", SqlDbType.NVarChar)
        param.Value = "" & e.WTypeName
        cmd.Parameters.Add(param)

        'Παράμετρος WDeptID 
        param = New SqlParameter("@WDeptID", SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = Convert.ToInt32(e.WDeptID)
        End If
        cmd.Parameters.Add(param)

        'Παράμετρος WDaysToComplete 
        param = New SqlParameter("@WDaysToComplete", SqlDbType.Int)
        If e.WDaysToComplete Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = Convert.ToInt32(e.WDaysToComplete)
        End If
        cmd.Parameters.Add(param)

        'Παράμετρος WTypeID 
        param = New SqlParameter("@pID", SqlDbType.Int)
        ' The key of this update is bound as Int, unlike the Decimal keys used elsewhere, so
        ' e.WTypeID must fit a 32-bit integer.
        param.Value = e.WTypeID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes one work type by its key, passed as a string and converted to decimal when the
    ''' command executes, inside a transaction.
    ''' </summary>
    Public Shared Sub DeleteSqlWorkType(ByVal pID As String)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        Dim myTrans As SqlTransaction = myConnection.BeginTransaction()
        cmd.Transaction = myTrans
        cmd.CommandText = "DELETE FROM WorkType WHERE WTypeID=@pID"

        'Παράμετρος WTypeID 
        param = New SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = pID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            myTrans.Commit()
        Catch myException As Exception
            Try
                myTrans.Rollback()
            Catch
            End Try
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
            myTrans.Dispose()
        End Try

    End Sub
#End Region

#Region "WorkStatus"
    ''' <summary>
    ''' WorkStatus is stored through the general two-field object Table_TwoFields. T_Descr supplies
    ''' the name and T_ID the key, and WorkSource uses the same object shape.
    ''' </summary>
    Public Shared Function AddSqlWorkStatus(ByVal e As Table_TwoFields) As Long

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim Wst_ID As Long = -1
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "INSERT INTO WorkStatus (WStatusName) VALUES (@pDescr)"

        'Παράμετρος WStatusName 
        param = New SqlParameter("@pDescr", SqlDbType.NVarChar)
        ' A Nothing T_Descr is stored as an empty string, as in the other routines.
        param.Value = "" & e.T_Descr
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            Wst_ID = LastIdentity(myConnection)
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

        Return Wst_ID

    End Function

    ''' <summary>
    ''' Renames the status whose WStatusID equals e.T_ID. A missing key changes nothing and raises
    ''' no error.
    ''' </summary>
    Public Shared Sub UpdateSqlWorkStatus(ByVal e As Table_TwoFields)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "UPDATE WorkStatus SET WStatusName=@pDescr WHERE WStatusID=@pID"

        'Παράμετρος WStatusName 
        param = New SqlParameter("@pDescr", SqlDbType.NVarChar)
        param.Value = "" & e.T_Descr
        cmd.Parameters.Add(param)

        'Παράμετρος WStatusID 
        param = New SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = e.T_ID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Deletes one status by key inside a transaction, following the same commit, rollback and
    ''' rethrow sequence as the other deletes.
    ''' </summary>
    Public Shared Sub DeleteSqlWorkStatus(ByVal pID As String)
        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        Dim myTrans As SqlTransaction = myConnection.BeginTransaction()
        cmd.Transaction = myTrans
        cmd.CommandText = "DELETE FROM WorkStatus WHERE WStatusID=@pID"

        'Παράμετρος WStatusID 
        param = New SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = pID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            myTrans.Commit()
        Catch myException As Exception
            Try
                myTrans.Rollback()
            Catch
            End Try
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
            myTrans.Dispose()
        End Try

    End Sub
#End Region

#Region "WorkSource"
    ''' <summary>
    ''' Inserts a work source name from e.T_Descr and returns the new WSourceID through
    ''' LastIdentity. Any T_ID already set on e is ignored.
    ''' </summary>
    Public Shared Function AddSqlWorkSource(ByVal e As Table_TwoFields) As Long

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim WSc_ID As Long = -1
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "INSERT INTO WorkSource (WSourceName) VALUES (@pDescr)"

        'Παράμετρος WSourceName 
        param = New SqlParameter("@pDescr", SqlDbType.NVarChar)
        param.Value = "" & e.T_Descr
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            WSc_ID = LastIdentity(myConnection)
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

        Return WSc_ID

    End Function

    ''' <summary>
    ''' Renames the work source whose WSourceID equals e.T_ID.
    ''' </summary>
    Public Shared Sub UpdateSqlWorkSource(ByVal e As Table_TwoFields)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "UPDATE WorkSource SET WSourceName=@pDescr WHERE WSourceID=@pID"

        'Παράμετρος WSourceName 
        param = New SqlParameter("@pDescr", SqlDbType.NVarChar)
        param.Value = "" & e.T_Descr
        cmd.Parameters.Add(param)

        'Παράμετρος WSourceID 
        param = New SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = e.T_ID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Deletes one work source by its string key inside a transaction. A non-numeric key fails at
    ''' execution and is rolled back.
    ''' </summary>
    Public Shared Sub DeleteSqlWorkSource(ByVal pID As String)
        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        Dim myTrans As SqlTransaction = myConnection.BeginTransaction()
        cmd.Transaction = myTrans
        cmd.CommandText = "DELETE FROM WorkSource WHERE WSourceID=@pID"

        'Παράμετρος WSourceID 
        param = New SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = pID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            myTrans.Commit()
        Catch myException As Exception
            Try
                myTrans.Rollback()
            Catch
            End Try
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
            myTrans.Dispose()
        End Try

    End Sub
#End Region

#Region "Aitisi_Categ"
    ''' <summary>
    ''' Inserts an Aitisi_Categ row with description, department and day count, and returns its
    ''' generated key. Its shape mirrors AddSqlWorkType.
    ''' </summary>
    Public Shared Function AddSqlAitisi_Categ(ByVal e As Aitisi_Categ) As Long

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim aitCat_ID As Long = -1
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "INSERT INTO Aitisi_Categ (ACatDescr, WDeptID, ADaysToComplete) VALUES (@pDescr, @WDeptID, @ADaysToComplete)"

        'Παράμετρος ACatDescr 
        param = New SqlParameter("@pDescr", SqlDbType.NVarChar)
        param.Value = "" & e.ACatDescr
        cmd.Parameters.Add(param)

        'Παράμετρος WDeptID 
        param = New SqlParameter("@WDeptID", SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = Convert.ToInt32(e.WDeptID)
        End If
        cmd.Parameters.Add(param)

        'Παράμετρος ADaysToComplete 
        param = New SqlParameter("@ADaysToComplete", SqlDbType.Int)
        ' A day count of Nothing becomes NULL. Any other value goes through Convert.ToInt32 and
        ' throws before execution if it cannot be converted.
        If e.ADaysToComplete Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = Convert.ToInt32(e.ADaysToComplete)
        End If
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            aitCat_ID = LastIdentity(myConnection)
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

        Return aitCat_ID

    End Function

    ''' <summary>
    ''' Overwrites description, department and day count of the Aitisi_Categ row with key e.ACatID.
    ''' </summary>
    Public Shared Sub UpdateSqlAitisi_Categ(ByVal e As Aitisi_Categ)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "UPDATE Aitisi_Categ SET ACatDescr=@pDescr, WDeptID=@WDeptID, ADaysToComplete=@ADaysToComplete WHERE ACatID=@pID"


        'Παράμετρος ACatDescr 
        param = New SqlParameter("@pDescr", SqlDbType.NVarChar)
        param.Value = "" & e.ACatDescr
        cmd.Parameters.Add(param)

        'Παράμετρος WDeptID 
        param = New SqlParameter("@WDeptID", SqlDbType.Int)
        If e.WDeptID Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = Convert.ToInt32(e.WDeptID)
        End If
        cmd.Parameters.Add(param)

        'Παράμετρος ADaysToComplete 
        param = New SqlParameter("@ADaysToComplete", SqlDbType.Int)
        If e.ADaysToComplete Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = Convert.ToInt32(e.ADaysToComplete)
        End If
        cmd.Parameters.Add(param)

        'Παράμετρος ACatID 
        param = New SqlParameter("@pID", SqlDbType.Decimal)
        ' The key is bound as Decimal, so e.ACatID is converted when the command runs.
        param.Value = e.ACatID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes one Aitisi_Categ row by its string key inside a transaction.
    ''' </summary>
    Public Shared Sub DeleteSqlAitisi_Categ(ByVal pID As String)

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        Dim myTrans As SqlTransaction = myConnection.BeginTransaction()
        cmd.Transaction = myTrans
        cmd.CommandText = "DELETE FROM Aitisi_Categ WHERE ACatID=@pID"

        'Παράμετρος pID 
        param = New SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = pID
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            myTrans.Commit()
        Catch myException As Exception
            Try
                myTrans.Rollback()
            Catch
            End Try
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
            myTrans.Dispose()
        End Try

    End Sub
#End Region

#Region "Aitisi_Eidos"
    ''' <summary>
    ''' Inserts an Aitisi_Eidos row linked to an Aitisi_Categ row through ACatID, and returns the
    ''' generated key.
    ''' </summary>
    Public Shared Function AddSqlAitisi_Eidos(ByVal e As Aitisi_Eidos) As Long

        Dim cmd As SqlCommand
        Dim param As SqlParameter
        Dim aitEid_ID As Long = -1
        Dim myConnection As SqlConnection = GetNewConnection()

        cmd = New SqlCommand
        cmd.Connection = myConnection
        cmd.CommandText = "INSERT INTO Aitisi_Eidos (AEidosDescr, ACatID) VALUES (@AEidosDescr, @ACatID)"

        'Παράμετρος AEidosDescr 
        param = New SqlParameter("@AEidosDescr", SqlDbType.NVarChar)
        param.Value = "" & e.AEidosDescr
        cmd.Parameters.Add(param)

        'Παράμετρος ACatID 
        param = New SqlParameter("@ACatID", SqlDbType.Int)
        ' An ACatID of Nothing stores the row with no category. Otherwise the value is converted
        ' to Int32, so "3" links the row to category 3.
        If e.ACatID Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = Convert.ToInt32(e.ACatID)
        End If
        cmd.Parameters.Add(param)

        Try
            cmd.ExecuteNonQuery()
            aitEid_ID = LastIdentity(myConnection)
        Catch myException As Exception
            Throw myException
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try

        ' Returns the key that LastIdentity read on the insert's connection. Any failure has
        ' already been rethrown, so this line runs only after the insert succeeds.
        Return aitEid_ID

    End Function

#End Region
End Class
