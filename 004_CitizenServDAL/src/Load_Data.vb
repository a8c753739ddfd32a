' Reads Ota, DD and AppUser records from SQL Server into objects and collections. Each entity has
' three shared functions: a fetch by key, an unfiltered list and a filtered search. Each function
' builds a SELECT from the entity's SelectStatement and runs it on a fresh connection from
' GetNewConnection. It copies each reader row into a new object, mapping NULL columns to False,
' Nothing or an empty string, and returns the result. Each Finally block closes the reader,
' disposes the command and closes the connection, so no connection outlives a call; the list and
' search functions share the iCount rule, where -1 means no row limit.
Imports CitizenServ.Objects
Partial Public Class Load_Data


#Region "business Methods"

#Region "Ota"
    ''' <summary>
    ''' Returns the Ota whose OtaID equals the key. When no row matches, the caller gets the fresh
    ''' Ota built below with its default values, not Nothing.
    ''' </summary>
    Public Shared Function LoadOtaFromDb(ByVal OtaID As Long) As Ota

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim _Ota As New Ota()

        ' Ota.SelectStatement supplies the column list and FROM clause, so the WHERE is appended
        ' right after it. Its result must include every column read below, including NomosDescr
        ' and NomarxDescr.
        command = New SqlClient.SqlCommand("SELECT " & Ota.SelectStatement & " WHERE  OtaID=@OtaID", sqlConnection1)

        ' The Long key is sent as a Decimal parameter, so keys wider than Int32 reach the query
        ' intact. Convert.ToInt32 below throws OverflowException when such a row is read.
        Dim paramOtaID As SqlClient.SqlParameter = New SqlClient.SqlParameter("@OtaID", SqlDbType.Decimal)
        paramOtaID.Value = OtaID
        command.Parameters.Add(paramOtaID)

        Try
        ' ExecuteReader needs an open connection, so GetNewConnection has to return one already
        ' opened.
        reader = command.ExecuteReader()

        ' Only the first returned row is copied; any further rows are ignored.
        If reader.Read() Then
            _Ota.OtaID = Convert.ToInt32(reader("OtaID"))
            ' A NULL flag is read as False, so a missing value and a stored false look the same to
            ' callers.
            If DBNull.Value Is reader("IsDimos") Then

                _Ota.IsDimos = False

            Else

                _Ota.IsDimos = Convert.ToBoolean(reader("IsDimos"))

            End If
            ' Concatenating with an empty string turns a DBNull column into "" instead of
            ' throwing, and keeps other values as their string form.
            _Ota.OtaDescr = "" & reader("OtaDescr")
            If DBNull.Value Is reader("NomosID") Then

                ' Assigning Nothing gives the property its type's default value, which is 0 if the
                ' property is a plain Integer and no value if it is nullable.
                _Ota.NomosID = Nothing

            Else

                _Ota.NomosID = Convert.ToInt32(reader("NomosID"))

            End If
            If DBNull.Value Is reader("NomarxID") Then

                _Ota.NomarxID = Nothing

            Else

                _Ota.NomarxID = Convert.ToInt32(reader("NomarxID"))

            End If
            If DBNull.Value Is reader("OtaPopul") Then

                _Ota.OtaPopul = Nothing

            Else

                _Ota.OtaPopul = Convert.ToInt32(reader("OtaPopul"))

            End If
            If DBNull.Value Is reader("IsSpecialLix") Then

                _Ota.IsSpecialLix = False

            Else

                _Ota.IsSpecialLix = Convert.ToBoolean(reader("IsSpecialLix"))

            End If
            _Ota.Kod_Eklog = "" & reader("Kod_Eklog")
            _Ota.NomosDescr = "" & reader("NomosDescr")
            _Ota.NomarxDescr = "" & reader("NomarxDescr")
        End If

        ' Returning inside Try still runs the Finally block before control leaves the function.
        Return _Ota
        Finally
            ' Resources are released in the order reader, command, connection. The Nothing check
            ' covers the case where ExecuteReader itself threw and no reader exists.
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'UserProcdure

    ''' <summary>
    ''' Lists Ota rows sorted by OtaDescr, with iCount limiting the result and -1 meaning every row.
    ''' </summary>
    Public Shared Function LoadAllOtaFromDb(ByVal iCount As Integer) As OtaCollection

        Dim [sTOP] As String = ""

        ' Example: iCount = 25 gives "SELECT  TOP 25   ...", while iCount = 0 gives TOP 0 and so
        ' an empty collection. The number is written into the SQL text, not bound as a parameter.
        If iCount <> -1 Then

            [sTOP] = " TOP " & iCount & " "

        End If

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As New SqlClient.SqlCommand("SELECT " & [sTOP] & " " & Ota.SelectStatement & " ORDER BY OtaDescr", sqlConnection1)
        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
        reader = command.ExecuteReader()

        Dim _Ota As OtaCollection = New OtaCollection()
        ' Each row becomes a new Ota mapped by the same NULL rules as LoadOtaFromDb. An empty
        ' result yields an empty collection, not Nothing.
        While reader.Read()
            Dim tmp As New Ota()
            tmp.OtaID = Convert.ToInt32(reader("OtaID"))
            If DBNull.Value Is reader("IsDimos") Then

                tmp.IsDimos = False

            Else

                tmp.IsDimos = Convert.ToBoolean(reader("IsDimos"))

            End If
            tmp.OtaDescr = "" & reader("OtaDescr")
            If DBNull.Value Is reader("NomosID") Then

                tmp.NomosID = Nothing

            Else

                tmp.NomosID = Convert.ToInt32(reader("NomosID"))

            End If
            If DBNull.Value Is reader("NomarxID") Then

                tmp.NomarxID = Nothing

            Else

                tmp.NomarxID = Convert.ToInt32(reader("NomarxID"))

            End If
            If DBNull.Value Is reader("OtaPopul") Then

                tmp.OtaPopul = Nothing

            Else

                tmp.OtaPopul = Convert.ToInt32(reader("OtaPopul"))

            End If
            If DBNull.Value Is reader("IsSpecialLix") Then

                tmp.IsSpecialLix = False

            Else

                tmp.IsSpecialLix = Convert.ToBoolean(reader("IsSpecialLix"))

            End If
            tmp.Kod_Eklog = "" & reader("Kod_Eklog")
            tmp.NomosDescr = "" & reader("NomosDescr")
            tmp.NomarxDescr = "" & reader("NomarxDescr")
            _Ota.Add(tmp)
        End While

        Return _Ota
        Finally
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'LoadAll

    ''' <summary>
    ''' Searches Ota rows by any combination of filters. Each argument left as an empty string is
    ''' skipped, and the rest are joined with AND. Results are sorted by OtaDescr and limited by
    ''' iCount as in the unfiltered overload.
    ''' </summary>
    Public Shared Function LoadAllOtaFromDb(ByVal pOtaID As String, ByVal pIsDimos As String, ByVal pOtaDescr As String, ByVal pNomosID As String, ByVal pNomarxID As String, ByVal pOtaPopul As String, ByVal pIsSpecialLix As String, ByVal pKod_Eklog As String, ByVal iCount As Integer) As OtaCollection

        Dim [sTOP] As String = ""

        If iCount <> -1 Then

            [sTOP] = " TOP " & iCount & " "

        End If
        Dim sWhere As String = ""
        Dim params As New List(Of SqlClient.SqlParameter)

        ' Starting with 1=1 lets each filter be appended with a leading AND whichever ones are
        ' present. With no filters the clause matches every row.
        sWhere = "WHERE 1=1"

        If pOtaID <> "" Then

            ' Filter values are bound as string parameters, so SQL Server converts them when
            ' comparing with the column. Text that cannot convert to the column's type makes
            ' ExecuteReader throw.
            sWhere &= " AND T1.OtaID=@pOtaID"
            params.Add(New SqlClient.SqlParameter("@pOtaID", pOtaID))

        End If
        If pIsDimos <> "" Then

            sWhere &= " AND T1.IsDimos=@pIsDimos"
            params.Add(New SqlClient.SqlParameter("@pIsDimos", pIsDimos))

        End If
        If pOtaDescr <> "" Then

            ' Text filters match by prefix: each * becomes the % wildcard and a % is appended, so
            ' "Ath*os" is sent as "Ath%os%".
            sWhere &= " AND T1.OtaDescr LIKE @pOtaDescr"
            params.Add(New SqlClient.SqlParameter("@pOtaDescr", pOtaDescr.Replace("*", "%").Replace("*", "%") & "%"))

        End If
        If pNomosID <> "" Then

            sWhere &= " AND T1.NomosID=@pNomosID"
            params.Add(New SqlClient.SqlParameter("@pNomosID", pNomosID))

        End If
        If pNomarxID <> "" Then

            sWhere &= " AND T1.NomarxID=@pNomarxID"
            params.Add(New SqlClient.SqlParameter("@pNomarxID", pNomarxID))

        End If
        If pOtaPopul <> "" Then

            sWhere &= " AND T1.OtaPopul=@pOtaPopul"
            params.Add(New SqlClient.SqlParameter("@pOtaPopul", pOtaPopul))

        End If
        If pIsSpecialLix <> "" Then

            sWhere &= " AND T1.IsSpecialLix=@pIsSpecialLix"
            params.Add(New SqlClient.SqlParameter("@pIsSpecialLix", pIsSpecialLix))

        End If
        If pKod_Eklog <> "" Then

            sWhere &= " AND T1.Kod_Eklog LIKE @pKod_Eklog"
            params.Add(New SqlClient.SqlParameter("@pKod_Eklog", pKod_Eklog.Replace("*", "%").Replace("*", "%") & "%"))

        End If

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As SqlClient.SqlCommand

        ' The filter columns carry the T1 alias, so Ota.SelectStatement must name its main table
        ' T1 for this statement to run.
        command = New SqlClient.SqlCommand("SELECT " & [sTOP] & " " & Ota.SelectStatement & " " & sWhere & " ORDER BY OtaDescr", sqlConnection1)
        ' Parameters are created only for the filters that were appended, so each @name in sWhere
        ' has exactly one matching parameter.
        command.Parameters.AddRange(params.ToArray())

        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
        reader = command.ExecuteReader()

        Dim _Ota As OtaCollection = New OtaCollection()
        ' Row mapping repeats the other two Ota loaders, so a column change has to be made in all
        ' three.
        While reader.Read()
            Dim tmp As New Ota()
            tmp.OtaID = Convert.ToInt32(reader("OtaID"))
            If DBNull.Value Is reader("IsDimos") Then

                tmp.IsDimos = False

            Else

                tmp.IsDimos = Convert.ToBoolean(reader("IsDimos"))

            End If
            tmp.OtaDescr = "" & reader("OtaDescr")
            If DBNull.Value Is reader("NomosID") Then

                tmp.NomosID = Nothing

            Else

                tmp.NomosID = Convert.ToInt32(reader("NomosID"))

            End If
            If DBNull.Value Is reader("NomarxID") Then

                tmp.NomarxID = Nothing

            Else

                tmp.NomarxID = Convert.ToInt32(reader("NomarxID"))

            End If
            If DBNull.Value Is reader("OtaPopul") Then

                tmp.OtaPopul = Nothing

            Else

                tmp.OtaPopul = Convert.ToInt32(reader("OtaPopul"))

            End If
            If DBNull.Value Is reader("IsSpecialLix") Then

                tmp.IsSpecialLix = False

            Else

                tmp.IsSpecialLix = Convert.ToBoolean(reader("IsSpecialLix"))

            End If
            tmp.Kod_Eklog = "" & reader("Kod_Eklog")
            tmp.NomosDescr = "" & reader("NomosDescr")
            tmp.NomarxDescr = "" & reader("NomarxDescr")
            _Ota.Add(tmp)
        End While

        Return _Ota
        Finally
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'Search

