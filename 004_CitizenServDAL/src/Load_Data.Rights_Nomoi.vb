' Shared loader functions that query SQL Server and map rows into Role, UserRole, UserRight,
' Nomarxia, Nomos and Ota_Params objects. Each call opens its own connection through
' Globals.GetNewConnection and builds a SELECT from the entity's SelectStatement, with optional
' TOP and WHERE fragments added. It reads the rows with a SqlDataReader, then closes the reader,
' the command and the connection before returning. Single-key loaders return one object that is
' filled only if a row matched, list loaders return a collection that is empty when nothing
' matches, and LoadAll_OTA_Params returns Nothing when no row comes back. No state is shared
' between calls, so they can be made in any order.
Imports System.Data.SqlClient

Imports CitizenServ.Objects

Partial Public Class Load_Data

    'Methods that load objects from the database

#Region "Load_RoleFromDb"
    ''' <summary>
    ''' Returns roles matching every non-empty filter, sorted by RoleDescr. An empty string leaves
    ''' that column unrestricted. An iCount of -1 returns all rows, and any other value caps the row
    ''' count with TOP.
    ''' </summary>
    Public Shared Function LoadAllRoleFromDb(ByVal pRoleID As String, ByVal pRoleDescr As String, ByVal pAppID As String, ByVal iCount As Integer) As RoleCollection

        Dim cmd As SqlCommand
        ' ExecuteReader below requires an open connection, so GetNewConnection is relied on to
        ' return one already opened. This function owns that connection and disposes it.
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        ' -1 is the only value meaning no limit. For example, iCount 25 yields " TOP 25 ", so the
        ' query starts "SELECT  TOP 25  ...", and 0 yields TOP 0, which returns no rows.
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If


        ' Starting from an always-true condition lets every optional filter append " AND ..."
        ' without checking whether it is the first. With only pAppID "3" given, the clause becomes
        ' "WHERE 1=1 AND T1.AppID=@AppID".
        Dim sqlStr As String = "WHERE 1=1"
        Dim prms As New List(Of SqlParameter)

        If pRoleID <> "" Then
            sqlStr = sqlStr & " AND T1.RoleID=@RoleID"
            ' The ID is passed as a string value, so the parameter type is inferred from the
            ' string rather than set explicitly as in the single-row loaders.
            prms.Add(New SqlParameter("@RoleID", pRoleID))
        End If

        If pRoleDescr <> "" Then
            sqlStr = sqlStr & " AND T1.RoleDescr LIKE @RoleDescr"
            ' Asterisks act as user wildcards and a trailing % is added, giving a prefix match:
            ' "adm*st" becomes "adm%st%".
            prms.Add(New SqlParameter("@RoleDescr", pRoleDescr.Replace("*", "%") & "%"))
        End If

        If pAppID <> "" Then
            sqlStr = sqlStr & " AND T1.AppID=@AppID"
            prms.Add(New SqlParameter("@AppID", pAppID))
        End If

        ' Only "SELECT" and the TOP text are prepended, and the WHERE fragments refer to T1
        ' columns, so Role.SelectStatement must supply the column list and a FROM part that
        ' defines alias T1.
        cmd = New SqlCommand("SELECT " & topStr & " " & Role.SelectStatement & " " & sqlStr & " ORDER BY RoleDescr", cn)
        ' Parameters are added only for filters that were used, so the placeholders in sqlStr and
        ' the parameter list stay in step.
        cmd.Parameters.AddRange(prms.ToArray())
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New RoleCollection
        Do While (reader.Read())
            Dim x As New Role
            ' Convert.ToInt32 throws on a NULL RoleID or AppID, so a row with either value NULL
            ' aborts the whole load.
            x.RoleID = Convert.ToInt32(reader("RoleID"))
            ' Concatenating with an empty string turns a database NULL into "" instead of failing.
            x.RoleDescr = "" & reader("RoleDescr")
            x.AppID = Convert.ToInt32(reader("AppID"))
            x.AppText = "" & reader("AppText")

            c.Add(x)
        Loop
        ' The reader is closed before the connection, so the connection is released with no open
        ' result set.
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region

#Region "Load_UserRoleFromDb"
    ''' <summary>
    ''' Loads the single UserRole identified by the user and role pair. If no row matches, the
    ''' returned object is a fresh UserRole with default field values, not Nothing.
    ''' </summary>
    Public Shared Function LoadUserRoleFromDb(ByVal UserID As Long, ByVal RoleID As Long) As UserRole
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim reader As SqlDataReader
        Dim m As New UserRole
        Dim cmd As New SqlCommand("SELECT " & UserRole.SelectStatement & " WHERE  T1.UserID=@UserID AND  RoleID=@RoleID", cn)

        ' Both keys go to the server as Decimal parameters, so the Long arguments are compared
        ' numerically.
        Dim p As New SqlParameter("@UserID", Data.SqlDbType.Decimal)
        p.Value = UserID
        cmd.Parameters.Add(p)

        p = New SqlParameter("@RoleID", Data.SqlDbType.Decimal)
        p.Value = RoleID
        cmd.Parameters.Add(p)

        reader = cmd.ExecuteReader
        ' Only the first row is read, and any further matches for the same pair are ignored.
        If reader.Read Then
            m.UserID = Convert.ToInt32(reader("UserID"))
            m.RoleID = Convert.ToInt32(reader("RoleID"))
            m.RoleDescr = "" & reader("RoleDescr")
            m.AppText = "" & reader("AppText")
            m.UserFullName = "" & reader("UserFullName")
            m.AppID = Convert.ToInt32(reader("AppID"))
        End If
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return m
    End Function
#End Region

#Region "Load_UserRoleFromDb_All"
    ''' <summary>
    ''' Overload with no filters that returns every user-role row, or the first iCount of them,
    ''' ordered by AppName then RoleDescr.
    ''' </summary>
    Public Shared Function LoadAllUserRoleFromDb(ByVal iCount As Integer) As UserRoleCollection

        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If

        ' ORDER BY follows SelectStatement directly, so the statement must end with its FROM
        ' clause and carry no WHERE of its own.
        cmd = New SqlCommand("SELECT " & topStr & " " & _
           UserRole.SelectStatement & " ORDER BY AppName, RoleDescr", cn)
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New UserRoleCollection
        Do While (reader.Read())
            Dim x As New UserRole
            x.UserID = Convert.ToInt32(reader("UserID"))
            x.RoleID = Convert.ToInt32(reader("RoleID"))
            x.RoleDescr = "" & reader("RoleDescr")
            x.AppText = "" & reader("AppText")
            x.UserFullName = "" & reader("UserFullName")
            x.AppID = Convert.ToInt32(reader("AppID"))

            c.Add(x)
        Loop
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region

#Region "Load_All_UserRoleFromDb"
    ''' <summary>
    ''' Filtered overload in which each non-empty argument adds an equality test on T1. Results are
    ''' ordered by AppName then UserFullName, rather than by RoleDescr as in the unfiltered
    ''' overload.
    ''' </summary>
    Public Shared Function LoadAllUserRoleFromDb(ByVal pUserID As String, ByVal pRoleID As String, ByVal iCount As Integer) As UserRoleCollection

        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If

        Dim sqlStr As String = "WHERE 1=1"
        Dim prms As New List(Of SqlParameter)

        ' An empty pUserID means any user. For example, pUserID "" with pRoleID "7" lists every
        ' user holding role 7.
        If pUserID <> "" Then
            sqlStr = sqlStr & " AND T1.UserID=@UserID"
            prms.Add(New SqlParameter("@UserID", pUserID))
        End If

        If pRoleID <> "" Then
            sqlStr = sqlStr & " AND T1.RoleID=@RoleID"
            prms.Add(New SqlParameter("@RoleID", pRoleID))
        End If

        cmd = New SqlCommand("SELECT " & topStr & " " & _
           UserRole.SelectStatement & " " & sqlStr & " ORDER BY AppName, UserFullName", cn)
        cmd.Parameters.AddRange(prms.ToArray())
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New UserRoleCollection
        Do While (reader.Read())
            Dim x As New UserRole
            x.UserID = Convert.ToInt32(reader("UserID"))
            x.RoleID = Convert.ToInt32(reader("RoleID"))
            x.RoleDescr = "" & reader("RoleDescr")
            x.AppText = "" & reader("AppText")
            x.UserFullName = "" & reader("UserFullName")
            x.AppID = Convert.ToInt32(reader("AppID"))

            c.Add(x)
        Loop
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region

