Imports System.Data.SqlClient
Imports CitizenServ.Objects

Partial Public Class Provide_Data

#Region "AppUser"

''' <summary>
''' Writes every editable column of one Torlafen_User row, chosen by e.UserID, on a connection it
''' opens and always closes itself, so it cannot take part in a caller's transaction.
''' </summary>
Public Shared Sub UpdateSqlAppUser(ByVal e As AppUser)

Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "UPDATE Torlafen_User SET UserPass=@UserPass, UserName=@UserName, UserFullName=@UserFullName, UserPassNT=@UserPassNT, UserNameNT=@UserNameNT WHERE UserID=@UserID"
Dim prm As SqlParameter

prm = New SqlParameter("@UserPass", SqlDbType.NVarChar, 50)
' Only the two password fields go through EncryptText before they are stored. Prefixing with ""
' turns a Nothing property into an empty string, so the column receives "" rather than NULL. With
' the size fixed at 50, SqlClient sends at most 50 characters.
prm.Value = "" & EncryptText(e.UserPass)
cmd.Parameters.Add(prm)

prm = New SqlParameter("@UserName", SqlDbType.NVarChar, 50)
' The same "" prefix is used on every text parameter in this class, so a missing name is always
' saved as an empty string.
prm.Value = "" & e.UserName
cmd.Parameters.Add(prm)

prm = New SqlParameter("@UserFullName", SqlDbType.NVarChar, 50)
prm.Value = "" & e.UserFullName
cmd.Parameters.Add(prm)

prm = New SqlParameter("@UserPassNT", SqlDbType.NVarChar, 50)
prm.Value = "" & EncryptText(e.UserPassNT)
cmd.Parameters.Add(prm)

prm = New SqlParameter("@UserNameNT", SqlDbType.NVarChar, 50)
prm.Value = "" & e.UserNameNT
cmd.Parameters.Add(prm)

' The ID parameters here and throughout are typed Decimal. String IDs passed by callers are
' converted when the command runs, so a non-numeric value like "abc" fails at ExecuteNonQuery
' rather than here.
prm = New SqlParameter("@UserID", SqlDbType.Decimal)
prm.Value = e.UserID
cmd.Parameters.Add(prm)


