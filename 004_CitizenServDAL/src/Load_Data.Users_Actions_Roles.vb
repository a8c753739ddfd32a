Imports System.Data.SqlClient
Imports System.DBNull
Imports CitizenServ.Objects

Partial Public Class Load_Data
    ''' <summary>
    ''' Tries the password in up to three stored forms, in this order: encrypted, hex, then plain
    ''' text. The same user name is used each time, and each later form runs only when the earlier
    ''' ones found no row. The first match fills an AppUser. pUserPass and pUserName must not be
    ''' Nothing, because Replace is called on both before any query runs.
    ''' </summary>
    Public Shared Function LoadAppUserFromDbWithUserName(ByVal pUserPass As String, ByVal pUserName As String) As CitizenServ.Objects.AppUser
        Dim sSQL As String
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oCmd As SqlCommand
        Dim oReader As sqlDatareader
        Dim oAppUser As AppUser
        Dim iPos As Integer
        Dim tmpOldPASS As String
        Dim sFilter As String
        Dim sPassValue As String
        Dim sNameValue As String

        ' sSQL is never filled, so each query is just SELECT followed by AppUser.SelectStatement,
        ' the filter and the ordering.
        sSQL = ""
        sFilter = "WHERE 1=1"
        sFilter = sFilter & " AND T1.UserPass = @UserPass"
        sFilter = sFilter & " AND T1.UserName = @UserName"
        ' Apostrophes are stripped from the password before EncryptText and from the name, and
        ' this stripped name is reused in all three attempts.
        sPassValue = EncryptText(pUserPass.Replace("'", ""))
        sNameValue = pUserName.Replace("'", "")
        oAppUser = Nothing
        oCmd = Nothing
        oReader = Nothing
        Try
            ' AppUser.SelectStatement must alias the user table as T1 and end where a WHERE clause
            ' can follow. Because of ORDER BY UserID and a single Read, the row with the lowest
            ' UserID wins when several rows share the name and password.
            oCmd = New SqlCommand("SELECT " & sSQL & " " & AppUser.SelectStatement & " " & sFilter & " ORDER BY UserID", oConn)
            oCmd.Parameters.AddWithValue("@UserPass", sPassValue)
            oCmd.Parameters.AddWithValue("@UserName", sNameValue)
            oReader = oCmd.ExecuteReader()
            Dim coll As New AppUserCollection
            If oReader.Read() Then
                oAppUser = New AppUser()
                oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
                ' InStr gives 0 when the stored value has no "#", and Nothing compares as 0. So
                ' values containing "#" go through DecryptText, and all others are copied as they
                ' are.
                If InStr(oReader("UserPass"), "#") <> Nothing Then
                    oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
                Else
                    oAppUser.UserPass = "" & oReader("UserPass")
                End If
                oAppUser.UserName = "" & oReader("UserName")
                oAppUser.UserFullName = "" & oReader("UserFullName")
                ' UserPassNT always goes through DecryptText; a DBNull column reaches it as an
                ' empty string because of the "" concatenation.
                oAppUser.UserPassNT = DecryptText("" & oReader("UserPassNT"))
                oAppUser.UserNameNT = "" & oReader("UserNameNT")
            Else
                ' Check for OLD passwords in HEX format (SQL Server 2000 Backward compatibility)
                ' -----------------------------------------------------------------------------------
                tmpOldPASS = ""
                ' Each character becomes its character code in hex followed by "#". For example,
                ' "ab" gives "61#62#". This form is built from pUserPass as given, without the
                ' apostrophe stripping used by the other two attempts.
                For iPos = 1 To Len(pUserPass)
                    tmpOldPASS = tmpOldPASS & Hex(Asc(Mid(pUserPass, iPos, 1))) & "#"
                Next
                sFilter = "WHERE 1=1"
                sFilter = sFilter & " AND T1.UserPass = @UserPass"
                sFilter = sFilter & " AND T1.UserName = @UserName"
                sPassValue = tmpOldPASS
                oCmd = New SqlCommand("SELECT " & sSQL & " " & AppUser.SelectStatement & " " & sFilter & " ORDER BY UserID", oConn)
                oCmd.Parameters.AddWithValue("@UserPass", sPassValue)
                oCmd.Parameters.AddWithValue("@UserName", sNameValue)
                ' The first reader must be closed before another command runs on the same
                ' connection, or ExecuteReader fails because a reader is already open.
                oReader.Close()
                oReader = oCmd.ExecuteReader()
                coll = New AppUserCollection
                ' On a hex match, the fields are copied exactly as in the first attempt, and then
                ' tmpOldPASS, the hex string that matched, is passed to Fix_OLDUserPASSWDS.
                If oReader.Read() Then
                    oAppUser = New AppUser()
                    oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
                    If InStr(oReader("UserPass"), "#") <> Nothing Then
                        oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
                    Else
                        oAppUser.UserPass = "" & oReader("UserPass")
                    End If
                    oAppUser.UserName = "" & oReader("UserName")
                    oAppUser.UserFullName = "" & oReader("UserFullName")
                    oAppUser.UserPassNT = DecryptText("" & oReader("UserPassNT"))
                    oAppUser.UserNameNT = "" & oReader("UserNameNT")

                    '===================================================================================
                    ' AGGIUNTO LANCIO DELLA FIX IN QUANTO SE CI SI E' LOGGATI CON VERSIONE V1.0 o V1.1 allora le password sono in HEX e oReader.Read() in realta'
                    ' capisce se la password e' giusta, anche se e' hex.... siccome verranno caricati gli utenti e chiamata la sp
                    ' tutte le volte che qualcuno effettua il login ... in questa maniera... il problema si evitera'. quando nessuno si loggera' piu'
                    ' gli utenti lavoreranno si la password in Hex... ma senza problema di quali funzioni utilizzare.
                    Fix_OLDUserPASSWDS(tmpOldPASS)
                    '===================================================================================

                Else
                    ' Check for OLD passwords in CLEARTEXT format (SQL Server 2000 Backward compatibility)
                    ' -----------------------------------------------------------------------------------
                    sFilter = "WHERE 1=1"
                    sFilter = sFilter & " AND T1.UserPass = @UserPass"
                    sFilter = sFilter & " AND T1.UserName = @UserName"
                    ' The third attempt compares the apostrophe-stripped password directly, with
                    ' no encoding.
                    sPassValue = pUserPass.Replace("'", "")
                    oCmd = New SqlCommand("SELECT " & sSQL & " " & AppUser.SelectStatement & " " & sFilter & " ORDER BY UserID", oConn)
                    oCmd.Parameters.AddWithValue("@UserPass", sPassValue)
                    oCmd.Parameters.AddWithValue("@UserName", sNameValue)
                    oReader.Close()
                    oReader = oCmd.ExecuteReader()
                    coll = New AppUserCollection
                    ' On a plain-text match, Fix_OLDUserPASSWDS receives pUserPass itself,
                    ' apostrophes included, rather than sPassValue.
                    If oReader.Read() Then
                        oAppUser = New AppUser()
                        oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
                        If InStr(oReader("UserPass"), "#") <> Nothing Then
                            oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
                        Else
                            oAppUser.UserPass = "" & oReader("UserPass")
                        End If
                        oAppUser.UserName = "" & oReader("UserName")
                        oAppUser.UserFullName = "" & oReader("UserFullName")
                        oAppUser.UserPassNT = DecryptText("" & oReader("UserPassNT"))
                        oAppUser.UserNameNT = "" & oReader("UserNameNT")
                        '===================================================================================
                        ' CONVERTO LANCIO DELLA FIX: le password in chiaro delle versioni precedenti vengono convertite
                        ' tutte le volte che qualcuno effettua il login ... in questa maniera... il problema si evitera'.
                        Fix_OLDUserPASSWDS(pUserPass)
                        '===================================================================================

                    End If
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Finally runs on success and on error. It closes whichever reader was opened last,
            ' then the connection.
            If oReader IsNot Nothing Then oReader.Close()
            If oCmd IsNot Nothing Then oCmd.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try

        ' Nothing is returned when none of the three attempts found a row, so callers must test
        ' for Nothing before using the user.
        Return oAppUser

    End Function
    '==================================================================================================
    Public Shared Function LoadActionFromDb(ByVal ActionID As Long) As CitizenServ.Objects.Action
        ' Loads one action by id. The connection from GetNewConnection must already be open,
        ' because ExecuteReader is called without Open.
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oCmd As SqlCommand
        Dim oReader As SqlDataReader
        ' oAction is created before the query, so an unknown id returns an Action with default
        ' fields, never Nothing.
        Dim oAction As New Action

        oCmd = New SqlCommand("SELECT " & Action.SelectStatement & " WHERE  ActionID=@ActionID", oConn)
        ' The Long id is sent as Decimal, which holds any Long value exactly.
        Dim ActionIDParam As New SqlParameter("@ActionID", SqlDbType.Decimal)
        ActionIDParam.Value = ActionID
        oCmd.Parameters.Add(ActionIDParam)

        oReader = Nothing
        Try
            oReader = oCmd.ExecuteReader()
            If oReader.Read() Then
                ' Ids are read back with Convert.ToInt32, so a stored value beyond the Int32 range
                ' throws OverflowException even though the parameter accepts a Long.
                oAction.ActionID = Convert.ToInt32(oReader("ActionID"))
                oAction.ActionDescr = "" & oReader("ActionDescr")
                oAction.AppID = Convert.ToInt32(oReader("AppID"))
                If DBNull.Value.Equals(oReader("ActionDateIn")) Then
                    oAction.ActionDateIn = Nothing
                Else
                    oAction.ActionDateIn = Convert.ToDateTime(oReader("ActionDateIn"))
                End If
                oAction.AppText = "" & oReader("AppText")
            End If
        Finally
            ' Finally releases the reader, command and connection even when ExecuteReader or a
            ' conversion throws.
            If oReader IsNot Nothing Then oReader.Close()
            oCmd.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try

        Return oAction
    End Function
    '==================================================================================================
    Public Shared Function LoadAllActionFromDb(ByVal iCount As Integer) As CitizenServ.Objects.ActionCollection
        ' Lists actions ordered by ActionID, optionally capped by iCount.
        Dim oConn As SqlConnection = GetNewConnection()

        Dim oCmd As SqlCommand
        Dim oReader As sqlDatareader
        Dim oAction As Action
        Dim [sTOP] As String

        [sTOP] = ""
        ' Only -1 means all rows. For example, 10 makes the query start "SELECT  TOP 10 ", and 0
        ' returns an empty collection. Any other negative number reaches SQL Server as TOP with a
        ' negative value, which it rejects when the query runs.
        If iCount <> -1 Then
            [sTOP] = " TOP " & iCount & " "
        End If
        ' ORDER BY T1.ActionID needs Action.SelectStatement to alias the action table as T1.
        oCmd = New SqlCommand("SELECT " & [sTOP] & " " & Action.SelectStatement & " ORDER BY T1.ActionID", oConn)
        oReader = oCmd.ExecuteReader()
        Dim coll As New ActionCollection
        While oReader.Read()
            oAction = New Action()
            oAction.ActionID = Convert.ToInt32(oReader("ActionID"))
            oAction.ActionDescr = "" & oReader("ActionDescr")
            oAction.AppID = Convert.ToInt32(oReader("AppID"))
            If DBNull.Value.Equals(oReader("ActionDateIn")) Then
                oAction.ActionDateIn = Nothing
            Else
                oAction.ActionDateIn = Convert.ToDateTime(oReader("ActionDateIn"))
            End If
            oAction.AppText = "" & oReader("AppText")

            coll.Add(oAction)
        End While

        ' The reader is closed before the command and connection are released, since the
        ' connection cannot be reused while a reader is open on it.
        oReader.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Return coll
    End Function
    ''' <summary>
    ''' Same mapping as the iCount-only overload. An empty string for a filter argument leaves that
    ''' filter out, and the filters that are given are combined with AND.
    ''' </summary>
    Public Shared Function LoadAllActionFromDb(ByVal pActionID As String, ByVal pActionDescr As String, ByVal pAppID As String, ByVal pActionDateIn As String, ByVal iCount As Integer) As CitizenServ.Objects.ActionCollection
        Dim oConn As SqlConnection = GetNewConnection()

        Dim oCmd As SqlCommand
        Dim oReader As sqlDatareader
        Dim oAction As Action
        Dim [sTOP] As String
        Dim sFilter As String

        [sTOP] = ""
        If iCount <> -1 Then
            [sTOP] = " TOP " & iCount & " "
        End If
        sFilter = "WHERE 1=1"
        ' Each placeholder added to sFilter needs its parameter added under the same condition
        ' below. If the two drift apart, the query fails with an undeclared parameter.
        If pActionID <> "" Then
            sFilter = sFilter & " AND T1.ActionID=@ActionID"
        End If
        If pActionDescr <> "" Then
            sFilter = sFilter & " AND T1.ActionDescr LIKE @ActionDescr"
        End If
        If pAppID <> "" Then
            sFilter = sFilter & " AND T1.AppID=@AppID"
        End If
        If pActionDateIn <> "" Then
            Try
                ' The text is reduced to its day and compared for equality, so a row matches only
                ' if ActionDateIn equals that day at midnight. Text that Convert.ToDateTime cannot
                ' parse, such as "31/02", drops the date filter and leaves the other filters in
                ' place.
                sFilter = sFilter & " AND ActionDateIn ='" & Convert.ToDateTime(pActionDateIn).ToString("yyyy-MM-dd") & "'"
            Catch ex As Exception
                ' Eat the exception and do not filter on the DateTime
            End Try
        End If

        oCmd = New SqlCommand("SELECT " & [sTOP] & " " & Action.SelectStatement & " " & sFilter & " ORDER BY T1.ActionID", oConn)
        If pActionID <> "" Then
            ' AddWithValue sends the id as a string, and SQL Server converts it to the column
            ' type, so a non-numeric id fails when the query runs.
            oCmd.Parameters.AddWithValue("@ActionID", pActionID)
        End If
        If pActionDescr <> "" Then
            ' "*" becomes "%" and a trailing "%" is always added. For example, "Log*in" becomes
            ' "Log%in%", a prefix match with a wildcard in the middle.
            oCmd.Parameters.AddWithValue("@ActionDescr", pActionDescr.Replace("*", "%") & "%")
        End If
        If pAppID <> "" Then
            oCmd.Parameters.AddWithValue("@AppID", pAppID)
        End If
        oReader = oCmd.ExecuteReader()
        Dim coll As New ActionCollection
        While oReader.Read()
            oAction = New Action()
            oAction.ActionID = Convert.ToInt32(oReader("ActionID"))
            oAction.ActionDescr = "" & oReader("ActionDescr")
            oAction.AppID = Convert.ToInt32(oReader("AppID"))
            If DBNull.Value.Equals(oReader("ActionDateIn")) Then
                oAction.ActionDateIn = Nothing
            Else
                oAction.ActionDateIn = Convert.ToDateTime(oReader("ActionDateIn"))
            End If
            oAction.AppText = "" & oReader("AppText")

            coll.Add(oAction)
        End While

        oReader.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Return coll
    End Function
    '==================================================================================================
    Public Shared Function LoadActionsForUser(ByVal UserID As Integer) As CitizenServ.Objects.ActionCollection
        ' Returns the actions granted to a user through any of the user's roles, limited to the
        ' application identified by App_ID.
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oCmd As sqlcommand
        Dim oReader As sqlDatareader
        Dim oAction As Action

        ' The inner query finds the user's roles and the middle one finds the actions those roles
        ' grant. Because the outer filter uses IN, an action granted by two roles still appears
        ' once. UserID is an Integer, so the spliced text is always a plain number.
        oCmd = New SqlCommand("SELECT " & Action.SelectStatement & "  WHERE T1.ActionID IN (SELECT ActionID FROM Torlafen_UserRight WHERE RoleID IN (SELECT RoleID FROM Torlafen_UserRole WHERE UserID=" & UserID & ")) and T1.AppID = " & App_ID & " ORDER BY T1.ActionID", oConn)
        Dim coll As New ActionCollection
        Try
            ' An exception from ExecuteReader is rethrown to the caller before any row is read.
            oReader = oCmd.ExecuteReader()
        Catch ex As Exception
            Throw ex
        End Try
        While oReader.Read()
            oAction = New Action()
            oAction.ActionID = Convert.ToInt32(oReader("ActionID"))
            oAction.ActionDescr = "" & oReader("ActionDescr")
            oAction.AppID = Convert.ToInt32(oReader("AppID"))
            If DBNull.Value.Equals(oReader("ActionDateIn")) Then
                oAction.ActionDateIn = Nothing
            Else
                oAction.ActionDateIn = Convert.ToDateTime(oReader("ActionDateIn"))
            End If
            oAction.AppText = "" & oReader("AppText")

            coll.Add(oAction)
        End While

        oReader.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Return coll
    End Function
    '==================================================================================================
    Public Shared Function LoadApplicationFromDb(ByVal AppID As Long) As CitizenServ.Objects.Application
        ' Loads one application by AppID. If no row matches, the returned Application is new with
        ' default fields, never Nothing.
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oCmd As SqlCommand
        Dim oReader As SqlDataReader
        Dim oApplication As New Application

        oCmd = New SqlCommand("SELECT " & CitizenServ.Objects.Application.SelectStatement & " WHERE  AppID=@AppID", oConn)
        Dim AppIDParam As New SqlParameter("@AppID", SqlDbType.Decimal)
        AppIDParam.Value = AppID
        oCmd.Parameters.Add(AppIDParam)

        oReader = oCmd.ExecuteReader()
        If oReader.Read() Then
            oApplication.AppID = Convert.ToInt32(oReader("AppID"))
            oApplication.AppName = "" & oReader("AppName")
            oApplication.AppText = "" & oReader("AppText")
            oApplication.AppVer = "" & oReader("AppVer")
            ' A DBNull AppDate is mapped to Nothing, while a DBNull IsActive is mapped to False
            ' below, so an application with no flag counts as inactive.
            If DBNull.Value.Equals(oReader("AppDate")) Then
                oApplication.AppDate = Nothing
            Else
                oApplication.AppDate = Convert.ToDateTime(oReader("AppDate"))
            End If
            If DBNull.Value.Equals(oReader("IsActive")) Then
                oApplication.IsActive = False
            Else
                oApplication.IsActive = Convert.ToBoolean(oReader("IsActive"))
            End If
        End If

        oReader.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Return oApplication
    End Function
    '==================================================================================================
    Public Shared Function LoadAllApplicationFromDb(ByVal iCount As Integer) As CitizenServ.Objects.ApplicationCollection
        ' Lists applications ordered by AppName. With a limit, TOP applies after ORDER BY, so the
        ' result holds the first iCount names alphabetically.
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oCmd As SqlCommand
        Dim oReader As SqlDataReader
        Dim oApplication As Application
        Dim [sTOP] As String

        [sTOP] = ""
        If iCount <> -1 Then
            [sTOP] = " TOP " & iCount & " "
        End If
        oCmd = New SqlCommand("SELECT " & [sTOP] & " " & CitizenServ.Objects.Application.SelectStatement & " ORDER BY AppName", oConn)
        oReader = oCmd.ExecuteReader()
        Dim coll As New ApplicationCollection
        While oReader.Read()
            oApplication = New Application()
            oApplication.AppID = Convert.ToInt32(oReader("AppID"))
            oApplication.AppName = "" & oReader("AppName")
            oApplication.AppText = "" & oReader("AppText")
            oApplication.AppVer = "" & oReader("AppVer")
            If DBNull.Value.Equals(oReader("AppDate")) Then
                oApplication.AppDate = Nothing
            Else
                oApplication.AppDate = Convert.ToDateTime(oReader("AppDate"))
            End If
            If DBNull.Value.Equals(oReader("IsActive")) Then
                oApplication.IsActive = False
            Else
                oApplication.IsActive = Convert.ToBoolean(oReader("IsActive"))
            End If

            coll.Add(oApplication)
        End While

        oReader.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Return coll
    End Function
    ''' <summary>
    ''' Filtered application list. Empty arguments are skipped, and all the empty arguments together
    ''' give the same rows as the iCount-only overload.
    ''' </summary>
    Public Shared Function LoadAllApplicationFromDb(ByVal pAppID As String, ByVal pAppName As String, ByVal pAppText As String, ByVal pAppVer As String, ByVal pAppDate As String, ByVal pIsActive As String, ByVal iCount As Integer) As CitizenServ.Objects.ApplicationCollection
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oCmd As SqlCommand
        Dim oReader As SqlDataReader
        Dim oApplication As Application
        Dim [sTOP] As String
        Dim sFilter As String

        [sTOP] = ""
        If iCount <> -1 Then
            [sTOP] = " TOP " & iCount & " "
        End If
        sFilter = "WHERE 1=1"
        If pAppID <> "" Then
            ' AppID, AppName and the other columns are not qualified with a table alias here, so
            ' they must be unambiguous among the columns of Application.SelectStatement.
            sFilter = sFilter & " AND AppID=@AppID"
        End If
        If pAppName <> "" Then
            sFilter = sFilter & " AND AppName LIKE @AppName"
        End If
        If pAppText <> "" Then
            sFilter = sFilter & " AND AppText LIKE @AppText"
        End If
        If pAppVer <> "" Then
            sFilter = sFilter & " AND AppVer LIKE @AppVer"
        End If
        If pAppDate <> "" Then
            Try
                ' As with actions, the date filter is an equality on the day at midnight, and an
                ' unparseable date silently removes only this filter.
                sFilter = sFilter & " AND AppDate ='" & Convert.ToDateTime(pAppDate).ToString("yyyy-MM-dd") & "'"
            Catch ex As Exception
                ' Eat the exception and do not filter on the DateTime
            End Try
        End If
        If pIsActive <> "" Then
            ' pIsActive is sent as a string and converted by SQL Server to the column type, so for
            ' a bit column "1", "0", "True" or "False" all work.
            sFilter = sFilter & " AND IsActive=@IsActive"
        End If

        oCmd = New SqlCommand("SELECT " & [sTOP] & " " & CitizenServ.Objects.Application.SelectStatement & " " & sFilter & " ORDER BY AppName", oConn)
        If pAppID <> "" Then
            oCmd.Parameters.AddWithValue("@AppID", pAppID)
        End If
        If pAppName <> "" Then
            ' Name, text and version are each a prefix LIKE match with "*" as a wildcard. For
            ' example, "2*" on AppVer matches any version starting with 2.
            oCmd.Parameters.AddWithValue("@AppName", pAppName.Replace("*", "%") & "%")
        End If
        If pAppText <> "" Then
            oCmd.Parameters.AddWithValue("@AppText", pAppText.Replace("*", "%") & "%")
        End If
        If pAppVer <> "" Then
            oCmd.Parameters.AddWithValue("@AppVer", pAppVer.Replace("*", "%") & "%")
        End If
        If pIsActive <> "" Then
            oCmd.Parameters.AddWithValue("@IsActive", pIsActive)
        End If
        oReader = oCmd.ExecuteReader()
        Dim coll As New ApplicationCollection
        While oReader.Read()
            oApplication = New Application()
            oApplication.AppID = Convert.ToInt32(oReader("AppID"))
            oApplication.AppName = "" & oReader("AppName")
            oApplication.AppText = "" & oReader("AppText")
            oApplication.AppVer = "" & oReader("AppVer")
            If DBNull.Value.Equals(oReader("AppDate")) Then
                oApplication.AppDate = Nothing
            Else
                oApplication.AppDate = Convert.ToDateTime(oReader("AppDate"))
            End If
            If DBNull.Value.Equals(oReader("IsActive")) Then
                oApplication.IsActive = False
            Else
                oApplication.IsActive = Convert.ToBoolean(oReader("IsActive"))
            End If

            coll.Add(oApplication)
        End While

        oReader.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Return coll
    End Function
    '==================================================================================================
    Public Shared Function LoadRoleFromDb(ByVal RoleID As Long) As CitizenServ.Objects.Role
        ' Loads one role by id. An unknown id returns a new Role with default fields rather than
        ' Nothing.
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oCmd As SqlCommand
        Dim oReader As SqlDataReader
        Dim oRole As New Role

        oCmd = New SqlCommand("SELECT " & Role.SelectStatement & " WHERE  RoleID=@RoleID", oConn)
        Dim RoleIDParam As New SqlParameter("@RoleID", SqlDbType.Decimal)
        RoleIDParam.Value = RoleID
        oCmd.Parameters.Add(RoleIDParam)

        oReader = oCmd.ExecuteReader()
        If oReader.Read() Then
            oRole.RoleID = Convert.ToInt32(oReader("RoleID"))
            oRole.RoleDescr = "" & oReader("RoleDescr")
            ' AppID and AppText come from the same row as the role, so Role.SelectStatement must
            ' supply both columns or the reader lookup throws.
            oRole.AppID = Convert.ToInt32(oReader("AppID"))
            oRole.AppText = "" & oReader("AppText")
        End If

        oReader.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Return oRole
    End Function
    '==================================================================================================
    Public Shared Function LoadAllRoleFromDb(ByVal iCount As Integer) As CitizenServ.Objects.RoleCollection
        ' Lists roles ordered by RoleDescr, where -1 means all rows and any other count becomes
        ' TOP n applied after the ordering.
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oCmd As SqlCommand
        Dim oReader As SqlDataReader
        Dim oRole As Role
        Dim [sTOP] As String

        [sTOP] = ""
        If iCount <> -1 Then
            [sTOP] = " TOP " & iCount & " "
        End If
        ' The reader is closed before the command and connection are released, in the same order
        ' as the other list loaders.
        oCmd = New SqlCommand("SELECT " & [sTOP] & " " & Role.SelectStatement & " ORDER BY RoleDescr", oConn)
        oReader = oCmd.ExecuteReader()
        Dim coll As New RoleCollection
        While oReader.Read()
            oRole = New Role()
            oRole.RoleID = Convert.ToInt32(oReader("RoleID"))
            oRole.RoleDescr = "" & oReader("RoleDescr")
            oRole.AppID = Convert.ToInt32(oReader("AppID"))
            oRole.AppText = "" & oReader("AppText")

            coll.Add(oRole)
        End While

        oReader.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Return coll
    End Function

End Class
