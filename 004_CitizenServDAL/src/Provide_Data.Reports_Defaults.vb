' Writes rows to the report and settings tables: the single-statement Torlafen_Ota_Params update,
' Torlafen_Reports with their Torlafen_Report_Parameters, Torlafen_DefaultValues,
' Torlafen_Signatures and Torlafen_Argies. Each method builds one SqlCommand on a connection from
' GetNewConnection, binds typed parameters copied from the passed object, runs ExecuteNonQuery and
' closes and disposes the connection in Finally. No method calls Open, so every command relies on
' GetNewConnection handing back an open connection. The three Add functions read LastIdentity on
' the same connection before it closes, and DeleteSqlReport alone can run inside a caller's
' connection and transaction.
Imports CitizenServ.Objects
Imports System.Data.SqlClient

Partial Public Class Provide_Data


    ''' <summary>
    ''' Writes every field of e in one UPDATE. Text fields go through "" &amp; so a Nothing string
    ''' is stored as an empty string, while the two ID fields turn Nothing into SQL NULL.
    ''' </summary>
    Public Shared Sub UpdateSqlOta_Params(ByVal e As Ota_Params)
        ' ************************************************************
        ' * Αποθήκευση της Αλφαβητικής Παραμέτρου στην Βάση Δεδομένων *
        ' ************************************************************

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'ενημερώνομε τα στοιχεία στο Αλφαβητικό
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection
        Dim str As String

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        ' There is no WHERE clause, so every row of Torlafen_Ota_Params receives these values, OTA_ID
        ' included.
        str = "UPDATE Torlafen_Ota_Params " _
          & "SET OTA_IsDimos=@OTA_IsDimos, " _
          & "OTA_Text=@OTA_Text, " _
          & "OTA_Name=@OTA_Name, " _
          & "OTA_Name_Gen=@OTA_Name_Gen, " _
          & "OTA_Nomarxia=@OTA_Nomarxia, " _
          & "OTA_Perifereia=@OTA_Perifereia, " _
          & "OTA_DD_ID=@OTA_DD_ID, " _
          & "OTA_ID=@OTA_ID"
        objRetVal.CommandText = str

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@OTA_IsDimos", SqlDbType.Bit)
        ' IIf returns the Object 1 or 0, which the Bit parameter stores as true or false: a True
        ' flag becomes 1.
        FProcessParam.Value = IIf(e.Ota_IsDImos, 1, 0)
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@OTA_Text", SqlDbType.NVarChar, 50)
        ' Concatenating with "" gives a real string even when the property is Nothing (Nothing
        ' gives "", "X" gives "X"), so the parameter is never left without a value.
        FProcessParam.Value = "" & e.Ota_Text
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@OTA_Name", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.Ota_Name
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@OTA_Name_Gen", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.Ota_Name_Gen
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@OTA_Nomarxia", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.Ota_Nomarxia
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@OTA_Perifereia", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.Ota_Perifereia
        objRetVal.Parameters.Add(FProcessParam)

        FProcessParam = New SqlParameter("@Ota_DD_ID", SqlDbType.Decimal)
        ' A parameter whose Value is Nothing counts as not supplied and makes the command fail, so
        ' DBNull.Value is used to send an explicit NULL.
        If e.Ota_DD_ID Is Nothing Then
            FProcessParam.Value = DBNull.Value
        Else
            FProcessParam.Value = e.Ota_DD_ID
        End If
        objRetVal.Parameters.Add(FProcessParam)

        FProcessParam = New SqlParameter("@Ota_ID", SqlDbType.Decimal)
        If e.Ota_ID Is Nothing Then
            FProcessParam.Value = DBNull.Value
        Else
            FProcessParam.Value = e.Ota_ID
        End If
        objRetVal.Parameters.Add(FProcessParam)


        ' Whether ExecuteNonQuery succeeds or throws, Finally closes and disposes the connection
        ' this method created.
        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub




#Region "Report"
    ''' <summary>
    ''' Inserts a new report row and returns the ID that LastIdentity reads afterward. Tag_Name and
    ''' Changed are set here, not taken from e.
    ''' </summary>
    Public Shared Function AddSqlReport(ByVal e As Report) As Long
        ' ******************************************************
        ' * Εισαγωγή νέας Αναφοράς στην Βάση Δεδομένων *
        ' ******************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection
        ' The -1 start value is replaced only after a successful insert; a failure rethrows, so
        ' callers never receive -1 from a failed INSERT.
        AddSqlReport = -1

        cn = GetNewConnection()
        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "INSERT INTO Torlafen_Reports (ReportTitle, SQLQuery, ReportType, Sequence, ReportFileName, ReportCategory, Tag_Name, Changed) VALUES (@ReportTitle, @SQLQuery, @ReportType, @Sequence, @ReportFileName, @ReportCategory, @Tag_Name, @Changed)"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@ReportTitle", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.ReportTitle
        objRetVal.Parameters.Add(FProcessParam)
        ' No size is given, so the parameter size comes from the length of the query text and long
        ' SQL is not cut to a fixed width.
        FProcessParam = New SqlParameter("@SQLQuery", SqlDbType.NVarChar)
        FProcessParam.Value = "" & e.SQLQuery
        objRetVal.Parameters.Add(FProcessParam)
        ' Input text longer than Size is cut to Size. ReportType keeps 100 characters here, as
        ' in UpdateSqlReport.
        FProcessParam = New SqlParameter("@ReportType", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.ReportType
        objRetVal.Parameters.Add(FProcessParam)
        ' Sequence is bound as Decimal, so e.Sequence must be convertible to a number when the
        ' command runs.
        FProcessParam = New SqlParameter("@Sequence", SqlDbType.Decimal)
        FProcessParam.Value = e.Sequence
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ReportFileName", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.ReportFileName
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ReportCategory", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.ReportCategory
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Tag_Name", SqlDbType.NVarChar, 50)
        ' The tag comes from MaxReport_TagName, called while building the command and before the
        ' INSERT runs. UpdateSqlReport never writes Tag_Name, so the tag set here stays with the
        ' row.
        FProcessParam.Value = MaxReport_TagName()
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Changed", SqlDbType.Bit)
        ' Every insert marks the row as changed. UpdateSqlReport does the same on each save.
        FProcessParam.Value = True
        objRetVal.Parameters.Add(FProcessParam)


        Try
            objRetVal.ExecuteNonQuery()

            ' LastIdentity gets the same connection, and it runs before Finally closes it, so the
            ' read happens in the session that ran the INSERT.
            AddSqlReport = LastIdentity(cn)

        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try


        Exit Function
    End Function
    ''' <summary>
    ''' Overwrites the editable columns of the row whose ReportID equals e.ReportID. If no row
    ''' matches, nothing changes and no error is raised.
    ''' </summary>
    Public Shared Sub UpdateSqlReport(ByVal e As Report)
        ' ******************************************************
        ' * Αποθήκευση της Αναφοράς στην Βάση Δεδομένων *
        ' ******************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "UPDATE Torlafen_Reports SET ReportTitle=@ReportTitle, SQLQuery=@SQLQuery, ReportType=@ReportType, Sequence=@Sequence, ReportFileName=@ReportFileName, ReportCategory=@ReportCategory, Changed=@Changed WHERE ReportID=@ReportID"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@ReportTitle", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.ReportTitle
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@SQLQuery", SqlDbType.NVarChar)
        FProcessParam.Value = "" & e.SQLQuery
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ReportType", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.ReportType
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Sequence", SqlDbType.Decimal)
        FProcessParam.Value = e.Sequence
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ReportFileName", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.ReportFileName
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ReportCategory", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.ReportCategory
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ReportID", SqlDbType.Decimal)
        ' This is the only value in the WHERE clause; the other parameters supply the new column
        ' values.
        FProcessParam.Value = e.ReportID
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Changed", SqlDbType.Bit)
        FProcessParam.Value = True
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Removes a report and its parameter rows. When pCN is given, the caller owns that connection
    ''' (and pTrans), and this method leaves it open.
    ''' </summary>
    Public Shared Sub DeleteSqlReport(ByVal ReportID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)
        ' ******************************************************
        ' * Διαγραφή της Αναφοράς από την Βάση Δεδομένων *
        ' ******************************************************

        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection
        Dim dbParam As SqlParameter

        ' Only a connection created here is closed in Finally; a borrowed pCN stays open so the
        ' caller can go on using it or commit its transaction.
        If pCN Is Nothing Then
            cn = GetNewConnection()
        Else
            cn = pCN
        End If

        objRetVal = New SqlCommand
        objRetVal.Connection = cn

        ' The library requires pTrans to belong to the command's connection, so pass pTrans only
        ' together with the pCN it was started on.
        If Not pTrans Is Nothing Then objRetVal.Transaction = pTrans

        Try
            ' The same command object runs two statements, so its parameter list is cleared before
            ' each one; otherwise @ReportID would be added twice.
            objRetVal.Parameters.Clear()
            ' Parameter rows are deleted before the report row, so no Torlafen_Report_Parameters
            ' row is left pointing at a removed ReportID.
            objRetVal.CommandText = " DELETE FROM Torlafen_Report_Parameters WHERE ReportID=@ReportID"
            dbParam = New SqlParameter("@ReportID", SqlDbType.Decimal)
            ' ReportID arrives as a String and is converted to Decimal when the command executes.
            ' For example "42" becomes 42, and non-numeric text fails at ExecuteNonQuery.
            dbParam.Value = ReportID
            objRetVal.Parameters.Add(dbParam)
            objRetVal.ExecuteNonQuery()

            ' Without pTrans the two deletes commit separately, so a failure here comes after the
            ' parameter rows are already gone.
            objRetVal.Parameters.Clear()
            objRetVal.CommandText = " DELETE FROM Torlafen_Reports WHERE ReportID=@ReportID"
            dbParam = New SqlParameter("@ReportID", SqlDbType.Decimal)
            dbParam.Value = ReportID
            objRetVal.Parameters.Add(dbParam)
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            ' This tests pCN rather than cn, so only the connection this method opened itself is
            ' released.
            If pCN Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try


    End Sub
#End Region


#Region "ReportParameter"
    ''' <summary>
    ''' Inserts one parameter row under e.ReportID. Unlike the other Add methods it returns no new
    ''' ID, so callers that need ParameterID must read it back some other way.
    ''' </summary>
    Public Shared Sub AddSqlReportParameter(ByVal e As ReportParameter)
        ' ******************************************************
        ' * Εισαγωγή νέας Παραμέτρου Αναφοράς στην Βάση Δεδομένων *
        ' ******************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "INSERT INTO Torlafen_Report_Parameters (ReportID, Caption, Name, ParameterType, SQLQuery, Sequence) VALUES (@ReportID, @Caption, @Name, @ParameterType, @SQLQuery, @Sequence)"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@ReportID", SqlDbType.Decimal)
        ' e.ReportID links the parameter to its report. DeleteSqlReport and
        ' DeleteSqlReportParametersForReport later find the rows through this column.
        FProcessParam.Value = e.ReportID
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Caption", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.Caption
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Name", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.Name
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ParameterType", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.ParameterType
        objRetVal.Parameters.Add(FProcessParam)
        ' The size is left open for the same reason as the report's SQLQuery: the length of the
        ' stored query decides it.
        FProcessParam = New SqlParameter("@SQLQuery", SqlDbType.NVarChar)
        FProcessParam.Value = "" & e.SQLQuery
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Sequence", SqlDbType.Decimal)
        FProcessParam.Value = e.Sequence
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Updates the row matched by e.ParameterID. ReportID is also written, so this can move a
    ''' parameter to a different report.
    ''' </summary>
    Public Shared Sub UpdateSqlReportParameter(ByVal e As ReportParameter)
        ' ******************************************************
        ' * Αποθήκευση της Παραμέτρου Αναφοράς στην Βάση Δεδομένων *
        ' ******************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "UPDATE Torlafen_Report_Parameters SET ReportID=@ReportID, Caption=@Caption, Name=@Name, ParameterType=@ParameterType, SQLQuery=@SQLQuery, Sequence=@Sequence WHERE ParameterID=@ParameterID"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@ReportID", SqlDbType.Decimal)
        FProcessParam.Value = e.ReportID
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Caption", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.Caption
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Name", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.Name
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ParameterType", SqlDbType.NVarChar, 100)
        FProcessParam.Value = "" & e.ParameterType
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@SQLQuery", SqlDbType.NVarChar)
        FProcessParam.Value = "" & e.SQLQuery
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@Sequence", SqlDbType.Decimal)
        FProcessParam.Value = e.Sequence
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@ParameterID", SqlDbType.Decimal)
        ' ParameterID is the only key in the WHERE clause; a value that matches no row leaves the
        ' table unchanged.
        FProcessParam.Value = e.ParameterID
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Deletes a single parameter row by ParameterID on its own connection, with no transaction.
    ''' </summary>
    Public Shared Sub DeleteSqlReportParameter(ByVal ParameterID As String)
        ' ******************************************************
        ' * Διαγραφή της Παραμέτρου Αναφοράς από την Βάση Δεδομένων *
        ' ******************************************************

        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "DELETE FROM Torlafen_Report_Parameters WHERE ParameterID=@ParameterID"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@ParameterID", SqlDbType.Decimal)
        ' The String ID is converted to Decimal at execution time, in the same way as in
        ' DeleteSqlReport.
        FProcessParam.Value = ParameterID
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Runs the same statement as the first step of DeleteSqlReport on a private connection and
    ''' leaves the Torlafen_Reports row in place. This suits replacing a report's parameter list
    ''' before new AddSqlReportParameter calls.
    ''' </summary>
    Public Shared Sub DeleteSqlReportParametersForReport(ByVal ReportID As String)
        ' ******************************************************
        ' * Διαγραφή του Παραμέτρων της Αναφοράς από την Βάση Δεδομένων *
        ' ******************************************************

        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "DELETE FROM Torlafen_Report_Parameters WHERE ReportID=@ReportID"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@ReportID", SqlDbType.Decimal)
        FProcessParam.Value = ReportID
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub
#End Region


#Region "DefaultValue"
    ''' <summary>
    ''' Inserts one default value and returns the ID from LastIdentity, following the same pattern
    ''' as AddSqlReport.
    ''' </summary>
    Public Shared Function AddSqlDefaultValue(ByVal e As DefaultValue) As Long
        ' ******************************************************
        ' * Εισαγωγή νέας DefaultValue στην Βάση Δεδομένων *
        ' ******************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection
        AddSqlDefaultValue = -1

        cn = GetNewConnection()
        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "INSERT INTO Torlafen_DefaultValues (  AppID , DefValueName , DefValue ) VALUES (@AppID ,@DefValueName ,@DefValue )"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@AppID", SqlDbType.Decimal)
        ' A Nothing AppID is stored as NULL; any other value is sent as Decimal.
        If e.AppID Is Nothing Then
            FProcessParam.Value = DBNull.Value
        Else
            FProcessParam.Value = e.AppID
        End If
        objRetVal.Parameters.Add(FProcessParam)
        ' Name and value are each sent as NVarChar(255); longer text is cut to 255 characters.
        FProcessParam = New SqlParameter("@DefValueName", SqlDbType.NVarChar, 255)
        FProcessParam.Value = "" & e.DefValueName
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@DefValue", SqlDbType.NVarChar, 255)
        FProcessParam.Value = "" & e.DefValue
        objRetVal.Parameters.Add(FProcessParam)


        Try
            objRetVal.ExecuteNonQuery()

            ' As in AddSqlReport, the identity is read on the still-open connection before Finally
            ' closes it.
            AddSqlDefaultValue = LastIdentity(cn)

        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try


        Exit Function
    End Function
    ''' <summary>
    ''' Rewrites AppID, name and value of the row matched by e.DefValID. A Nothing AppID clears the
    ''' column to NULL.
    ''' </summary>
    Public Shared Sub UpdateSqlDefaultValue(ByVal e As DefaultValue)
        ' ******************************************************
        ' * Αποθήκευση της DefaultValue στην Βάση Δεδομένων *
        ' ******************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "UPDATE Torlafen_DefaultValues SET AppID=@AppID, DefValueName=@DefValueName, DefValue=@DefValue WHERE DefValID=@DefValID"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@AppID", SqlDbType.Decimal)
        If e.AppID Is Nothing Then
            FProcessParam.Value = DBNull.Value
        Else
            FProcessParam.Value = e.AppID
        End If
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@DefValueName", SqlDbType.NVarChar, 255)
        FProcessParam.Value = "" & e.DefValueName
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@DefValue", SqlDbType.NVarChar, 255)
        FProcessParam.Value = "" & e.DefValue
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@DefValID", SqlDbType.Decimal)
        FProcessParam.Value = e.DefValID
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Sets DefValue by name instead of by ID. AppID is ignored, so every row with that
    ''' DefValueName is updated, and a name with no row changes nothing. This method does not insert
    ''' a missing row.
    ''' </summary>
    Public Shared Sub UpdateSqlDefaultValue_ByValName(ByVal e As DefaultValue)
        ' ******************************************************
        ' * Αποθήκευση της DefaultValue στην Βάση Δεδομένων *
        ' ******************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        ' DefValueName is matched exactly as sent, after the "" & step; a Nothing name therefore
        ' matches rows whose name is an empty string.
        objRetVal.CommandText = "UPDATE Torlafen_DefaultValues SET DefValue=@DefValue WHERE DefValueName=@DefValueName"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@DefValueName", SqlDbType.NVarChar, 255)
        FProcessParam.Value = "" & e.DefValueName
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@DefValue", SqlDbType.NVarChar, 255)
        FProcessParam.Value = "" & e.DefValue
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            ' Failures are written to the console and rethrown, so the caller can tell
            ' whether the value was saved.
            Console.WriteLine(ex.Message)
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Deletes one default value by its DefValID, which arrives as a String and is converted to
    ''' Decimal.
    ''' </summary>
    Public Shared Sub DeleteSqlDefaultValue(ByVal DefValID As String)
        ' ******************************************************
        ' * Διαγραφή της DefaultValue από την Βάση Δεδομένων *
        ' ******************************************************

        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "DELETE FROM Torlafen_DefaultValues WHERE DefValID=@DefValID"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@DefValID", SqlDbType.Decimal)
        FProcessParam.Value = DefValID
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub
#End Region


#Region "Torlafen Signatures"

    ''' <summary>
    ''' Inserts a signature and returns its new ID from LastIdentity. S_Def is stored as a 1 or 0
    ''' bit.
    ''' </summary>
    Public Shared Function AddSqlTorlafen_Signatures(ByVal e As Torlafen_Signatures) As Long
        ' ******************************************************************
        ' * Εισαγωγή νέας Υπογραφής από το αλφαβητικό στην Βάση Δεδομένων *
        ' ******************************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection
        AddSqlTorlafen_Signatures = -1

        cn = GetNewConnection()
        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "INSERT INTO Torlafen_Signatures (S_Title, S_Text, S_Def) VALUES (@S_Title, @S_Text, @S_Def)"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@S_Title", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.S_Title
        objRetVal.Parameters.Add(FProcessParam)
        ' S_Text is bound as NText, so the text has no fixed size limit here, unlike the
        ' 50-character title.
        FProcessParam = New SqlParameter("@S_Text", SqlDbType.NText)
        FProcessParam.Value = "" & e.S_Text
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@S_Def", SqlDbType.Bit)
        ' As in UpdateSqlOta_Params, True is sent as 1 and False as 0.
        FProcessParam.Value = IIf(e.S_Def, 1, 0)
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
            AddSqlTorlafen_Signatures = LastIdentity(cn)

        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Exit Function
    End Function
    ''' <summary>
    ''' Overwrites title, text and flag of the row matched by e.S_ID. S_Def is written as given, and
    ''' no other row's S_Def is changed here.
    ''' </summary>
    Public Shared Sub UpdateSqlTorlafen_Signatures(ByVal e As Torlafen_Signatures)
        ' ******************************************************************
        ' * Αποθήκευση της Υπογραφής από το αλφαβητικό στην Βάση Δεδομένων *
        ' ******************************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "UPDATE Torlafen_Signatures SET S_Title=@S_Title, S_Text=@S_Text, S_Def=@S_Def WHERE S_ID=@S_ID"

        Dim FProcessParam As SqlParameter
        FProcessParam = New SqlParameter("@S_Title", SqlDbType.NVarChar, 50)
        FProcessParam.Value = "" & e.S_Title
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@S_Text", SqlDbType.NText)
        FProcessParam.Value = "" & e.S_Text
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@S_Def", SqlDbType.Bit)
        FProcessParam.Value = IIf(e.S_Def, 1, 0)
        objRetVal.Parameters.Add(FProcessParam)
        FProcessParam = New SqlParameter("@S_ID", SqlDbType.Decimal)
        ' S_ID is the only key in the WHERE clause; the other parameters supply the new values.
        FProcessParam.Value = e.S_ID
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Deletes one signature inside a local transaction started on the connection from
    ''' GetNewConnection.
    ''' </summary>
    Public Shared Sub DeleteSqlTorlafen_Signatures(ByVal S_ID As String)
        ' ***************************************************************************
        ' * Διαγραφή της Υπογραφής από το αλφαβητικό από την Βάση Δεδομένων *
        ' ***************************************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection = GetNewConnection

        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        ' BeginTransaction needs an open connection, so the transaction starts before the command
        ' runs. Every command on this connection must then carry oTrans, which the next line sets.
        Dim oTrans As SqlTransaction = cn.BeginTransaction()
        objRetVal.Transaction = oTrans

        objRetVal.CommandText = "DELETE FROM Torlafen_Signatures WHERE S_ID=@S_ID"

        Dim FProcessParam As SqlParameter

        FProcessParam = New SqlParameter("@S_ID", SqlDbType.Decimal)
        FProcessParam.Value = S_ID
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
            ' Commit runs only after the delete succeeds; any exception skips it and goes to the
            ' rollback below.
            oTrans.Commit()
        Catch ex As Exception
            ' A failing rollback is swallowed, so the exception rethrown to the caller is the one
            ' from the delete or commit.
            Try
                oTrans.Rollback()
            Catch inner As Exception

            End Try

            Throw ex
        Finally
            ' The connection is closed before the transaction object is disposed; by then the
            ' transaction has already been committed or rolled back.
            cn.Close()
            cn.Dispose()
            oTrans.Dispose()
        End Try

    End Sub
#End Region

#Region "Argies"

    ''' <summary>
    ''' Inserts one row into Torlafen_Argies and returns nothing; unlike the other Add methods it
    ''' does not call LastIdentity.
    ''' </summary>
    Public Shared Sub AddSqlTorlafen_Argies(ByVal e As Torlafen_Argies)
        ' ******************************************************************
        ' * Εισαγωγή νέας Αργίας από το αλφαβητικό στην Βάση Δεδομένων *
        ' ******************************************************************
        Dim objRetVal As SqlCommand
        Dim cn As SqlConnection
        Dim d As Long = -1

        cn = GetNewConnection()
        objRetVal = New SqlCommand
        objRetVal.Connection = cn
        objRetVal.CommandText = "INSERT INTO Torlafen_Argies (Arg_Date, Arg_Descr) VALUES (@Arg_Date, @Arg_Descr)"

        Dim FProcessParam As SqlParameter
        ' e.Arg_Date is sent as DateTime, time part included; nothing here strips the time.
        FProcessParam = New SqlParameter("@Arg_Date", SqlDbType.DateTime)
        FProcessParam.Value = e.Arg_Date
        objRetVal.Parameters.Add(FProcessParam)
        ' Unlike the other text fields in this class, the description is bound as VarChar(50), not
        ' NVarChar, so it is sent as non-Unicode text.
        FProcessParam = New SqlParameter("@Arg_Descr", SqlDbType.VarChar, 50)
        FProcessParam.Value = "" & e.Arg_Descr
        objRetVal.Parameters.Add(FProcessParam)

        Try
            objRetVal.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

#End Region

End Class