#Region "Load_UserRightFromDb"
    ''' <summary>
    ''' Loads the right linking one role to one action. A pair with no matching row yields an
    ''' unpopulated UserRight rather than Nothing.
    ''' </summary>
    Public Shared Function LoadUserRightFromDb(ByVal RoleID As Long, ByVal ActionID As Long) As UserRight
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim reader As SqlDataReader
        Dim m As New UserRight
        Dim cmd As New SqlCommand("SELECT " & UserRight.SelectStatement & " WHERE  T1.RoleID=@RoleID AND  T1.ActionID=@ActionID", cn)

        Dim p As New SqlParameter("@RoleID", Data.SqlDbType.Decimal)
        p.Value = RoleID
        cmd.Parameters.Add(p)

        p = New SqlParameter("@ActionID", Data.SqlDbType.Decimal)
        p.Value = ActionID
        cmd.Parameters.Add(p)

        reader = cmd.ExecuteReader
        If reader.Read Then
            m.RoleID = Convert.ToInt32(reader("RoleID"))
            m.ActionID = Convert.ToInt32(reader("ActionID"))
            m.ActionDescr = "" & reader("ActionDescr")
            m.RoleDescr = "" & reader("RoleDescr")
            m.ActionAppID = Convert.ToInt32(reader("ActionAppID"))
            ' ActionAppID and RoleAppID are read from separate columns, keeping the action's
            ' application ID apart from the role's.
            m.RoleAppID = Convert.ToInt32(reader("RoleAppID"))
        End If
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return m
    End Function