#End Region
#Region "DD"
    ''' <summary>
    ''' Returns the DD with the given DDID, or a default DD when none matches. NULL handling follows
    ''' the Ota loader: flags become False, numbers Nothing and text "".
    ''' </summary>
    Public Shared Function LoadDDFromDb(ByVal DDID As Long) As DD

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim _DD As New DD()

        command = New SqlClient.SqlCommand("SELECT " & DD.SelectStatement & " WHERE  DDID=@DDID", sqlConnection1)

        Dim paramDDID As SqlClient.SqlParameter = New SqlClient.SqlParameter("@DDID", SqlDbType.Decimal)
        paramDDID.Value = DDID
        command.Parameters.Add(paramDDID)

        Try
        reader = command.ExecuteReader()

        If reader.Read() Then
            _DD.DDID = Convert.ToInt32(reader("DDID"))
            ' OtaID links the DD to an Ota. OtaDescr, read at the end, must also be returned by
            ' DD.SelectStatement next to the DD columns.
            If DBNull.Value Is reader("OtaID") Then

                _DD.OtaID = Nothing

            Else

                _DD.OtaID = Convert.ToInt32(reader("OtaID"))

            End If
            _DD.DDDescr = "" & reader("DDDescr")
            _DD.DDXaraktir = "" & reader("DDXaraktir")
            If DBNull.Value Is reader("DDPopul") Then

                _DD.DDPopul = Nothing

            Else

                _DD.DDPopul = Convert.ToInt32(reader("DDPopul"))

            End If
            ' Both flags, DDIsEdra and DDIsDimos, map NULL to False.
            If DBNull.Value Is reader("DDIsEdra") Then

                _DD.DDIsEdra = False

            Else

                _DD.DDIsEdra = Convert.ToBoolean(reader("DDIsEdra"))

            End If
            If DBNull.Value Is reader("DDIsDimos") Then

                _DD.DDIsDimos = False

            Else

                _DD.DDIsDimos = Convert.ToBoolean(reader("DDIsDimos"))

            End If
            _DD.OtaDescr = "" & reader("OtaDescr")
        End If

        Return _DD
        Finally
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'UserProcdure

    ''' <summary>
    ''' Lists DD rows sorted by DDDescr; iCount = -1 means no limit, and any other value is written
    ''' in as TOP n.
    ''' </summary>
    Public Shared Function LoadAllDDFromDb(ByVal iCount As Integer) As DDCollection

        Dim [sTOP] As String = ""

        If iCount <> -1 Then

            [sTOP] = " TOP " & iCount & " "

        End If

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As New SqlClient.SqlCommand("SELECT " & [sTOP] & " " & DD.SelectStatement & " ORDER BY DDDescr", sqlConnection1)
        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
        reader = command.ExecuteReader()

        Dim _DD As DDCollection = New DDCollection()
        ' Each row is mapped by the same rules as LoadDDFromDb and added in the order the query
        ' returns.
        While reader.Read()
            Dim tmp As New DD()
            tmp.DDID = Convert.ToInt32(reader("DDID"))
            If DBNull.Value Is reader("OtaID") Then

                tmp.OtaID = Nothing

            Else

                tmp.OtaID = Convert.ToInt32(reader("OtaID"))

            End If
            tmp.DDDescr = "" & reader("DDDescr")
            tmp.DDXaraktir = "" & reader("DDXaraktir")
            If DBNull.Value Is reader("DDPopul") Then

                tmp.DDPopul = Nothing

            Else

                tmp.DDPopul = Convert.ToInt32(reader("DDPopul"))

            End If
            If DBNull.Value Is reader("DDIsEdra") Then

                tmp.DDIsEdra = False

            Else

                tmp.DDIsEdra = Convert.ToBoolean(reader("DDIsEdra"))

            End If
            If DBNull.Value Is reader("DDIsDimos") Then

                tmp.DDIsDimos = False

            Else

                tmp.DDIsDimos = Convert.ToBoolean(reader("DDIsDimos"))

            End If
            tmp.OtaDescr = "" & reader("OtaDescr")
            _DD.Add(tmp)
        End While

        Return _DD
        Finally
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'LoadAll

    ''' <summary>
    ''' Filtered DD search where empty-string arguments are ignored and the rest are joined with
    ''' AND. DDDescr and DDXaraktir match by prefix with * as a wildcard, while the ID, population
    ''' and flag filters test equality.
    ''' </summary>
    Public Shared Function LoadAllDDFromDb(ByVal pDDID As String, ByVal pOtaID As String, ByVal pDDDescr As String, ByVal pDDXaraktir As String, ByVal pDDPopul As String, ByVal pDDIsEdra As String, ByVal pDDIsDimos As String, ByVal iCount As Integer) As DDCollection

        Dim [sTOP] As String = ""

        If iCount <> -1 Then

            [sTOP] = " TOP " & iCount & " "

        End If
        Dim sWhere As String = ""
        Dim params As New List(Of SqlClient.SqlParameter)

        sWhere = "WHERE 1=1"

        If pDDID <> "" Then

            sWhere &= " AND T1.DDID=@pDDID"
            params.Add(New SqlClient.SqlParameter("@pDDID", pDDID))

        End If
        If pOtaID <> "" Then

            sWhere &= " AND T1.OtaID=@pOtaID"
            params.Add(New SqlClient.SqlParameter("@pOtaID", pOtaID))

        End If
        If pDDDescr <> "" Then

            sWhere &= " AND T1.DDDescr LIKE @pDDDescr"
            params.Add(New SqlClient.SqlParameter("@pDDDescr", pDDDescr.Replace("*", "%").Replace("*", "%") & "%"))

        End If
        If pDDXaraktir <> "" Then

            sWhere &= " AND T1.DDXaraktir LIKE @pDDXaraktir"
            params.Add(New SqlClient.SqlParameter("@pDDXaraktir", pDDXaraktir.Replace("*", "%").Replace("*", "%") & "%"))

        End If
        If pDDPopul <> "" Then

            sWhere &= " AND T1.DDPopul=@pDDPopul"
            params.Add(New SqlClient.SqlParameter("@pDDPopul", pDDPopul))

        End If
        If pDDIsEdra <> "" Then

            sWhere &= " AND T1.DDIsEdra=@pDDIsEdra"
            ' Flag filters are compared as given, so the caller must pass text SQL Server can
            ' convert to the column's type.
            params.Add(New SqlClient.SqlParameter("@pDDIsEdra", pDDIsEdra))

        End If
        If pDDIsDimos <> "" Then

            sWhere &= " AND T1.DDIsDimos=@pDDIsDimos"
            params.Add(New SqlClient.SqlParameter("@pDDIsDimos", pDDIsDimos))

        End If

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As SqlClient.SqlCommand

        ' Ordering by DDDescr matches the unfiltered overload, so both return rows in the same
        ' sequence.
        command = New SqlClient.SqlCommand("SELECT " & [sTOP] & " " & DD.SelectStatement & " " & sWhere & " ORDER BY DDDescr", sqlConnection1)
        command.Parameters.AddRange(params.ToArray())

        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
        reader = command.ExecuteReader()

        Dim _DD As DDCollection = New DDCollection()
        While reader.Read()
            Dim tmp As New DD()
            tmp.DDID = Convert.ToInt32(reader("DDID"))
            If DBNull.Value Is reader("OtaID") Then

                tmp.OtaID = Nothing

            Else

                tmp.OtaID = Convert.ToInt32(reader("OtaID"))

            End If
            tmp.DDDescr = "" & reader("DDDescr")
            tmp.DDXaraktir = "" & reader("DDXaraktir")
            If DBNull.Value Is reader("DDPopul") Then

                tmp.DDPopul = Nothing

            Else

                tmp.DDPopul = Convert.ToInt32(reader("DDPopul"))

            End If
            If DBNull.Value Is reader("DDIsEdra") Then

                tmp.DDIsEdra = False

            Else

                tmp.DDIsEdra = Convert.ToBoolean(reader("DDIsEdra"))

            End If
            If DBNull.Value Is reader("DDIsDimos") Then

                tmp.DDIsDimos = False

            Else

                tmp.DDIsDimos = Convert.ToBoolean(reader("DDIsDimos"))

            End If
            tmp.OtaDescr = "" & reader("OtaDescr")
            _DD.Add(tmp)
        End While

        Return _DD
        Finally
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'Search

#End Region
#Region "AppUser"
    ''' <summary>
    ''' Returns the AppUser with the given UserID, or a default AppUser when none matches. The WHERE
    ''' uses the T1 alias that AppUser.SelectStatement must define.
    ''' </summary>
    Public Shared Function LoadAppUserFromDb(ByVal UserID As Long) As AppUser

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim _AppUser As New AppUser()

        command = New SqlClient.SqlCommand("SELECT " & AppUser.SelectStatement & " WHERE  T1.UserID=@UserID", sqlConnection1)

        Dim paramUserID As SqlClient.SqlParameter = New SqlClient.SqlParameter("@UserID", SqlDbType.Decimal)
        paramUserID.Value = UserID
        command.Parameters.Add(paramUserID)

        Try
        reader = command.ExecuteReader()

        If reader.Read() Then
            _AppUser.UserID = Convert.ToInt32(reader("UserID"))
            ' A UserPass containing # is passed through DecryptText, and any other value is kept
            ' as stored. CType on a NULL UserPass throws InvalidCastException, so this row must
            ' carry a value.
            If InStr(CType(reader("UserPass"), String), "#") <> 0 Then

                _AppUser.UserPass = "" & DecryptText(CType(reader("UserPass"), String))

            Else

                _AppUser.UserPass = "" & reader("UserPass")

            End If
            _AppUser.UserName = "" & reader("UserName")
            _AppUser.UserFullName = "" & reader("UserFullName")
            ' UserPassNT is always passed through DecryptText; a NULL column is first turned into
            ' an empty string.
            _AppUser.UserPassNT = DecryptText("" & reader("UserPassNT"))
            _AppUser.UserNameNT = "" & reader("UserNameNT")
        End If

        Return _AppUser
        Finally
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'UserProcdure

    ''' <summary>
    ''' Lists AppUsers sorted by UserFullName. It uses the same iCount rule as the other list
    ''' loaders and the same password handling as LoadAppUserFromDb.
    ''' </summary>
    Public Shared Function LoadAllAppUserFromDb(ByVal iCount As Integer) As AppUserCollection

        Dim [sTOP] As String = ""

        If iCount <> -1 Then

            [sTOP] = " TOP " & iCount & " "

        End If

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As New SqlClient.SqlCommand("SELECT " & [sTOP] & " " & AppUser.SelectStatement & " ORDER BY UserFullName", sqlConnection1)
        Dim _AppUser As AppUser = Nothing
        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
        reader = command.ExecuteReader()

        Dim _AppUsers As AppUserCollection = New AppUserCollection()
        While reader.Read()
            Dim tmp As New AppUser()
            tmp.UserID = Convert.ToInt32(reader("UserID"))
            If InStr(CType(reader("UserPass"), String), "#") <> 0 Then

                tmp.UserPass = "" & DecryptText(CType(reader("UserPass"), String))

            Else

                tmp.UserPass = "" & reader("UserPass")

            End If
            tmp.UserName = "" & reader("UserName")
            tmp.UserFullName = "" & reader("UserFullName")
            tmp.UserPassNT = DecryptText("" & reader("UserPassNT"))
            tmp.UserNameNT = "" & reader("UserNameNT")
            _AppUsers.Add(tmp)
        End While

        Return _AppUsers
        Finally
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'LoadAll

    ''' <summary>
    ''' Filtered AppUser search whose text filters behave differently from the other searches.
    ''' UserPass and UserName get no trailing %, so they match the whole value unless the caller
    ''' adds *. The two password filters are compared in encrypted form.
    ''' </summary>
    Public Shared Function LoadAllAppUserFromDb(ByVal pUserID As String, ByVal pUserPass As String, ByVal pUserName As String, ByVal pUserFullName As String, ByVal pUserPassNT As String, ByVal pUserNameNT As String, ByVal iCount As Integer) As AppUserCollection

        Dim [sTOP] As String = ""

        If iCount <> -1 Then

            [sTOP] = " TOP " & iCount & " "

        End If
        Dim sWhere As String = ""
        Dim params As New List(Of SqlClient.SqlParameter)

        sWhere = "WHERE 1=1"

        If pUserID <> "" Then

            sWhere &= " AND T1.UserID=@pUserID"
            params.Add(New SqlClient.SqlParameter("@pUserID", pUserID))

        End If
        If pUserPass <> "" Then

            sWhere &= " AND T1.UserPass LIKE @pUserPass"
            ' Wildcards are converted and apostrophes removed before EncryptText, so the whole
            ' pattern is encrypted. LIKE then compares that encrypted text, not the plain value,
            ' with the stored column.
            params.Add(New SqlClient.SqlParameter("@pUserPass", EncryptText(pUserPass.Replace("*", "%").Replace("'", ""))))

        End If
        If pUserName <> "" Then

            sWhere &= " AND T1.UserName LIKE @pUserName"
            ' Example: "jo*" becomes "jo%" and matches names starting with jo, while "jo" matches
            ' only a name equal to jo.
            params.Add(New SqlClient.SqlParameter("@pUserName", pUserName.Replace("*", "%").Replace("'", "")))

        End If
        If pUserFullName <> "" Then

            sWhere &= " AND T1.UserFullName LIKE @pUserFullName"
            ' Unlike UserName, a % is appended here, so "Mar" matches any full name that starts
            ' with Mar.
            params.Add(New SqlClient.SqlParameter("@pUserFullName", pUserFullName.Replace("*", "%").Replace("*", "%").Replace("*", "%") & "%"))

        End If
        If pUserPassNT <> "" Then

            sWhere &= " AND T1.UserPassNT LIKE @pUserPassNT"
            ' The % is appended after encryption, so the encrypted pattern is matched as a prefix
            ' of the stored column.
            params.Add(New SqlClient.SqlParameter("@pUserPassNT", EncryptText(pUserPassNT.Replace("*", "%").Replace("*", "%")) & "%"))

        End If
        If pUserNameNT <> "" Then

            sWhere &= " AND T1.UserNameNT LIKE @pUserNameNT"
            params.Add(New SqlClient.SqlParameter("@pUserNameNT", pUserNameNT.Replace("*", "%").Replace("*", "%") & "%"))

        End If

        Dim sqlConnection1 As SqlClient.SqlConnection = GetNewConnection()
        Dim command As SqlClient.SqlCommand

        ' Results are ordered by UserID here, whereas LoadAllAppUserFromDb(iCount) orders by
        ' UserFullName.
        command = New SqlClient.SqlCommand("SELECT " & [sTOP] & " " & AppUser.SelectStatement & " " & sWhere & " ORDER BY UserID", sqlConnection1)
        command.Parameters.AddRange(params.ToArray())

        Dim _AppUser As AppUser = Nothing
        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
        reader = command.ExecuteReader()

        Dim _AppUsers As AppUserCollection = New AppUserCollection()
        While reader.Read()
            Dim tmp As New AppUser()
            tmp.UserID = Convert.ToInt32(reader("UserID"))
            ' Same rule as the single-user loader: a # in UserPass marks text to decrypt, and
            ' UserPassNT is always decrypted.
            If InStr(CType(reader("UserPass"), String), "#") <> 0 Then

                tmp.UserPass = "" & DecryptText(CType(reader("UserPass"), String))

            Else

                tmp.UserPass = "" & reader("UserPass")

            End If
            tmp.UserName = "" & reader("UserName")
            tmp.UserFullName = "" & reader("UserFullName")
            tmp.UserPassNT = DecryptText("" & reader("UserPassNT"))
            tmp.UserNameNT = "" & reader("UserNameNT")
            _AppUsers.Add(tmp)
        End While

        Return _AppUsers
        Finally
            If reader IsNot Nothing Then reader.Close()
            command.Dispose()
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

    End Function 'Search

#End Region
#End Region

End Class