' The catch only rethrows. The Finally block is what matters: the connection is closed and
' disposed whether the update succeeds or throws.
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
''' Deletes one user row. When pCN is supplied, the caller owns that connection and it stays open
''' afterwards. pTrans must then be a transaction on that same connection. When pCN is Nothing, a
''' private connection is opened and closed here.
''' </summary>
Public Shared Sub DeleteSqlAppUser(ByVal UserID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

' coNew records who owns the connection. The Finally block reads it so that a borrowed connection
' is never closed under its caller.
Dim coNew As Boolean = (pCN Is Nothing)
Dim cn As SqlConnection

If coNew Then
	cn = GetNewConnection()
Else
	cn = pCN
End If

Dim cmd As New SqlCommand

cmd.Connection = cn

' The transaction is attached only when one is given. Passing pTrans without pCN would tie a
' transaction to the freshly opened connection it was not started on.
If Not (pTrans Is Nothing) Then cmd.Transaction = pTrans

cmd.CommandText = "DELETE FROM Torlafen_User WHERE UserID=@UserID"
Dim prm As SqlParameter

prm = New SqlParameter("@UserID", SqlDbType.Decimal)
prm.Value = UserID
cmd.Parameters.Add(prm)


Try
cmd.ExecuteNonQuery()
Catch ex As Exception
Throw ex
Finally
	' The connection is closed only when this method opened it. A caller inside
	' DeleteSqlAppUserTrans still needs its connection for the commit.
	If coNew Then
		cn.Close()
		cn.Dispose()
	End If
End Try

End Sub

''' <summary>
''' Removes a user and all of its role links as one unit of work. Both deletes share one connection
''' and one transaction, so either both persist or neither does.
''' </summary>
Public Shared Sub DeleteSqlAppUserTrans(ByVal UserID As String)

	Dim cn As SqlConnection = GetNewConnection()
	' BeginTransaction is called at once, and SqlClient only allows that on an open connection, so
	' GetNewConnection has to hand back an open one.
	Dim	Trans As SqlTransaction = cn.BeginTransaction()

	Try
		' The links in Torlafen_UserRole go first. When the user row is deleted, no UserRole row
		' for that UserID remains in this transaction.
		DeleteSqlUserRoleForUser(UserID, cn, Trans)

		DeleteSqlAppUser(UserID, cn, Trans)

		' Commit runs only if both deletes returned without error. Any exception, including one
		' from Commit itself, falls into the Rollback below.
		Trans.Commit()
	Catch ex As Exception
		' Rollback undoes whichever deletes already ran. For example, if the user delete fails
		' after the role links were removed, those links come back. The original exception is then
		' rethrown to the caller.
		Trans.Rollback()
		Throw ex
	Finally
		cn.Close()
		cn.Dispose()
	End Try

End Sub

#End Region

#Region "Role"

''' <summary>
''' Inserts a role and returns the value LastIdentity reads from the same connection right after the
''' insert, before that connection is closed.
''' </summary>
Public Shared Function AddSqlRole(ByVal e As Role) As Long

' The -1 start value is replaced on success. A failed insert rethrows, so a caller never receives
' -1 from an exception path.
Dim res As Long = -1
Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "INSERT INTO Torlafen_Role (RoleDescr, AppID) VALUES (@RoleDescr, @AppID)"
Dim prm As SqlParameter

prm = New SqlParameter("@RoleDescr", SqlDbType.NVarChar, 50)
prm.Value = "" & e.RoleDescr
cmd.Parameters.Add(prm)

prm = New SqlParameter("@AppID", SqlDbType.Decimal)
prm.Value = e.AppID
cmd.Parameters.Add(prm)

Try
cmd.ExecuteNonQuery()
res = LastIdentity(cn)
Catch ex As Exception
Throw ex
Finally
cn.Close()
cn.Dispose()
End Try

Return res

End Function

''' <summary>
''' Rewrites the description and application of the role matched by e.RoleID. A RoleID that matches
''' no row changes nothing and raises no error.
''' </summary>
Public Shared Sub UpdateSqlRole(ByVal e As Role)

Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "UPDATE Torlafen_Role SET " & _
					" RoleDescr=@RoleDescr, AppID=@AppID" & _
					" WHERE " & _
					" RoleID=@RoleID"
Dim prm As SqlParameter

prm = New SqlParameter("@RoleDescr", SqlDbType.NVarChar, 50)
prm.Value = "" & e.RoleDescr
cmd.Parameters.Add(prm)

prm = New SqlParameter("@AppID", SqlDbType.Decimal)
prm.Value = e.AppID
cmd.Parameters.Add(prm)

' SqlClient binds parameters by name, so the order in which they are added need not follow their
' order in the SQL text.
prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
prm.Value = e.RoleID
cmd.Parameters.Add(prm)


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
''' Deletes a role together with its rows in Torlafen_UserRight and Torlafen_UserRole. It uses one
''' command for three statements, on a borrowed or private connection as in DeleteSqlAppUser.
''' </summary>
Public Shared Sub DeleteSqlRole(ByVal RoleID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

Dim coNew As Boolean = (pCN Is Nothing)
Dim cn As SqlConnection

If coNew Then
	cn = GetNewConnection()
Else
	cn = pCN
End If

Dim cmd As New SqlCommand

cmd.Connection = cn

If Not (pTrans Is Nothing) Then cmd.Transaction = pTrans

' Dependent rows are removed before the role itself. With RoleID "7", the rights with RoleID 7 go
' first, then the user links, then the role row. Without a caller's transaction, a failure
' part-way leaves the earlier deletes in place.
Try
	' The command object is reused for each statement. Clearing the parameters first keeps a
	' second @RoleID from being added next to the old one.
	cmd.Parameters.Clear()
	cmd.CommandText = " DELETE FROM Torlafen_UserRight WHERE " & _
					" RoleID=@RoleID"

	Dim prm As SqlParameter
	prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
	prm.Value = RoleID
	cmd.Parameters.Add(prm)

	cmd.ExecuteNonQuery()

	cmd.Parameters.Clear()
	cmd.CommandText = " DELETE FROM Torlafen_UserRole WHERE " & _
					" RoleID=@RoleID"

	prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
	prm.Value = RoleID
	cmd.Parameters.Add(prm)

	cmd.ExecuteNonQuery()

	cmd.Parameters.Clear()
	cmd.CommandText = " DELETE FROM Torlafen_Role WHERE " & _
					" RoleID=@RoleID"

	prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
	prm.Value = RoleID
	cmd.Parameters.Add(prm)

	cmd.ExecuteNonQuery()
Catch ex As Exception
	Throw ex
Finally
	If coNew Then
		cn.Close()
		cn.Dispose()
	End If
End Try

End Sub

''' <summary>
''' Runs DeleteSqlRole inside its own transaction, so the three deletes for the role either all
''' persist or are all rolled back.
''' </summary>
Public Shared Sub DeleteSqlRoleTrans(ByVal RoleID As String)

	Dim cn As SqlConnection = GetNewConnection()
	Dim	Trans As SqlTransaction = cn.BeginTransaction()

	Try
		' The shared connection and transaction are passed down. DeleteSqlRole therefore leaves
		' the connection open for the Commit or Rollback that follows.
		DeleteSqlRole(RoleID, cn, Trans)

		Trans.Commit()
	Catch ex As Exception
		Trans.Rollback()
		Throw ex
	Finally
		cn.Close()
		cn.Dispose()
	End Try

End Sub

''' <summary>
''' Deletes every Torlafen_Role row whose AppID matches. It touches only that table, and its
''' connection handling follows DeleteSqlAppUser.
''' </summary>
Public Shared Sub DeleteSqlRoleForApplication(ByVal AppID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

Dim coNew As Boolean = (pCN Is Nothing)
Dim cn As SqlConnection

If coNew Then
	cn = GetNewConnection()
Else
	cn = pCN
End If

Dim cmd As New SqlCommand

cmd.Connection = cn

If Not (pTrans Is Nothing) Then cmd.Transaction = pTrans

' If this runs before DeleteSqlUserRoleForApplication, that method's subquery on Torlafen_Role
' finds no roles left and removes no links. Callers pairing the two must run the UserRole delete
' first.
cmd.CommandText = " DELETE FROM Torlafen_Role WHERE " & _
					" AppID=@AppID"

Dim prm As SqlParameter
prm = New SqlParameter("@AppID", SqlDbType.Decimal)
prm.Value = AppID
cmd.Parameters.Add(prm)

Try
	cmd.ExecuteNonQuery()
Catch ex As Exception
	Throw ex
Finally
	If coNew Then
		cn.Close()
		cn.Dispose()
	End If
End Try

End Sub

#End Region

#Region "UserRole"

''' <summary>
''' Inserts one user-to-role link. It returns no identity, because the row is identified by the pair
''' of IDs it stores.
''' </summary>
Public Shared Sub AddSqlUserRole(ByVal e As UserRole)

Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "INSERT INTO Torlafen_UserRole(UserID, RoleID) VALUES (@UserID, @RoleID)"
Dim prm As SqlParameter

prm = New SqlParameter("@UserID", SqlDbType.Decimal)
prm.Value = e.UserID
cmd.Parameters.Add(prm)

prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
prm.Value = e.RoleID
cmd.Parameters.Add(prm)

Try
cmd.ExecuteNonQuery()
Catch ex As Exception
Throw ex
Finally
cn.Close()
cn.Dispose()
End Try

End Sub
Public Shared Sub UpdateSqlUserRole(ByVal e As UserRole)

Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "UPDATE Torlafen_UserRole SET " & _
					"UserID=@UserID, RoleID=@RoleID " & _
					"WHERE " & _
					"UserID=@UserID AND RoleID=@RoleID"
Dim prm As SqlParameter

prm = New SqlParameter("@UserID", SqlDbType.Decimal)
prm.Value = e.UserID
cmd.Parameters.Add(prm)

prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
prm.Value = e.RoleID
cmd.Parameters.Add(prm)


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
''' Deletes the single link matching both IDs. If either ID does not match, nothing is deleted and
''' no error is raised.
''' </summary>
Public Shared Sub DeleteSqlUserRole(ByVal UserID As String, _
									ByVal RoleID As String, _
									Optional ByVal pCN As SqlConnection = Nothing, _
									Optional ByVal pTrans As SqlTransaction = Nothing)

Dim coNew As Boolean = (pCN Is Nothing)
Dim cn As SqlConnection

If coNew Then
	cn = GetNewConnection()
Else
	cn = pCN
End If

Dim cmd As New SqlCommand

cmd.Connection = cn

If Not (pTrans Is Nothing) Then cmd.Transaction = pTrans

cmd.Connection = cn

	cmd.CommandText = " DELETE FROM Torlafen_UserRole WHERE " & _
					" UserID=@UserID AND " & _
					" RoleID=@RoleID"

	Dim prm As SqlParameter

	prm = New SqlParameter("@UserID", SqlDbType.Decimal)
	prm.Value = UserID
	cmd.Parameters.Add(prm)

	prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
	prm.Value = RoleID
	cmd.Parameters.Add(prm)


	Try
		cmd.ExecuteNonQuery()
	Catch ex As Exception
		Throw ex
	Finally
		If coNew Then
			cn.Close()
			cn.Dispose()
		End If
	End Try

End Sub

''' <summary>
''' Removes every role link of one user. DeleteSqlAppUserTrans calls it with its shared connection
''' and transaction just before deleting the user row.
''' </summary>
Public Shared Sub DeleteSqlUserRoleForUser(ByVal UserID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

Dim coNew As Boolean = (pCN Is Nothing)
Dim cn As SqlConnection

If coNew Then
	cn = GetNewConnection()
Else
	cn = pCN
End If

Dim cmd As New SqlCommand

cmd.Connection = cn

If Not (pTrans Is Nothing) Then cmd.Transaction = pTrans

	cmd.CommandText = " DELETE FROM Torlafen_UserRole WHERE " & _
					" UserID=@UserID"

	Dim prm As SqlParameter
	prm = New SqlParameter("@UserID", SqlDbType.Decimal)
	prm.Value = UserID
	cmd.Parameters.Add(prm)


	Try
		cmd.ExecuteNonQuery()
	Catch ex As Exception
		Throw ex
	Finally
		If coNew Then
			cn.Close()
			cn.Dispose()
		End If
	End Try

End Sub

''' <summary>
''' Removes the links of every role that belongs to the given application. It finds those roles
''' through a subquery run in the same statement.
''' </summary>
Public Shared Sub DeleteSqlUserRoleForApplication(ByVal AppID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

Dim coNew As Boolean = (pCN Is Nothing)
Dim cn As SqlConnection

If coNew Then
	cn = GetNewConnection()
Else
	cn = pCN
End If

Dim cmd As New SqlCommand

cmd.Connection = cn

If Not (pTrans Is Nothing) Then cmd.Transaction = pTrans

' The subquery is evaluated against Torlafen_Role as it stands at execution time, which is why the
' roles themselves must still exist when this runs.
cmd.CommandText = " DELETE FROM Torlafen_UserRole WHERE " & _
					" RoleID IN (SELECT RoleID FROM Torlafen_Role WHERE AppID=@AppID)"

Dim prm As SqlParameter
prm = New SqlParameter("@AppID", SqlDbType.Decimal)
prm.Value = AppID
cmd.Parameters.Add(prm)

Try
	cmd.ExecuteNonQuery()
Catch ex As Exception
	Throw ex
Finally
	If coNew Then
		cn.Close()
		cn.Dispose()
	End If
End Try

End Sub

#End Region

#Region "UserRight"

''' <summary>
''' Inserts one role-to-action right on a private connection that is always closed afterwards.
''' </summary>
Public Shared Sub AddSqlUserRight(ByVal e As UserRight)

Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (@RoleID, @ActionID)"
Dim prm As SqlParameter

prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
prm.Value = e.RoleID
cmd.Parameters.Add(prm)

prm = New SqlParameter("@ActionID", SqlDbType.Decimal)
prm.Value = e.ActionID
cmd.Parameters.Add(prm)

Try
cmd.ExecuteNonQuery()
Catch ex As Exception
Throw ex
Finally
cn.Close()
cn.Dispose()
End Try

End Sub
Public Shared Sub UpdateSqlUserRight(ByVal e As UserRight)

Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "UPDATE Torlafen_UserRight SET " & _
					"RoleID=@RoleID, ActionID=@ActionID " & _
					"WHERE " & _
					"RoleID=@RoleID AND ActionID=@ActionID"
Dim prm As SqlParameter

prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
prm.Value = e.RoleID
cmd.Parameters.Add(prm)

prm = New SqlParameter("@ActionID", SqlDbType.Decimal)
prm.Value = e.ActionID
cmd.Parameters.Add(prm)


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
''' Deletes the single right that matches both RoleID and ActionID. The connection handling is the
''' same borrowed-or-private pattern used by the other delete methods.
''' </summary>
Public Shared Sub DeleteSqlUserRight(ByVal RoleID As String, ByVal ActionID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

Dim coNew As Boolean = (pCN Is Nothing)
Dim cn As SqlConnection

If coNew Then
	cn = GetNewConnection()
Else
	cn = pCN
End If

Dim cmd As New SqlCommand

cmd.Connection = cn

If Not (pTrans Is Nothing) Then cmd.Transaction = pTrans

cmd.CommandText = "DELETE FROM Torlafen_UserRight WHERE " & _
				  "RoleID=@RoleID AND ActionID=@ActionID"
Dim prm As SqlParameter
prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
prm.Value = RoleID
cmd.Parameters.Add(prm)

prm = New SqlParameter("@ActionID", SqlDbType.Decimal)
prm.Value = ActionID
cmd.Parameters.Add(prm)

Try
cmd.ExecuteNonQuery()
Catch ex As Exception
Throw ex
Finally
	If coNew Then
	cn.Close()
	cn.Dispose()
	End If
End Try

End Sub

''' <summary>
''' Deletes all rights of one role. It issues the same statement as the first step of DeleteSqlRole,
''' but on its own, for callers that keep the role.
''' </summary>
Public Shared Sub DeleteSqlUserRightForRole(ByVal pRoleID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

Dim coNew As Boolean = (pCN Is Nothing)
Dim cn As SqlConnection

If coNew Then
	cn = GetNewConnection()
Else
	cn = pCN
End If

Dim cmd As New SqlCommand

cmd.Connection = cn

If Not (pTrans Is Nothing) Then cmd.Transaction = pTrans

cmd.CommandText = "DELETE FROM Torlafen_UserRight WHERE " & _
				  "RoleID=@RoleID"
Dim prm As SqlParameter
prm = New SqlParameter("@RoleID", SqlDbType.Decimal)
prm.Value = pRoleID
cmd.Parameters.Add(prm)

Try
cmd.ExecuteNonQuery()
Catch ex As Exception
Throw ex
Finally
	If coNew Then
		cn.Close()
		cn.Dispose()
	End If
End Try

End Sub
#End Region

#Region "Nomarxia"

''' <summary>
''' Inserts a Nomarxia row tied to a Nomos by NomosID, then returns LastIdentity read on the same
''' connection before it is closed.
''' </summary>
Public Shared Function AddSqlNomarxia(ByVal e As Nomarxia) As Long

	Dim res As Long = -1
	Dim cn As SqlConnection = GetNewConnection()

	Dim cmd As New SqlCommand

	cmd.Connection = cn

	cmd.CommandText = "INSERT INTO Nomarxia (NomarxDescr, NomosID) " & _
					  "VALUES (@NomarxDescr, @NomosID)"
	Dim prm As SqlParameter

	prm = New SqlParameter("@NomarxDescr", SqlDbType.NVarChar, 50)
	prm.Value = "" & e.NomarxDescr
	cmd.Parameters.Add(prm)

	prm = New SqlParameter("@NomosID", SqlDbType.Decimal)
	prm.Value = e.NomosID
	cmd.Parameters.Add(prm)

	Try
		cmd.ExecuteNonQuery()
		res = LastIdentity(cn)
	Catch ex As Exception
		Throw ex
	Finally
		cn.Close()
		cn.Dispose()
	End Try

	Return res

End Function

''' <summary>
''' Updates the description and parent NomosID of the Nomarxia row matched by e.NomarxID.
''' </summary>
Public Shared Sub UpdateSqlNomarxia(ByVal e As Nomarxia)

Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "UPDATE Nomarxia SET " & _
				  "NomarxDescr=@NomarxDescr, NomosID=@NomosID" & _
				  " WHERE " & _
				  "NomarxID=@NomarxID"
Dim prm As SqlParameter

' @NomarxID is added first even though it appears last in the SQL. Binding is by name, so this
' order is harmless.
prm = New SqlParameter("@NomarxID", SqlDbType.Decimal)
prm.Value = e.NomarxID
cmd.Parameters.Add(prm)

prm = New SqlParameter("@NomarxDescr", SqlDbType.NVarChar, 50)
prm.Value = "" & e.NomarxDescr
cmd.Parameters.Add(prm)

prm = New SqlParameter("@NomosID", SqlDbType.Decimal)
prm.Value = e.NomosID
cmd.Parameters.Add(prm)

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
''' Deletes one Nomarxia row on a private connection. This method takes no connection or transaction
''' parameters, so it always runs on its own.
''' </summary>
Public Shared Sub DeleteSqlNomarxia(ByVal NomarxID As String)

	Dim cn As SqlConnection = GetNewConnection()

	Dim cmd As New SqlCommand

	cmd.Connection = cn

	cmd.CommandText = "DELETE FROM Nomarxia WHERE " & _
					  "NomarxID=@NomarxID"
	Dim prm As SqlParameter
	prm = New SqlParameter("@NomarxID", SqlDbType.Decimal)
	prm.Value = NomarxID
	cmd.Parameters.Add(prm)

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

#Region "Nomos"

''' <summary>
''' Inserts a Nomos with only a description and returns the value LastIdentity gives for the same
''' connection. The -1 start value is overwritten on success.
''' </summary>
Public Shared Function AddSqlNomos(ByVal e As Nomos) As Long

	Dim res As Long = -1
	Dim cn As SqlConnection = GetNewConnection()

	Dim cmd As New SqlCommand

	cmd.Connection = cn

	cmd.CommandText = "INSERT INTO Nomos (NomosDescr) " & _
					  "VALUES (@NomosDescr)"
	Dim prm As SqlParameter

	prm = New SqlParameter("@NomosDescr", SqlDbType.NVarChar, 50)
	prm.Value = "" & e.NomosDescr
	cmd.Parameters.Add(prm)

	Try
		cmd.ExecuteNonQuery()
		res = LastIdentity(cn)
	Catch ex As Exception
		Throw ex
	Finally
		cn.Close()
		cn.Dispose()
	End Try

	Return res

End Function

''' <summary>
''' Rewrites the description of the Nomos row matched by e.NomosID. A NomosID matching no row leaves
''' the table unchanged without error.
''' </summary>
Public Shared Sub UpdateSqlNomos(ByVal e As Nomos)

Dim cn As SqlConnection = GetNewConnection()

Dim cmd As New SqlCommand

cmd.Connection = cn

cmd.CommandText = "UPDATE Nomos SET " & _
				  "NomosDescr=@NomosDescr" & _
				  " WHERE " & _
				  "NomosID=@NomosID"
Dim prm As SqlParameter

prm = New SqlParameter("@NomosID", SqlDbType.Decimal)
prm.Value = e.NomosID
cmd.Parameters.Add(prm)

prm = New SqlParameter("@NomosDescr", SqlDbType.NVarChar, 50)
prm.Value = "" & e.NomosDescr
cmd.Parameters.Add(prm)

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
''' Deletes one Nomos row by ID on its own connection. It leaves Nomarxia rows that carry that
''' NomosID untouched.
''' </summary>
Public Shared Sub DeleteSqlNomos(ByVal NomosID As String)

	Dim cn As SqlConnection = GetNewConnection()

	Dim cmd As New SqlCommand

	cmd.Connection = cn

	cmd.CommandText = "DELETE FROM Nomos WHERE " & _
					  "NomosID=@NomosID"
	Dim prm As SqlParameter
	prm = New SqlParameter("@NomosID", SqlDbType.Decimal)
	prm.Value = NomosID
	cmd.Parameters.Add(prm)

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


End Class