#End Region

#Region "Load_UserRightFromDb_All"

    ''' <summary>
    ''' Returns all user rights, or the first iCount of them, ordered by ActionDescr.
    ''' </summary>
    Public Shared Function LoadAllUserRightFromDb(ByVal iCount As Integer) As UserRightCollection
        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If


        cmd = New SqlCommand("SELECT " & topStr & " " & _
           UserRight.SelectStatement & " ORDER BY ActionDescr", cn)
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New UserRightCollection
        Do While (reader.Read())
            Dim x As New UserRight
            x.RoleID = Convert.ToInt32(reader("RoleID"))
            x.ActionID = Convert.ToInt32(reader("ActionID"))
            x.ActionDescr = "" & reader("ActionDescr")
            x.RoleDescr = "" & reader("RoleDescr")
            x.ActionAppID = Convert.ToInt32(reader("ActionAppID"))
            x.RoleAppID = Convert.ToInt32(reader("RoleAppID"))

            c.Add(x)
        Loop
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region

#Region "Load_User_All_RightFromDb"

    ''' <summary>
    ''' Filtered overload of the rights list. An empty string disables a filter, and the result
    ''' order matches the unfiltered version.
    ''' </summary>
    Public Shared Function LoadAllUserRightFromDb(ByVal pRoleID As String, ByVal pActionID As String, ByVal pRoleAppID As String, ByVal iCount As Integer) As UserRightCollection

        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If

        Dim sqlStr As String = "WHERE 1=1"
        Dim prms As New List(Of SqlParameter)

        If pRoleID <> "" Then
            sqlStr = sqlStr & " AND T1.RoleID=@RoleID"
            prms.Add(New SqlParameter("@RoleID", pRoleID))
        End If

        If pActionID <> "" Then
            sqlStr = sqlStr & " AND T1.ActionID=@ActionID"
            prms.Add(New SqlParameter("@ActionID", pActionID))
        End If

        If pRoleAppID <> "" Then
            ' Unlike the other filters, this one tests T2.AppID, so UserRight.SelectStatement must
            ' join a second table under alias T2.
            sqlStr = sqlStr & " AND T2.AppID=@RoleAppID"
            prms.Add(New SqlParameter("@RoleAppID", pRoleAppID))
        End If

        cmd = New SqlCommand("SELECT " & topStr & " " & UserRight.SelectStatement & " " & sqlStr & " ORDER BY ActionDescr", cn)
        cmd.Parameters.AddRange(prms.ToArray())
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New UserRightCollection
        Do While (reader.Read())
            Dim x As New UserRight
            x.RoleID = Convert.ToInt32(reader("RoleID"))
            x.ActionID = Convert.ToInt32(reader("ActionID"))

            x.ActionDescr = "" & reader("ActionDescr")
            x.RoleDescr = "" & reader("RoleDescr")
            x.ActionAppID = Convert.ToInt32(reader("ActionAppID"))
            x.RoleAppID = Convert.ToInt32(reader("RoleAppID"))

            c.Add(x)
        Loop
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region

#Region "Load_NomarxiaFromDb"
    ''' <summary>
    ''' Loads one Nomarxia by NomarxID together with its NomosID and NomosDescr. An ID with no
    ''' matching row returns an unpopulated Nomarxia.
    ''' </summary>
    Public Shared Function LoadNomarxiaFromDb(ByVal NomarxID As Long) As Nomarxia
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim reader As SqlDataReader
        Dim m As New Nomarxia
        Dim cmd As New SqlCommand("SELECT " & Nomarxia.SelectStatement & "" & _
        " WHERE  NomarxID=@NomarxID", cn)

        Dim p As New SqlParameter("@NomarxID", Data.SqlDbType.Decimal)
        p.Value = NomarxID
        cmd.Parameters.Add(p)

        reader = cmd.ExecuteReader
        If reader.Read Then
            m.NomarxID = Convert.ToInt32(reader("NomarxID"))
            m.NomarxDescr = "" & reader("NomarxDescr")
            m.NomosID = Convert.ToInt32(reader("NomosID"))
            m.NomosDescr = "" & reader("NomosDescr")
        End If
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return m
    End Function
#End Region

#Region "Load_NomarxiaFromDb_All"
    ''' <summary>
    ''' Returns every Nomarxia, or the first iCount of them, ordered by NomarxID, unlike the
    ''' filtered overload, which sorts by NomarxDescr.
    ''' </summary>
    Public Shared Function LoadAllNomarxiaFromDb(ByVal iCount As Integer) As NomarxiaCollection
        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If

        cmd = New SqlCommand("SELECT " & topStr & " " & _
           Nomarxia.SelectStatement & " ORDER BY NomarxID", cn)
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New NomarxiaCollection
        Do While (reader.Read())
            Dim x As New Nomarxia
            x.NomarxID = Convert.ToInt32(reader("NomarxID"))
            x.NomarxDescr = "" & reader("NomarxDescr")
            x.NomosID = Convert.ToInt32(reader("NomosID"))
            x.NomosDescr = "" & reader("NomosDescr")

            c.Add(x)
        Loop
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region

#Region "Load_All_NomarxiaFromDb"
    ''' <summary>
    ''' Filters on NomarxID, a NomarxDescr prefix pattern and NomosID, each applied only when its
    ''' argument is non-empty.
    ''' </summary>
    Public Shared Function LoadAllNomarxiaFromDb(ByVal pNomarxID As String, ByVal pNomarxDescr As String, ByVal pNomosID As String, ByVal iCount As Integer) As NomarxiaCollection

        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If

        Dim sqlStr As String = "WHERE 1=1"
        Dim prms As New List(Of SqlParameter)

        If pNomarxID <> "" Then
            ' These column names carry no alias, so they must be unambiguous within the FROM part
            ' of Nomarxia.SelectStatement.
            sqlStr = sqlStr & " AND NomarxID=@NomarxID"
            prms.Add(New SqlParameter("@NomarxID", pNomarxID))
        End If

        If pNomarxDescr <> "" Then
            sqlStr = sqlStr & " AND NomarxDescr LIKE @NomarxDescr"
            ' Each * becomes % and a trailing % is added, so "ath" matches any description
            ' starting with "ath".
            prms.Add(New SqlParameter("@NomarxDescr", pNomarxDescr.Replace("*", "%").Replace("*", "%") & "%"))
        End If

        If pNomosID <> "" Then
            ' Passing pNomosID alone lists every Nomarxia under that Nomos.
            sqlStr = sqlStr & " AND NomosID=@NomosID"
            prms.Add(New SqlParameter("@NomosID", pNomosID))
        End If

        cmd = New SqlCommand("SELECT " & topStr & " " & _
           Nomarxia.SelectStatement & " " & sqlStr & " ORDER BY NomarxDescr", cn)
        cmd.Parameters.AddRange(prms.ToArray())
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New NomarxiaCollection
        Do While (reader.Read())
            Dim x As New Nomarxia
            x.NomarxID = Convert.ToInt32(reader("NomarxID"))
            x.NomarxDescr = "" & reader("NomarxDescr")
            x.NomosID = Convert.ToInt32(reader("NomosID"))
            x.NomosDescr = "" & reader("NomosDescr")

            c.Add(x)
        Loop
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region

#Region "Load_NomosFromDb"
    ''' <summary>
    ''' Loads one Nomos by ID. When no row matches, the result is a new Nomos with default values.
    ''' </summary>
    Public Shared Function LoadNomosFromDb(ByVal NomosID As Long) As Nomos
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim reader As SqlDataReader
        Dim m As New Nomos
        Dim cmd As New SqlCommand("SELECT " & Nomos.SelectStatement & " WHERE  NomosID=@NomosID", cn)

        Dim p As New SqlParameter("@NomosID", Data.SqlDbType.Decimal)
        p.Value = NomosID
        cmd.Parameters.Add(p)

        reader = cmd.ExecuteReader
        If reader.Read Then
            m.NomosID = Convert.ToInt32(reader("NomosID"))
            m.NomosDescr = "" & reader("NomosDescr")
        End If
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return m
    End Function
