Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports CitizenServ.Objects


Partial Public Class Provide_Data

#Region "Ota"

    ''' <summary>
    ''' Inserts one Ota row from the object's fields and returns whatever LastIdentity reads back on
    ''' the same connection. Each call opens and disposes its own connection, so it cannot take part
    ''' in a caller's transaction.
    ''' </summary>
    Public Shared Function AddSqlOta(ByVal e As Ota) As Long
        ' This value is overwritten on success. Any failure is rethrown before the Return is
        ' reached, so a failed insert gives the caller an exception rather than -1.
        Dim result As Long = -1
        ' ExecuteNonQuery needs an open connection, so this relies on GetNewConnection handing
        ' back one that is already opened.
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        ' Every value is bound through a named parameter. SqlClient matches parameters to the SQL
        ' by name, so the order they are added in need not follow the column list.
        cmd.CommandText = "INSERT INTO Ota( IsDimos , OtaDescr , NomosID , NomarxID , OtaPopul , IsSpecialLix , Kod_Eklog ) VALUES (@IsDimos ,@OtaDescr ,@NomosID ,@NomarxID ,@OtaPopul ,@IsSpecialLix ,@Kod_Eklog )"

        Dim parIsDimos As New SqlParameter("@IsDimos", SqlDbType.Bit)
        ' The Boolean becomes 1 or 0 for the Bit column. IIf evaluates both branches, which is
        ' harmless here because both are constants.
        parIsDimos.Value = IIf(e.IsDimos, 1, 0)
        cmd.Parameters.Add(parIsDimos)

        Dim parOtaDescr As New SqlParameter("@OtaDescr", SqlDbType.NVarChar, 50)
        ' Concatenating with an empty string turns a Nothing description into "", so this column
        ' receives an empty string rather than NULL. With the declared size of 50, SqlParameter
        ' sends at most 50 characters.
        parOtaDescr.Value = "" & e.OtaDescr
        cmd.Parameters.Add(parOtaDescr)

        Dim parNomosID As New SqlParameter("@NomosID", SqlDbType.Decimal)
        ' SqlClient treats a parameter whose Value is Nothing as not supplied and the command
        ' fails, so a missing number is sent explicitly as DBNull to store NULL. The same pattern
        ' repeats for each optional numeric or date field in this class.
        If e.NomosID Is Nothing Then
            parNomosID.Value = DBNull.Value
        Else
            parNomosID.Value = e.NomosID
        End If
        cmd.Parameters.Add(parNomosID)

        Dim parNomarxID As New SqlParameter("@NomarxID", SqlDbType.Decimal)
        If e.NomarxID Is Nothing Then
            parNomarxID.Value = DBNull.Value
        Else
            parNomarxID.Value = e.NomarxID
        End If
        cmd.Parameters.Add(parNomarxID)

        Dim parOtaPopul As New SqlParameter("@OtaPopul", SqlDbType.Decimal)
        If e.OtaPopul Is Nothing Then
            parOtaPopul.Value = DBNull.Value
        Else
            parOtaPopul.Value = e.OtaPopul
        End If
        cmd.Parameters.Add(parOtaPopul)

        Dim parIsSpecialLix As New SqlParameter("@IsSpecialLix", SqlDbType.Bit)
        parIsSpecialLix.Value = IIf(e.IsSpecialLix, 1, 0)
        cmd.Parameters.Add(parIsSpecialLix)

        Dim parKod_Eklog As New SqlParameter("@Kod_Eklog", SqlDbType.NVarChar, 4)
        ' The size of 4 caps what is sent for this code, and longer text is cut rather than
        ' rejected. A Nothing value is stored as an empty string.
        parKod_Eklog.Value = "" & e.Kod_Eklog
        cmd.Parameters.Add(parKod_Eklog)

        Try
            cmd.ExecuteNonQuery()
            ' LastIdentity runs before the Finally block closes the connection, because it reads
            ' from this same connection and needs it still open.
            result = LastIdentity(cn)
        Catch ex As Exception
            Throw ex
        Finally
            ' This runs on success and on failure alike, so the connection opened at the top is
            ' always released here.
            cn.Close()
            cn.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Overwrites all seven editable columns of the row whose OtaID matches. Fields left empty on
    ''' the object are written as "" or NULL, not kept. The affected-row count is discarded, so an
    ''' OtaID that matches no row finishes without error.
    ''' </summary>
    Public Shared Sub UpdateSqlOta(ByVal e As Ota)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = "UPDATE Ota SET IsDimos=@IsDimos, OtaDescr=@OtaDescr, NomosID=@NomosID, NomarxID=@NomarxID, OtaPopul=@OtaPopul, IsSpecialLix=@IsSpecialLix, Kod_Eklog=@Kod_Eklog WHERE  OtaID=@OtaID"

        ' OtaID is the lookup key for the WHERE clause and, unlike the optional fields, is bound
        ' without a Nothing check.
        Dim parOtaID As New SqlParameter("@OtaID", SqlDbType.Decimal)
        parOtaID.Value = e.OtaID
        cmd.Parameters.Add(parOtaID)

        Dim parIsDimos As New SqlParameter("@IsDimos", SqlDbType.Bit)
        parIsDimos.Value = IIf(e.IsDimos, 1, 0)
        cmd.Parameters.Add(parIsDimos)

        Dim parOtaDescr As New SqlParameter("@OtaDescr", SqlDbType.NVarChar, 50)
        parOtaDescr.Value = "" & e.OtaDescr
        cmd.Parameters.Add(parOtaDescr)

        Dim parNomosID As New SqlParameter("@NomosID", SqlDbType.Decimal)
        If e.NomosID Is Nothing Then
            parNomosID.Value = DBNull.Value
        Else
            parNomosID.Value = e.NomosID
        End If
        cmd.Parameters.Add(parNomosID)

        Dim parNomarxID As New SqlParameter("@NomarxID", SqlDbType.Decimal)
        If e.NomarxID Is Nothing Then
            parNomarxID.Value = DBNull.Value
        Else
            parNomarxID.Value = e.NomarxID
        End If
        cmd.Parameters.Add(parNomarxID)

        Dim parOtaPopul As New SqlParameter("@OtaPopul", SqlDbType.Decimal)
        If e.OtaPopul Is Nothing Then
            parOtaPopul.Value = DBNull.Value
        Else
            parOtaPopul.Value = e.OtaPopul
        End If
        cmd.Parameters.Add(parOtaPopul)

        Dim parIsSpecialLix As New SqlParameter("@IsSpecialLix", SqlDbType.Bit)
        parIsSpecialLix.Value = IIf(e.IsSpecialLix, 1, 0)
        cmd.Parameters.Add(parIsSpecialLix)

        Dim parKod_Eklog As New SqlParameter("@Kod_Eklog", SqlDbType.NVarChar, 4)
        parKod_Eklog.Value = "" & e.Kod_Eklog
        cmd.Parameters.Add(parKod_Eklog)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The ID arrives as text and is bound to a Decimal parameter, so it must be numeric text such
    ''' as "15". Non-numeric text makes ExecuteNonQuery throw, and the exception is rethrown after
    ''' the connection is closed. A key with no matching row simply deletes nothing.
    ''' </summary>
    Public Shared Sub DeleteSqlOta(ByVal OtaID As String)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = " DELETE FROM Ota WHERE OtaID=@OtaID"
        Dim parOtaID As New SqlParameter("@OtaID", SqlDbType.Decimal)
        parOtaID.Value = OtaID
        cmd.Parameters.Add(parOtaID)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

#End Region

#Region "DD"

    ''' <summary>
    ''' Same shape as AddSqlOta, applied to the DD table. The parent OtaID may be stored as NULL,
    ''' the returned value comes from LastIdentity on this connection, and the connection is closed
    ''' before returning.
    ''' </summary>
    Public Shared Function AddSqlDD(ByVal e As DD) As Long
        Dim result As Long = -1
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = "INSERT INTO DD( OtaID , DDDescr , DDXaraktir , DDPopul , DDIsEdra , DDIsDimos ) VALUES (@OtaID ,@DDDescr ,@DDXaraktir ,@DDPopul ,@DDIsEdra ,@DDIsDimos )"

        Dim parOtaID As New SqlParameter("@OtaID", SqlDbType.Decimal)
        If e.OtaID Is Nothing Then
            parOtaID.Value = DBNull.Value
        Else
            parOtaID.Value = e.OtaID
        End If
        cmd.Parameters.Add(parOtaID)

        Dim parDDDescr As New SqlParameter("@DDDescr", SqlDbType.NVarChar, 50)
        parDDDescr.Value = "" & e.DDDescr
        cmd.Parameters.Add(parDDDescr)

        ' The declared size of 6 limits what is sent for this code, so longer text is cut to its
        ' first 6 characters when it reaches the database.
        Dim parDDXaraktir As New SqlParameter("@DDXaraktir", SqlDbType.NVarChar, 6)
        parDDXaraktir.Value = "" & e.DDXaraktir
        cmd.Parameters.Add(parDDXaraktir)

        Dim parDDPopul As New SqlParameter("@DDPopul", SqlDbType.Decimal)
        If e.DDPopul Is Nothing Then
            parDDPopul.Value = DBNull.Value
        Else
            parDDPopul.Value = e.DDPopul
        End If
        cmd.Parameters.Add(parDDPopul)

        Dim parDDIsEdra As New SqlParameter("@DDIsEdra", SqlDbType.Bit)
        parDDIsEdra.Value = IIf(e.DDIsEdra, 1, 0)
        cmd.Parameters.Add(parDDIsEdra)

        Dim parDDIsDimos As New SqlParameter("@DDIsDimos", SqlDbType.Bit)
        parDDIsDimos.Value = IIf(e.DDIsDimos, 1, 0)
        cmd.Parameters.Add(parDDIsDimos)

        Try
            cmd.ExecuteNonQuery()
            result = LastIdentity(cn)
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Replaces every DD column except the key. This includes moving the row to another OtaID, or
    ''' clearing it to NULL when e.OtaID is Nothing.
    ''' </summary>
    Public Shared Sub UpdateSqlDD(ByVal e As DD)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = "UPDATE DD SET  OtaID=@OtaID, DDDescr=@DDDescr, DDXaraktir=@DDXaraktir, DDPopul=@DDPopul, DDIsEdra=@DDIsEdra, DDIsDimos=@DDIsDimos WHERE  DDID=@DDID"

        ' The key is used only in the WHERE clause, so this method cannot change a row's DDID.
        Dim parDDID As New SqlParameter("@DDID", SqlDbType.Decimal)
        parDDID.Value = e.DDID
        cmd.Parameters.Add(parDDID)

        Dim parOtaID As New SqlParameter("@OtaID", SqlDbType.Decimal)
        If e.OtaID Is Nothing Then
            parOtaID.Value = DBNull.Value
        Else
            parOtaID.Value = e.OtaID
        End If
        cmd.Parameters.Add(parOtaID)

        Dim parDDDescr As New SqlParameter("@DDDescr", SqlDbType.NVarChar, 50)
        parDDDescr.Value = "" & e.DDDescr
        cmd.Parameters.Add(parDDDescr)

        Dim parDDXaraktir As New SqlParameter("@DDXaraktir", SqlDbType.NVarChar, 6)
        parDDXaraktir.Value = "" & e.DDXaraktir
        cmd.Parameters.Add(parDDXaraktir)

        Dim parDDPopul As New SqlParameter("@DDPopul", SqlDbType.Decimal)
        If e.DDPopul Is Nothing Then
            parDDPopul.Value = DBNull.Value
        Else
            parDDPopul.Value = e.DDPopul
        End If
        cmd.Parameters.Add(parDDPopul)

        Dim parDDIsEdra As New SqlParameter("@DDIsEdra", SqlDbType.Bit)
        parDDIsEdra.Value = IIf(e.DDIsEdra, 1, 0)
        cmd.Parameters.Add(parDDIsEdra)

        Dim parDDIsDimos As New SqlParameter("@DDIsDimos", SqlDbType.Bit)
        parDDIsDimos.Value = IIf(e.DDIsDimos, 1, 0)
        cmd.Parameters.Add(parDDIsDimos)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes by a key given as numeric text, with the same behaviour as DeleteSqlOta. Non-numeric
    ''' text fails at execution time, and an unmatched key removes nothing.
    ''' </summary>
    Public Shared Sub DeleteSqlDD(ByVal DDID As String)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = " DELETE FROM DD WHERE DDID=@DDID"
        Dim parDDID As New SqlParameter("@DDID", SqlDbType.Decimal)
        parDDID.Value = DDID
        cmd.Parameters.Add(parDDID)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

