Imports CitizenServ.Objects
Imports System.Data.SqlClient

Imports System.Environment
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

Imports System.Security.Cryptography

''' <summary>
''' Holds process-wide shared settings and helper routines. Every database helper here opens its own
''' connection through GetNewConnection, so ConString must be set with SetConString before any of
''' them run.
''' </summary>
Public Class Globals
    ''' <summary>
    ''' Connection string for the OleDb database that MaxUpdateVersion reads. It is separate from
    ''' ConString.
    ''' </summary>
    Public Shared Update_ConString As String
    Public Shared Database_Ver As Integer
    Public Shared Update_MaxVer As Integer

    Public Shared Prot_ConString As String = ""
    ''' <summary>
    ''' Application id written to every audit row and used to filter update scripts in
    ''' MaxUpdateVersion.
    ''' </summary>
    Public Shared App_ID As Integer = 90

    Public Shared UserName As String
    ''' <summary>
    ''' Stored as AL_UserID in every AuditLog row.
    ''' </summary>
    Public Shared User_ID As Integer

    Public Shared Email_Server, Email_UserName, Email_Passwd As String
    Public Shared Email_ServerOS_Linux As Boolean

    'Flags
    Public Shared Do_Trace As Boolean = False
    Public Shared Prot_Connected As Boolean

    Public Structure PortalMembers
        Public Server_Name As String
        Public Db_Name As String
        Public Db_User As String
        Public TB_Name As String
        Public EDUserID As Integer
        Public U_Name As String
        Public U_Pass As String
        Public U_EMail As String
        Public U_FirstName As String
        Public U_LastName As String
        Public U_bWRequest As String
        Public U_isCitizen As String
        Public Dim_AA As String
        Public Dim_Merida As String
        Public WU_Tel As String
        Public WU_Mobile As String
        Public WU_AT As String
        Public AU_Address As String
        Public AU_Area As String
        Public AU_TK As String
        Public AU_City As String
        Public AU_Nomos As String
        Public AU_Country As String
    End Structure

    ''' <summary>
    ''' Clear_Resources reads a file path from column 0 of each row. The table is created here with
    ''' no columns, so whoever fills it must define that column first.
    ''' </summary>
    Public Shared Files_To_Delete As New DataTable("Files_To_Delete")

    ''' <summary>
    ''' Read by GetNewConnection on every call and set through SetConString.
    ''' </summary>
    Public Shared ConString As String
    Public Shared Dimos As String
    Public Shared Mode_Demo As Boolean

    Public Shared Assembly_Ver As String
    Public Shared Framework_Ver As String
    Public Shared WinTemp_Folder As String

    ''' <summary>
    ''' Counts working days strictly after dt1 up to and including dt2, skipping Saturdays, Sundays
    ''' and dates that Check_Argies reports; for example, Friday to the next Monday gives 1. When
    ''' dt1 is later than dt2, the same count runs from dt2 and is returned negated. It does not
    ''' load the holiday list itself, so holidays are skipped only if Load_Argies ran earlier;
    ''' otherwise Check_Argies returns False.
    ''' </summary>
    Public Shared Function Compute_Ergasimes(ByVal dt1 As Date, ByVal dt2 As Date) As Integer
        Dim i As Integer = 1
        Dim cj As Integer

        If (dt1.Equals("") = True Or dt2.Equals("") = True) Then
            Return 0
        End If
        If (dt1 <= dt2) Then
            Do While dt1 < dt2
                dt1 = dt1.AddDays(1)
                If Not (dt1.DayOfWeek = DayOfWeek.Sunday) AndAlso Not (dt1.DayOfWeek = DayOfWeek.Saturday) AndAlso Not Check_Argies(dt1) Then
                    cj += 1
                End If
            Loop
        Else
            Do While dt1 > dt2
                dt2 = dt2.AddDays(1)
                If Not (dt2.DayOfWeek = DayOfWeek.Sunday) AndAlso Not (dt2.DayOfWeek = DayOfWeek.Saturday) AndAlso Not Check_Argies(dt2) Then
                    cj += 1
                End If
            Loop
            cj = -cj
        End If
        Return cj
    End Function

    ''' <summary>
    ''' Returns the date d working days after dt, reloading the holiday list first. tdate walks
    ''' forward one day per pass. On a weekend or holiday, i is stepped back so the pass does not
    ''' count and inc grows; on a working day, dt jumps by inc to catch up with tdate. Example: dt a
    ''' Friday and d=1, Saturday and Sunday raise inc to 3, then Monday moves dt by 3 to Monday. d=0
    ''' returns Nothing, which for Date is its default value; a negative d skips the loop and
    ''' returns dt unchanged.
    ''' </summary>
    Public Shared Function Compute_Date_WithArgies(ByVal dt As Date, ByVal d As Integer) As Date
        Dim i As Integer
        Dim inc As Integer = 1
        Dim tdate As Date = dt
        If d = 0 Then
            Return Nothing
        End If
        Load_Argies()
        For i = 1 To d
            tdate = tdate.AddDays(1)
            If (tdate.DayOfWeek = DayOfWeek.Sunday OrElse tdate.DayOfWeek = DayOfWeek.Saturday OrElse Check_Argies(tdate)) Then
                i -= 1
                inc += 1
            Else
                dt = dt.AddDays(inc)
                inc = 1
            End If
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Holiday table filled by Load_Argies with one entry per database row. Column 0 holds the date
    ''' text that Check_Argies parses; column 1 holds the second column of the source table.
    ''' </summary>
    Public Shared Argies(,) As String
    ''' <summary>
    ''' Replaces Argies with the first two columns of every row in Torlafen_Argies. If the query
    ''' returns no rows, Argies keeps whatever it held before.
    ''' </summary>
    Public Shared Sub Load_Argies()
        Dim i As Integer
        Dim cn As SqlConnection = GetNewConnection()
        Dim da As SqlDataAdapter
        Dim ds As New DataSet()
        Try
            da = New SqlDataAdapter("select * from Torlafen_Argies", cn)
            da.Fill(ds)
            da.Dispose()

            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ReDim Argies(ds.Tables(0).Rows.Count - 1, 1)
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        Argies(i, 0) = CType(ds.Tables(0).Rows(i)(0), String)
                        Argies(i, 1) = CType(ds.Tables(0).Rows(i)(1), String)
                    Next
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ds.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks for dt among the holiday dates by comparing both as yyyy-MM-dd text, so the time of
    ''' day is ignored. Returns False when Argies has not been loaded or nothing matches. A stored
    ''' value that Convert.ToDateTime cannot parse raises an exception.
    ''' </summary>
    Public Shared Function Check_Argies(ByVal dt As Date) As Boolean
        Dim i As Integer
        Try
            If (dt.Equals("") = False) AndAlso Argies IsNot Nothing Then
                For i = 0 To Argies.GetUpperBound(0)
                    If Convert.ToDateTime(Argies(i, 0)).ToString("yyyy-MM-dd") = Convert.ToDateTime(dt).ToString("yyyy-MM-dd") Then
                        Return True
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the UTF-8 bytes of input as Base64; for example, "ab" becomes "YWI=".
    ''' </summary>
    Public Shared Function EncodeBase64(ByVal input As String) As String
        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(input)
        EncodeBase64 = Convert.ToBase64String(bytes)
    End Function

    ''' <summary>
    ''' Turns any object that XmlSerializer can handle into a DataSet whose tables are inferred from
    ''' the produced XML.
    ''' </summary>
    Public Shared Function Convert_ObjectToDS(ByVal obj As Object) As DataSet
        Dim x As New XmlSerializer(obj.GetType())
        Dim ms As New MemoryStream()
        Dim ds As New DataSet()
        x.Serialize(ms, obj)
        ' Rewinds after writing so that ReadXml starts from the beginning of the stream instead of
        ' its end.
        ms.Position = 0
        ds.ReadXml(ms)
        Return ds
    End Function

    ''' <summary>
    ''' Writes one row to Torlafen_AuditLog tagged with App_ID, User_ID, the machine name, pAction,
    ''' and WhoCalls as the table name. Curr_DataObj, when given, is stored as XmlSerializer output
    ''' bytes, but only the U_R and I_R actions include that column; D_R, R_D and U_D record just
    ''' the record id.
    ''' </summary>
    Public Shared Sub AuditLog(ByVal WhoCalls As String, ByVal Curr_DataObj As Object, ByVal pAction As String, ByVal Rec_ID As String)
        Dim cn As SqlConnection = GetNewConnection()
        Dim buffer As Byte() = Nothing
        Dim qstr As String = ""
        Dim cm As SqlCommand = Nothing
        Dim id As Integer
        Dim fs As FileStream = Nothing
        Dim ms As New MemoryStream()


        Try
            If Not Curr_DataObj Is Nothing Then
                Dim x As New XmlSerializer(Curr_DataObj.GetType())
                x.Serialize(ms, Curr_DataObj)
                buffer = New [Byte](ms.Length) {}
                buffer = CType(ms.ToArray(), [Byte]())
            End If

            ' CommandText is filled by the action branch below. With any other action code it
            ' stays empty and ExecuteNonQuery throws.
            cm = New SqlCommand(qstr, cn)

            If pAction = "U_R" Then  'Modification -----------------------------------------------
                cm.CommandText = "Insert into Torlafen_AuditLog (AL_AppID, AL_UserID, AL_PC_Name, AL_Action, AL_Table, AL_Data_Curr, AL_Rec_ID, AL_DateIn) values (@AL_AppID, @AL_UserID, @AL_PC_Name, @AL_Action, @AL_Table, @AL_Data_Curr, @AL_Rec_ID, getdate())"
                cm.Parameters.AddWithValue("@AL_Rec_ID", Rec_ID)
                If Not buffer Is Nothing Then
                    cm.Parameters.AddWithValue("@AL_Data_Curr", buffer)
                Else
                    cm.Parameters.Add("@AL_Data_Curr", SqlDbType.VarBinary).Value = DBNull.Value
                End If
            ElseIf pAction = "D_R" Then 'Deletion ---------------------------------------------
                cm.CommandText = "Insert into Torlafen_AuditLog (AL_AppID, AL_UserID, AL_PC_Name, AL_Action, AL_Table, AL_Rec_ID, AL_DateIn) values (@AL_AppID, @AL_UserID, @AL_PC_Name, @AL_Action, @AL_Table, @AL_Rec_ID, getdate())"
                cm.Parameters.AddWithValue("@AL_Rec_ID", Rec_ID)
            ElseIf pAction = "I_R" Then 'Insertion ---------------------------------------------
                cm.CommandText = "Insert into Torlafen_AuditLog (AL_AppID, AL_UserID, AL_PC_Name, AL_Action, AL_Table, AL_Data_Curr, AL_Rec_ID, AL_DateIn) values (@AL_AppID, @AL_UserID, @AL_PC_Name, @AL_Action, @AL_Table, @AL_Data_Curr, @AL_Rec_ID, getdate())"
                cm.Parameters.AddWithValue("@AL_Rec_ID", Rec_ID)
                If Not buffer Is Nothing Then
                    cm.Parameters.AddWithValue("@AL_Data_Curr", buffer)
                Else
                    cm.Parameters.Add("@AL_Data_Curr", SqlDbType.VarBinary).Value = DBNull.Value
                End If
            ElseIf pAction = "R_D" Then 'Reading ---------------------------------------------
                cm.CommandText = "Insert into Torlafen_AuditLog (AL_AppID, AL_UserID, AL_PC_Name, AL_Action, AL_Table, AL_Rec_ID, AL_DateIn) values (@AL_AppID, @AL_UserID, @AL_PC_Name, @AL_Action, @AL_Table, @AL_Rec_ID, getdate())"
                cm.Parameters.AddWithValue("@AL_Rec_ID", Rec_ID)
            ElseIf pAction = "U_D" Then 'Update ---------------------------------------------
                cm.CommandText = "Insert into Torlafen_AuditLog (AL_AppID, AL_UserID, AL_PC_Name, AL_Action, AL_Table, AL_Rec_ID, AL_DateIn) values (@AL_AppID, @AL_UserID, @AL_PC_Name, @AL_Action, @AL_Table, @AL_Rec_ID, getdate())"
                cm.Parameters.AddWithValue("@AL_Rec_ID", Rec_ID)
            End If

            ' These parameters are common to every branch. Because they are named, their order
            ' relative to the branch-specific ones does not matter.
            cm.Parameters.AddWithValue("@AL_AppID", App_ID)
            cm.Parameters.AddWithValue("@AL_UserID", User_ID)
            cm.Parameters.AddWithValue("@AL_PC_Name", System.Environment.MachineName)
            cm.Parameters.AddWithValue("@AL_Action", pAction)
            cm.Parameters.AddWithValue("@AL_Table", WhoCalls)
            cm.ExecuteNonQuery()
            ' Reads @@IDENTITY on the same connection right after the insert, since that value is
            ' scoped to the session.
            cm.CommandText = "select @@IDENTITY"
            id = CInt(cm.ExecuteScalar())
        Catch ex As Exception
            Throw ex
        Finally
            If cm IsNot Nothing Then cm.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Tries to delete every file listed in column 0 of Files_To_Delete. Each failure is ignored so
    ''' the remaining files are still attempted, and the rows stay in the table afterwards.
    ''' </summary>
    Public Shared Sub Clear_Resources()
        Dim j As Integer
        For j = 0 To Files_To_Delete.Rows.Count - 1
            Try
                File.Delete(CType(Files_To_Delete.Rows(j)(0), String))
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Removes every picture row whose RecID and TableName both match. The connection is closed in
    ''' Finally even when the command fails.
    ''' </summary>
    Public Shared Sub DeleteSqlTorlafen_Pic(ByVal pID As String, ByVal pTable As String)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cm As SqlCommand
        Try
            cm = New SqlCommand("Delete from Torlafen_Pic where RecID=@RecID and TableName=@TableName", cn)
            cm.Parameters.AddWithValue("@RecID", pID)
            cm.Parameters.AddWithValue("@TableName", pTable)
            cm.ExecuteReader()
            cm.Dispose()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Proposes the next report tag: the current maximum Tag_Name plus one, padded to two
    ''' characters with a leading zero. Example: a maximum of 7 gives "08" and a maximum of 12 gives
    ''' "13"; an empty table, with a NULL maximum, gives "01".
    ''' </summary>
    Public Shared Function MaxReport_TagName() As String
        Dim cn As SqlConnection = GetNewConnection()
        Dim dr As SqlDataReader
        Try
            Dim cm As New SqlCommand("select max(Tag_Name) as M_T from Torlafen_Reports", cn)
            dr = cm.ExecuteReader()
            If dr.Read Then
                If Not DBNull.Value Is dr("M_T") Then
                    ' Relies on late-bound addition, so the column value is converted to a number
                    ' before 1 is added.
                    MaxReport_TagName = CType((dr("M_T") + 1), String)
                    MaxReport_TagName = CType(IIf(MaxReport_TagName.Length = 1, CType(0, String) + MaxReport_TagName, MaxReport_TagName), String)
                Else
                    MaxReport_TagName = "01"
                End If
            Else
                MaxReport_TagName = "01"
            End If
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites stored user passwords into the EncryptText format. With no argument every user row
    ''' is processed; otherwise only rows whose UserPass equals pUserPass are processed.
    ''' </summary>
    Public Shared Sub Fix_OLDUserPASSWDS(Optional ByVal pUserPass As String = "")
        Dim cn As SqlConnection = GetNewConnection()
        Dim cm As SqlCommand = CType(Nothing, SqlCommand)
        Dim au As New AppUser
        Try
            If (pUserPass = "") Then
                cm = New SqlCommand("SELECT * from TorlaFen_User", cn)
            Else
                cm = New SqlCommand("SELECT * from TorlaFen_User where UserPass = @UserPass", cn)
                cm.Parameters.AddWithValue("@UserPass", pUserPass)
            End If
            ' Each update is sent through GetDataSet, which opens its own connection, because this
            ' connection stays busy with the open reader until the loop ends.
            Dim dr As SqlDataReader = cm.ExecuteReader()
            Dim i As Integer
            While (dr.Read)
                Dim str As String = ""
                'Fill AppUser obj------------------------
                au = New AppUser
                au.UserID = Convert.ToInt32(dr("UserID"))
                au.UserPass = "" & dr("UserPass")

                ' A value made of hex codes each followed by "#" (it contains "#" and ends with
                ' one) is decoded with no offset, so "41#42#" becomes "AB". Any other value is
                ' taken as plain text, and either way the result then goes through EncryptText.
                If au.UserPass <> "" Then
                    Dim p_array() As String = Split(CType(au.UserPass, String), "#")
                    If InStr(CType(au.UserPass, String), "#", CompareMethod.Text) <> 0 AndAlso p_array(p_array.Length - 1) = "" Then
                        For i = 0 To p_array.Length - 1
                            If p_array(i) <> "" Then
                                str &= Chr(CType(Val("&H" & p_array(i)), Integer))
                            End If
                        Next
                        Dim p As Object = str(0)
                        ' When the first decoded character tests equal to Nothing, the stored
                        ' value is used as the plain text instead.
                        If p = Nothing Then
                            str = CType(au.UserPass, String)
                        End If
                    Else
                        str = CType(au.UserPass, String)
                    End If
                    'encrypt UserPONO--------------------------------------------------------
                    str = EncryptText(str)
                    'update AppUser entry ---------------------------------------------------
                    GetDataSet("update Torlafen_User set UserPass = '" & str & "' where UserID=" & au.UserID)
                End If
            End While
            dr.Close()
        Catch ex As Exception
            Throw ex
        Finally
            cm.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the highest S_ID among Scripts rows for App_ID that have S_Data = -1 and a
    ''' statement, read through OleDb with Update_ConString. A NULL maximum returns 0, and so does
    ''' the case where no row is read, because the function value is then never set.
    ''' </summary>
    Public Shared Function MaxUpdateVersion(ByVal STRPath As String) As Integer
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim cm As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        cn.ConnectionString = Update_ConString
        Try
            cn.Open()
            cm = New System.Data.OleDb.OleDbCommand("SELECT max(S_ID) as MaxID from Scripts where (S_Statement is not Null or S_Statement <> '') and S_Data = -1 and S_App_ID = " & CStr(App_ID), cn)
            dr = cm.ExecuteReader()
            ' Disposing the command here leaves the reader usable, because the connection stays
            ' open until Finally.
            cm.Dispose()
            If dr.Read Then
                MaxUpdateVersion = CInt(IIf(dr("MaxID") Is System.DBNull.Value, 0, dr("MaxID")))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If dr IsNot Nothing Then dr.Close()
            cn.Close()
            cn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Inserts or updates the default value named pDefValueName for pAppID. An insert returns the
    ''' value from AddSqlDefaultValue. An update changes only the first matching entry and returns
    ''' -1.
    ''' </summary>
    Public Shared Function SetDefaultValue(ByVal pAppID As Integer, ByVal pDefValueName As String, ByVal pDefValue As String) As Integer
        SetDefaultValue = -1
        'Checking default value existance
        Dim dvc As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", CType(pAppID, String), pDefValueName, "", -1)
        Dim dv As DefaultValue
        If (dvc.Count = 0) Then 'Insert ---------------------------------------------
            dv = New DefaultValue
            dv.AppID = pAppID
            dv.DefValueName = pDefValueName
            dv.DefValue = pDefValue
            'Add Default value
            SetDefaultValue = CInt(Provide_Data.AddSqlDefaultValue(dv))
        Else    'Update ----------------------------
            dv = dvc.Item(0)
            dv.DefValue = pDefValue
            Provide_Data.UpdateSqlDefaultValue(dv)
        End If
    End Function

    ''' <summary>
    ''' Returns all rows of Torlafen_Signatures flagged S_Def = 1, which may be more than one.
    ''' </summary>
    Public Shared Function Get_Def_Signature() As DataSet
        Dim cn As SqlConnection = GetNewConnection()
        Dim da As SqlDataAdapter = Nothing
        Dim ds As New DataSet
        Try
            da = New SqlDataAdapter("select * from Torlafen_Signatures where S_Def = 1", cn)
            da.Fill(ds)
        Catch ex As Exception
            Throw ex
        Finally
            da.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Splits a connection string on ";", replaces the value of each part containing Server,
    ''' Database, User ID or Password with its EncryptText form, then rejoins the parts. The value
    ''' starts after the first "=" of the part, and the key is rewritten as the literal name; other
    ''' parts pass through unchanged. Example: "Server=db;Timeout=5" becomes "Server=" plus
    ''' EncryptText("db"), followed by ";Timeout=5".
    ''' </summary>
    Public Shared Function Encrypt_Constring(ByVal s As String) As String
        Dim s1 As String = ""
        Dim i As Integer
        Dim cs() As String = Split(s, ";")
        If cs.Length > 0 Then
            For i = 0 To cs.Length - 1
                If InStr(cs(i), "Server") > 0 Then
                    cs(i) = "Server=" & EncryptText(Mid(cs(i), InStr(cs(i), "=") + 1))
                End If
                If InStr(cs(i), "Database") > 0 Then
                    cs(i) = "Database=" & EncryptText(Mid(cs(i), InStr(cs(i), "=") + 1))
                End If
                If InStr(cs(i), "User ID") > 0 Then
                    cs(i) = "User ID=" & EncryptText(Mid(cs(i), InStr(cs(i), "=") + 1))
                End If
                If InStr(cs(i), "Password") > 0 Then
                    cs(i) = "Password=" & EncryptText(Mid(cs(i), InStr(cs(i), "=") + 1))
                End If
            Next
            s1 &= cs(0)
            For i = 1 To cs.Length - 1
                s1 &= ";" & cs(i)
            Next
        End If
        Return s1
    End Function

    ''' <summary>
    ''' Inverse of Encrypt_Constring for the same four keys. Because DecryptText returns input that
    ''' is not in its encoded form unchanged, a plain connection string passes through as is.
    ''' </summary>
    Public Shared Function Decrypt_Constring(ByVal s As String) As String
        Dim s1 As String = ""
        Dim i As Integer
        Dim cs() As String = Split(s, ";")
        If cs.Length > 0 Then
            For i = 0 To cs.Length - 1
                If InStr(cs(i), "Server") > 0 Then
                    cs(i) = "Server=" & DecryptText(Mid(cs(i), InStr(cs(i), "=") + 1))
                End If
                If InStr(cs(i), "Database") > 0 Then
                    cs(i) = "Database=" & DecryptText(Mid(cs(i), InStr(cs(i), "=") + 1))
                End If
                If InStr(cs(i), "User ID") > 0 Then
                    cs(i) = "User ID=" & DecryptText(Mid(cs(i), InStr(cs(i), "=") + 1))
                End If
                If InStr(cs(i), "Password") > 0 Then
                    cs(i) = "Password=" & DecryptText(Mid(cs(i), InStr(cs(i), "=") + 1))
                End If
            Next
            s1 += cs(0)
            For i = 1 To cs.Length - 1
                s1 += ";" & cs(i)
            Next
        End If
        Return s1
    End Function

    ''' <summary>
    ''' Encodes each character as the hex of its character code plus 5, followed by "#"; for
    ''' example, "AB" (65, 66) becomes "46#47#". An empty input gives an empty result.
    ''' </summary>
    Public Shared Function EncryptText(ByVal str As String) As String
        Dim i As Integer
        Dim t As String = ""
        For i = 1 To Len(str)
            t &= Hex(Asc((Mid(str, i, 1))) + 5) & "#"
        Next
        EncryptText = t
    End Function

    ''' <summary>
    ''' Reverses EncryptText, decoding only input that contains "#" and ends with "#": each hex part
    ''' minus 5 becomes one character, so "46#47#" gives "AB". Any other input is returned
    ''' unchanged, and so is the input when the decoded first character tests equal to Nothing.
    ''' </summary>
    Public Shared Function DecryptText(ByVal str As String) As String
        Dim p_array() As String = Split(str, "#")
        Dim i As Integer
        Dim S As String = ""
        If InStr(str, "#", CompareMethod.Text) <> 0 AndAlso p_array(p_array.Length - 1) = "" Then
            For i = 0 To p_array.Length - 1
                If p_array(i) <> "" Then
                    S &= Chr(CType(Val("&H" & p_array(i)) - 5, Integer))
                End If
            Next
            Dim p As Object = S(0)
            If p = Nothing Then
                DecryptText = str
            Else
                DecryptText = S
            End If
        Else
            DecryptText = str
        End If
    End Function

    ''' <summary>
    ''' Stores path as Icon_Dimou on every row of Torlafen_Ota_Params, since the update has no WHERE
    ''' clause.
    ''' </summary>
    Public Shared Sub Icon_Dimou(ByVal path As String)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cm As New SqlCommand
        cm.Connection = cn
        cm.CommandText = "Update Torlafen_Ota_Params set Icon_Dimou = @Icon_Dimou"
        cm.Parameters.AddWithValue("@Icon_Dimou", path)
        Dim dr As SqlDataReader = cm.ExecuteReader()
        dr.Close()
        cm.Dispose()
        cn.Dispose()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Sets Do_T to enable on every row of Torlafen_Ota_Params; Check_Trace_State reads it back
    ''' into Do_Trace.
    ''' </summary>
    Public Shared Sub Enable_Trace(ByVal enable As Integer)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cm As New SqlCommand
        cm.Connection = cn
        cm.CommandText = "Update Torlafen_Ota_Params set Do_T = " & enable
        Dim dr As SqlDataReader = cm.ExecuteReader()
        dr.Close()
        cm.Dispose()
        cn.Dispose()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Sets Do_Trace from Do_T of the first row returned: zero or no row gives False, and any other
    ''' value gives True.
    ''' </summary>
    Public Shared Sub Check_Trace_State()
        Dim cn As SqlConnection = GetNewConnection()
        Dim cm As New SqlCommand()
        Dim dr As SqlDataReader = Nothing
        Try
            cm.Connection = cn
            cm.CommandText = "Select Do_T from Torlafen_Ota_Params"
            dr = cm.ExecuteReader()
            If dr.Read Then
                Dim do_t As Integer = CInt(dr("Do_T"))
                If do_t = 0 Then
                    Do_Trace = False
                Else
                    Do_Trace = True
                End If
            Else
                Do_Trace = False
            End If
        Finally
            If dr IsNot Nothing Then dr.Close()
            cm.Dispose()
            cn.Dispose()
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up sn in the file at spath and returns a status code. It returns 9318 when the file is
    ''' missing and 9918 when no line matches. A matching line with a version lower than ver gives
    ''' 9945, and a matching line with a version of at least ver gives 2222.
    ''' </summary>
    Public Shared Function Check_Sn(ByVal sn As String, ByVal ver As String, ByVal spath As String) As Integer
        Dim Result As Integer
        Dim p_array() As String
        Dim i As Integer
        Dim str As String
        Dim sn1, v As String
        If Dir(spath) <> "" Then
            Result = 1
            Dim reader As StreamReader = New StreamReader(spath)
            Do
                ' The final ReadLine returns Nothing. Split turns that into one empty part, so the
                ' inner loop exits at once before the Do loop ends.
                str = reader.ReadLine()
                sn1 = ""
                v = ""
                Dim mark As Integer = 0
                ' Each line is a series of "#"-separated numbers, and each number plus 1 gives one
                ' character. Values before the first 31 form the serial, while 31 and everything
                ' after it form the version; 31 becomes a space, which Trim removes. An empty part
                ' ends the line.
                p_array = Split(str, "#")
                For i = 0 To UBound(p_array)
                    If Len(p_array(i)) = 0 Then
                        Exit For
                    End If
                    If CDbl(p_array(i)) <> 31 And mark = 0 Then
                        sn1 &= Chr(CInt(CDbl(p_array(i)) + 1))
                    Else
                        v &= Chr(CInt(CDbl(p_array(i)) + 1))
                        mark = 1
                    End If
                Next
                If sn1 = sn Then
                    ' This is a string comparison, so "10" sorts below "9". A later matching line
                    ' can still raise Result from 2 to 3.
                    If Trim(v) >= ver Then
                        Result = 3
                        Exit Do
                    Else
                        Result = 2
                    End If
                End If
            Loop While Not str Is Nothing
            reader.Close()
            If Result = 1 Then
                Return 9918
            ElseIf Result = 2 Then
                Return 9945
            Else
                Return 2222
            End If
        Else
            Return 9318
        End If
    End Function

    ''' <summary>
    ''' Returns the number of rows in Table, capped at 20 by the TOP clause. Table is inserted into
    ''' the SQL text as given.
    ''' </summary>
    Public Shared Function Demo_Count(ByVal Table As String) As Single
        Dim cn As SqlConnection = GetNewConnection()
        Dim da As New SqlDataAdapter("Select top 20 * from " & Table, cn)
        Dim ds As New DataSet()
        da.Fill(ds)
        If Not da Is Nothing AndAlso Not ds.Tables Is Nothing Then
            Demo_Count = ds.Tables(0).Rows.Count
        End If
        da.Dispose()
        ds.Dispose()
        cn.Dispose()
        cn.Close()
    End Function

    ''' <summary>
    ''' Checks a nine-digit number. The first eight digits are weighted 256, 128, …, 2 (2 to the
    ''' power of 8 minus the position), and the sum is taken modulo 11 with 10 mapped to 0. The
    ''' result must equal the ninth digit. Example: "123456783" sums to 1004, and 1004 mod 11 is 3,
    ''' so it is accepted.
    ''' </summary>
    Public Shared Function AFM_IsValid(ByVal VatId As String) As Boolean
        Dim r As Single
        Dim c As Byte
        Dim cd As Integer
        Dim lValC As Integer = 0
        If VatId.Length <> 9 Then
            Return False
        End If
        For c = 0 To 8
            If VatId(c) < "0"c OrElse VatId(c) > "9"c Then
                Return False
            End If
        Next c
        For c = 0 To 7
            lValC = CInt(lValC + 2 ^ (8 - c) * CInt(VatId.Substring(c, 1)))
        Next c
        r = lValC Mod 11
        If r = 10 Then
            cd = 0
        Else
            cd = CInt(r)
        End If
        If cd <> CInt(VatId.Substring(8, 1)) Then
            Return False
        End If
        Return True
    End Function

    Public Shared Sub SetConString(ByVal s As String)
        ConString = s
    End Sub

    ''' <summary>
    ''' Returns a new connection already opened with ConString. If opening fails, the error is only
    ''' written to the console and the closed connection is still returned, so the caller's first
    ''' command on it throws.
    ''' </summary>
    Public Shared Function GetNewConnection() As SqlConnection
        Dim result As New SqlConnection(ConString)
        Try
            result.Open()
        Catch ex As System.Data.SqlClient.SqlException
            System.Console.WriteLine(ex.Message)
        Catch e As Exception
            System.Console.WriteLine(e.Message)
        End Try
        Return result
    End Function

    Public Shared Function LastIdentity(ByVal cn As SqlClient.SqlConnection) As Long
        Dim id As Long = -1
        Dim cm As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT @@IDENTITY as NewID", cn)
        Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
        If dr.Read Then
            id = Convert.ToInt32(dr("NewID"))
        End If
        dr.Close()
        Return id
    End Function

    'Get Data using string sql---------------------------------------------------------------------------
    Public Shared Function GetDataSet(ByVal sql As String) As DataSet
        Dim i As Integer
        Dim cn As SqlConnection = GetNewConnection()
        Dim da As SqlDataAdapter
        Dim ds As New DataSet()
        Dim sa() As String
        da = New SqlDataAdapter
        Try
            ' Splits sql at each "-GO-" marker and fills every part into the same DataSet over one
            ' connection, so a later part sees the session effects of earlier ones.
            sa = Split(sql, "-GO-")
            For i = 0 To sa.Length - 1
                da = New SqlDataAdapter(sa(i), cn)
                da.Fill(ds)
            Next
        Catch ex As Exception
            Throw ex
        Finally
            da.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Runs sql as a single non-query batch with an 1800-second timeout. Unlike GetDataSet, it does
    ''' not split on "-GO-".
    ''' </summary>
    Public Shared Sub SetDataSet(ByVal sql As String)
        Dim cn As SqlConnection = GetNewConnection()
        Dim cm As New SqlCommand
        Try
            cm.CommandText = sql
            cm.CommandTimeout = 1800
            cm.Connection = cn
            cm.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cm.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

End Class