#End Region

#Region "Load_NomosFromDb_All"
    ''' <summary>
    ''' Returns every Nomos, or the first iCount of them, sorted by NomosDescr.
    ''' </summary>
    Public Shared Function LoadAllNomosFromDb(ByVal iCount As Integer) As NomosCollection
        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If

        cmd = New SqlCommand("SELECT " & topStr & " " & _
           Nomos.SelectStatement & " ORDER BY NomosDescr", cn)
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New NomosCollection
        Do While (reader.Read())
            Dim x As New Nomos
            x.NomosID = Convert.ToInt32(reader("NomosID"))
            x.NomosDescr = "" & reader("NomosDescr")

            c.Add(x)
        Loop
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region

#Region "Load_All_NomosFromDb"
    ''' <summary>
    ''' Filtered Nomos list that can match an exact ID, a description prefix, both, or neither.
    ''' </summary>
    Public Shared Function LoadAllNomosFromDb(ByVal pNomosID As String, ByVal pNomosDescr As String, ByVal iCount As Integer) As NomosCollection

        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Globals.GetNewConnection()

        Dim topStr As String = ""
        If iCount <> -1 Then
            topStr = " TOP " & iCount & " "
        End If

        Dim sqlStr As String = "WHERE 1=1"
        Dim prms As New List(Of SqlParameter)

        If pNomosID <> "" Then
            sqlStr = sqlStr & " AND NomosID=@NomosID"
            prms.Add(New SqlParameter("@NomosID", pNomosID))
        End If

        If pNomosDescr <> "" Then
            sqlStr = sqlStr & " AND NomosDescr LIKE @NomosDescr"
            ' For example, pNomosDescr "k*a" becomes "k%a%", matching descriptions that start with
            ' k and contain a later a.
            prms.Add(New SqlParameter("@NomosDescr", pNomosDescr.Replace("*", "%").Replace("*", "%") & "%"))
        End If

        cmd = New SqlCommand("SELECT " & topStr & " " & _
           Nomos.SelectStatement & " " & sqlStr & " ORDER BY NomosDescr", cn)
        cmd.Parameters.AddRange(prms.ToArray())
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Dim c As New NomosCollection
        Do While (reader.Read())
            Dim x As New Nomos
            x.NomosID = Convert.ToInt32(reader("NomosID"))
            x.NomosDescr = "" & reader("NomosDescr")

            c.Add(x)
        Loop
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return c
    End Function