#End Region

#Region "Action"

    ''' <summary>
    ''' Unlike the Ota, DD and AppUser inserts, the caller supplies ActionID in the INSERT itself,
    ''' so no identity is read back. The returned value is e.ActionID, echoed only after the insert
    ''' succeeds.
    ''' </summary>
    Public Shared Function AddSqlAction(ByVal e As CitizenServ.Objects.Action) As Long
        Dim result As Long = -1
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = "INSERT INTO Torlafen_Action (ActionID, ActionDescr , AppID , ActionDateIn) VALUES (@ActionID, @ActionDescr ,@AppID ,@ActionDateIn )"

        Dim parActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        ' ActionID and AppID are bound without a Nothing check, so they are always sent as values.
        ' Only the date field can become NULL.
        parActionID.Value = e.ActionID
        cmd.Parameters.Add(parActionID)

        Dim parActionDescr As New SqlParameter("@ActionDescr", SqlDbType.NVarChar, 250)
        parActionDescr.Value = "" & e.ActionDescr
        cmd.Parameters.Add(parActionDescr)

        Dim parAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        parAppID.Value = e.AppID
        cmd.Parameters.Add(parAppID)

        Dim parActionDateIn As New SqlParameter("@ActionDateIn", SqlDbType.DateTime)
        ' A missing date is sent as DBNull so that the column stores NULL instead of the command
        ' failing for an unsupplied parameter.
        If e.ActionDateIn Is Nothing Then
            parActionDateIn.Value = DBNull.Value
        Else
            parActionDateIn.Value = e.ActionDateIn
        End If
        cmd.Parameters.Add(parActionDateIn)

        Try
            cmd.ExecuteNonQuery()
            result = e.ActionID
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Rewrites the description, AppID and date of the action whose ActionID matches. ActionID
    ''' itself cannot change here because it serves only to find the row.
    ''' </summary>
    Public Shared Sub UpdateSqlAction(ByVal e As CitizenServ.Objects.Action)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = "UPDATE Torlafen_Action SET  ActionDescr=@ActionDescr, AppID=@AppID, ActionDateIn=@ActionDateIn WHERE  ActionID=@ActionID"

        Dim parActionDescr As New SqlParameter("@ActionDescr", SqlDbType.NVarChar, 250)
        parActionDescr.Value = "" & e.ActionDescr
        cmd.Parameters.Add(parActionDescr)

        Dim parAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        parAppID.Value = e.AppID
        cmd.Parameters.Add(parAppID)

        Dim parActionDateIn As New SqlParameter("@ActionDateIn", SqlDbType.DateTime)
        If e.ActionDateIn Is Nothing Then
            parActionDateIn.Value = DBNull.Value
        Else
            parActionDateIn.Value = e.ActionDateIn
        End If
        cmd.Parameters.Add(parActionDateIn)

        ' The key is added last even though the SQL uses it in the WHERE clause. Binding is by
        ' name, so its position in the collection does not matter.
        Dim parActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        parActionID.Value = e.ActionID
        cmd.Parameters.Add(parActionID)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Can run alone or inside a caller's unit of work. Without pCN, it opens and closes its own
    ''' connection. With pCN, it runs on that connection and leaves it open, because the caller owns
    ''' the connection's lifetime.
    ''' </summary>
    Public Shared Sub DeleteSqlAction(ByVal ActionID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)
        Dim cn As SqlConnection
        If pCN Is Nothing Then
            cn = GetNewConnection()
        Else
            cn = pCN
        End If
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        ' When a transaction has been begun on pCN, SqlClient refuses to run a command on that
        ' connection unless the command carries that transaction. So callers must pass pTrans
        ' together with pCN in that case.
        If Not pTrans Is Nothing Then
            cmd.Transaction = pTrans
        End If

        cmd.CommandText = " DELETE FROM Torlafen_Action WHERE ActionID=@ActionID"
        Dim parActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        parActionID.Value = ActionID
        cmd.Parameters.Add(parActionID)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing a borrowed connection would roll back the caller's pending transaction. For
            ' that reason, cleanup happens only for a connection this method created itself.
            If pCN Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try

    End Sub