#End Region


#Region "Load a row from OTA_Params"
    ''' <summary>
    ''' Reads the first row returned by Ota_Params.SelectStatement, which runs with no WHERE clause,
    ''' so any extra rows are ignored. Returns Nothing when the query yields no row.
    ''' </summary>
    Public Shared Function LoadAll_OTA_Params() As Ota_Params
        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand("SELECT " & Ota_Params.SelectStatement, cn)
        Dim reader As SqlDataReader
        Dim m As New Ota_Params

        reader = cmd.ExecuteReader
        If reader.Read Then
            ' A NULL Ota_IsDimos is treated as False, instead of letting Convert.ToBoolean fail on
            ' DBNull.
            If DBNull.Value Is reader("Ota_IsDimos") Then
                m.Ota_IsDImos = False
            Else
                m.Ota_IsDImos = Convert.ToBoolean(reader("Ota_IsDimos"))
            End If
            m.Ota_Text = "" & reader("OTA_Text")
            m.Ota_Name = "" & reader("OTA_Name")
            m.Ota_Name_Gen = "" & reader("OTA_Name_Gen")
            m.Ota_Nomarxia = "" & reader("OTA_Nomarxia")
            m.Ota_Perifereia = "" & reader("OTA_Perifereia")

            ' Checking for DBNull before converting keeps a NULL OTA_DD_ID from throwing, and the
            ' property receives Nothing instead.
            If DBNull.Value Is reader("OTA_DD_ID") Then
                m.Ota_DD_ID = Nothing
            Else
                m.Ota_DD_ID = Convert.ToInt32(reader("OTA_DD_ID"))
            End If

            If DBNull.Value Is reader("OTA_ID") Then
                m.Ota_ID = Nothing
            Else
                m.Ota_ID = Convert.ToInt32(reader("OTA_ID"))
            End If

            ' When no exact-case name exists, SqlDataReader falls back to a case-insensitive
            ' column lookup, so "otadescr" resolves regardless of how the select statement cases
            ' it.
            m.OtaDescr = "" & reader("otadescr")
            m.OtaDDDescr = "" & reader("DDDescr")

            ' Resources are released inside this branch as well, because the Return here leaves
            ' before the shared cleanup below.
            reader.Close()
            cmd.Dispose()
            cn.Close()
            cn.Dispose()
            Return m
        End If
        ' Reached only when no row was read. The cleanup mirrors the branch above.
        reader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return Nothing
    End Function

#End Region
    

End Class