#End Region

#Region "Application"
    ''' <summary>
    ''' Runs three deletes on one connection under one transaction, so either all of them are
    ''' committed together or none are. DeleteSqlApplication, shown below, runs last, after the two
    ''' helper calls.
    ''' </summary>
    Public Shared Sub DeleteSqlApplicationTrans(ByVal AppID As Long)
        Dim cn As SqlConnection
        Dim trans As SqlTransaction
        cn = GetNewConnection()
        ' BeginTransaction also needs an open connection, which again relies on GetNewConnection
        ' returning one already opened.
        trans = cn.BeginTransaction()

        Try
            ' The helpers take the ID as text, so the Long is converted with CStr (for example 42
            ' becomes "42"). Each helper then binds it back as a Decimal.
            DeleteSqlUserRoleForApplication(CStr(AppID), cn, trans)
            DeleteSqlRoleForApplication(CStr(AppID), cn, trans)
            DeleteSqlApplication(CStr(AppID), cn, trans)

            ' Commit is reached only when all three calls return without throwing.
            trans.Commit()

        Catch ex As Exception
            ' Any failure undoes whichever deletes had already run before the exception is
            ' rethrown. As a result, a partial removal is never committed.
            trans.Rollback()
            Throw ex
        Finally
            ' The connection is closed only after Commit or Rollback has finished, because each
            ' needs the connection still open.
            cn.Close()
            cn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Like AddSqlAction, the key comes from the caller and is echoed back after a successful
    ''' insert rather than generated by the database.
    ''' </summary>
    Public Shared Function AddSqlApplication(ByVal e As Application) As Long
        Dim result As Long = -1
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = "INSERT INTO Torlafen_App (AppID , AppName , AppText , AppVer , AppDate , IsActive ) VALUES (@AppID ,@AppName ,@AppText ,@AppVer ,@AppDate ,@IsActive )"

        Dim parAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        parAppID.Value = e.AppID
        cmd.Parameters.Add(parAppID)

        Dim parAppName As New SqlParameter("@AppName", SqlDbType.NVarChar, 50)
        parAppName.Value = "" & e.AppName
        cmd.Parameters.Add(parAppName)

        ' AppText is declared with size 10000, so longer text is cut to that length when sent. A
        ' Nothing value is stored as an empty string.
        Dim parAppText As New SqlParameter("@AppText", SqlDbType.NVarChar, 10000)
        parAppText.Value = "" & e.AppText
        cmd.Parameters.Add(parAppText)

        Dim parAppVer As New SqlParameter("@AppVer", SqlDbType.NVarChar, 20)
        parAppVer.Value = "" & e.AppVer
        cmd.Parameters.Add(parAppVer)

        Dim parAppDate As New SqlParameter("@AppDate", SqlDbType.DateTime)
        If e.AppDate Is Nothing Then
            parAppDate.Value = DBNull.Value
        Else
            parAppDate.Value = e.AppDate
        End If
        cmd.Parameters.Add(parAppDate)

        Dim parIsActive As New SqlParameter("@IsActive", SqlDbType.Bit)
        ' The active flag is written as 1 or 0 for the Bit column.
        parIsActive.Value = IIf(e.IsActive, 1, 0)
        cmd.Parameters.Add(parIsActive)

        Try
            cmd.ExecuteNonQuery()
            result = e.AppID
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Rewrites the name, text, version, date and active flag of the application whose AppID
    ''' matches. AppID itself serves only as the lookup key.
    ''' </summary>
    Public Shared Sub UpdateSqlApplication(ByVal e As Application)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = "UPDATE Torlafen_App SET  AppName=@AppName, AppText=@AppText, AppVer=@AppVer, AppDate=@AppDate, IsActive=@IsActive WHERE  AppID=@AppID"

        Dim parAppName As New SqlParameter("@AppName", SqlDbType.NVarChar, 50)
        parAppName.Value = "" & e.AppName
        cmd.Parameters.Add(parAppName)

        Dim parAppText As New SqlParameter("@AppText", SqlDbType.NVarChar, 10000)
        parAppText.Value = "" & e.AppText
        cmd.Parameters.Add(parAppText)

        Dim parAppVer As New SqlParameter("@AppVer", SqlDbType.NVarChar, 20)
        parAppVer.Value = "" & e.AppVer
        cmd.Parameters.Add(parAppVer)

        Dim parAppDate As New SqlParameter("@AppDate", SqlDbType.DateTime)
        If e.AppDate Is Nothing Then
            parAppDate.Value = DBNull.Value
        Else
            parAppDate.Value = e.AppDate
        End If
        cmd.Parameters.Add(parAppDate)

        Dim parIsActive As New SqlParameter("@IsActive", SqlDbType.Bit)
        parIsActive.Value = IIf(e.IsActive, 1, 0)
        cmd.Parameters.Add(parIsActive)

        Dim parAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        parAppID.Value = e.AppID
        cmd.Parameters.Add(parAppID)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same connection ownership rules as DeleteSqlAction. Run on its own, it opens and
    ''' closes its own connection. When called from DeleteSqlApplicationTrans, it runs on that
    ''' method's connection and transaction and leaves both to it.
    ''' </summary>
    Public Shared Sub DeleteSqlApplication(ByVal AppID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)
        Dim cn As SqlConnection
        If pCN Is Nothing Then
            cn = GetNewConnection()
        Else
            cn = pCN
        End If
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        If Not pTrans Is Nothing Then
            cmd.Transaction = pTrans
        End If

        cmd.CommandText = "DELETE FROM Torlafen_App WHERE AppID=@AppID"
        Dim parAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        ' The text ID must be numeric to convert to the Decimal parameter, for example "42".
        parAppID.Value = AppID
        cmd.Parameters.Add(parAppID)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            If pCN Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try

    End Sub

#End Region

#Region "AppUser"
    ''' <summary>
    ''' Inserts a user and returns the value LastIdentity reads on this connection. Both password
    ''' fields pass through EncryptText before they are bound, while the name fields are stored as
    ''' given.
    ''' </summary>
    Public Shared Function AddSqlAppUser(ByVal e As AppUser) As Long
        Dim result As Long = -1
        Dim cn As SqlConnection = GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cn

        cmd.CommandText = "INSERT INTO Torlafen_User (UserPass , UserName , UserFullName , UserPassNT , UserNameNT) " & _
                          "VALUES (@UserPass, @UserName, @UserFullName, @UserPassNT, @UserNameNT)"

        Dim parUserPass As New SqlParameter("@UserPass", SqlDbType.NVarChar, 50)
        ' The 50-character size applies to the encrypted text, not to the plain password typed in.
        parUserPass.Value = "" & EncryptText(CStr(e.UserPass))
        cmd.Parameters.Add(parUserPass)

        Dim parUserName As New SqlParameter("@UserName", SqlDbType.NVarChar, 50)
        parUserName.Value = "" & e.UserName
        cmd.Parameters.Add(parUserName)

        Dim parUserFullName As New SqlParameter("@UserFullName", SqlDbType.NVarChar, 50)
        parUserFullName.Value = "" & e.UserFullName
        cmd.Parameters.Add(parUserFullName)

        Dim parUserPassNT As New SqlParameter("@UserPassNT", SqlDbType.NVarChar, 50)
        ' The second password field goes through the same EncryptText call, so both are stored in
        ' the same form.
        parUserPassNT.Value = "" & EncryptText(CStr(e.UserPassNT))
        cmd.Parameters.Add(parUserPassNT)

        Dim parUserNameNT As New SqlParameter("@UserNameNT", SqlDbType.NVarChar, 50)
        parUserNameNT.Value = "" & e.UserNameNT
        cmd.Parameters.Add(parUserNameNT)

        Try
            cmd.ExecuteNonQuery()
            ' Read on the same open connection as the insert, before the Finally block closes it,
            ' as in AddSqlOta.
            result = LastIdentity(cn)
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return result

    End Function

#End Region

End Class
