' Reads report definitions, report parameters, default values, signatures and Torlafen_Argies rows
' from SQL Server into object-model instances and collections. Each method gets its own connection
' from Globals.GetNewConnection and builds a SELECT from the type's shared select text, which
' supplies the column list and FROM clause. It binds key or filter values as parameters, copies
' each row's columns into a new object with fixed fallbacks for nulls, then closes the reader,
' disposes the command and closes the connection. No state is shared between calls. Key lookups
' return one object, the iCount overloads return collections, and the string-filter overloads add
' one AND condition per non-empty filter.
Imports System.Data.SqlClient

Imports CitizenServ.Objects

Partial Public Class Load_Data

    ''' <summary>
    ''' When no row matches, the Report comes back holding only what its constructor sets; when
    ''' several rows match, only the first one read is used.
    ''' </summary>
    Public Shared Function LoadReportsFromDb(ByVal ReportID As Int64) As Report

        ' ExecuteReader is called later without Open, so this relies on GetNewConnection returning
        ' a connection that is already open.
        Dim cn As SqlConnection = Globals.GetNewConnection()
        ' Report.SelectStatement must end with its FROM clause and carry no WHERE of its own,
        ' because the key condition is appended directly after it.
        Dim cmd As New SqlCommand("SELECT " + Report.SelectStatement + " WHERE  ReportID=@ReportID", cn)

        ' The Int64 key is bound as a Decimal parameter rather than spliced into the SQL text.
        Dim prm As New SqlParameter("@ReportID", SqlDbType.Decimal)
        prm.Value = ReportID
        cmd.Parameters.Add(prm)

        Dim dr As SqlDataReader = Nothing
        ' Try/Finally closes the reader, command and connection even when the query or a
        ' conversion throws. The Return inside Try runs the Finally block before control leaves.
        Try
        dr = cmd.ExecuteReader()

        Dim obj As New Report()

        If dr.Read Then
            ' The key argument is Int64, but the stored ID is read with Convert.ToInt32, so an ID
            ' above 2147483647 raises OverflowException here.
            obj.ReportID = Convert.ToInt32(dr("ReportID"))
            ' Concatenating with "" turns a DBNull column into an empty string, so these text
            ' properties hold a String after a read even when the column is null.
            obj.ReportTitle = "" & dr("ReportTitle")
            obj.SQLQuery = "" & dr("SQLQuery")
            obj.ReportType = "" & dr("ReportType")
            obj.ReportFileName = "" & dr("ReportFileName")
            obj.ReportCategory = "" & dr("ReportCategory")

            ' Convert.ToInt32 throws on DBNull, so a null Sequence is tested first and given 1.
            If DBNull.Value Is dr("Sequence") Then
                obj.Sequence = 1
            Else
                obj.Sequence = Convert.ToInt32(dr("Sequence"))
            End If

        End If

        Return obj

        Finally
        ' dr is still Nothing when ExecuteReader itself threw, hence the check. The reader is
        ' closed before the connection it reads from.
        If dr IsNot Nothing Then dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        End Try

    End Function 'LoadReportsFromDb

    ''' <summary>
    ''' iCount of -1 adds no limit; any other value is written into a TOP clause. For example, 25
    ''' gives SELECT TOP 25 ... ORDER BY Sequence, and 0 gives an empty collection. Rows are ordered
    ''' by the database's handling of null Sequence values, not by the fallback of 1 assigned in
    ''' memory below.
    ''' </summary>
    Public Shared Function LoadAllReportsFromDb(ByVal iCount As Integer) As ReportCollection

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim strSelect As String = ""
        If iCount <> -1 Then strSelect = " TOP " & iCount & " "

        Dim cmd As New SqlCommand("SELECT " & strSelect & " " & Report.SelectStatement & " ORDER BY Sequence", cn)


        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Dim oObjCollection As New ReportCollection()

        While dr.Read

            ' A new Report per row keeps each collection entry a separate object.
            Dim obj As New Report

            obj.ReportID = Convert.ToInt32(dr("ReportID"))
            obj.ReportTitle = "" & dr("ReportTitle")
            obj.SQLQuery = "" & dr("SQLQuery")
            obj.ReportType = "" & dr("ReportType")
            obj.ReportFileName = "" & dr("ReportFileName")
            obj.ReportCategory = "" & dr("ReportCategory")

            If DBNull.Value Is dr("Sequence") Then
                obj.Sequence = 1
            Else
                obj.Sequence = Convert.ToInt32(dr("Sequence"))
            End If


            oObjCollection.Add(obj)

        End While

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return oObjCollection

    End Function 'LoadAllReportsFromDb

    ''' <summary>
    ''' An empty string skips its filter, so all-empty filters return every report up to iCount. The
    ''' ORDER BY here is written as T1.Sequence, which needs Report.SelectStatement to alias its
    ''' table as T1.
    ''' </summary>
    Public Shared Function LoadAllReportsFromDb(ByVal pReportID As String, ByVal pReportTitle As String, ByVal pReportType As String, ByVal pSequence As String, ByVal iCount As Integer) As ReportCollection

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand()
        Dim strSelect As String = ""
        ' The TOP count is concatenated rather than bound; because iCount is an Integer, only
        ' digits and a minus sign can reach the SQL text.
        If iCount <> -1 Then strSelect = " TOP " & iCount & " "
        Dim strWhere, strSQL As String
        ' Starting from WHERE 1=1 lets each filter below append its own AND clause without
        ' tracking whether it is the first condition.
        strWhere = "WHERE 1=1"

        If pReportID <> "" Then

            strWhere += " AND ReportID=@pReportID"
            ' AddWithValue sends the string as text, and SQL Server converts it for the comparison
            ' with the numeric column. So "12" matches report 12, while a non-numeric value makes
            ' the query fail when it executes.
            cmd.Parameters.AddWithValue("@pReportID", pReportID)
        End If

        If pReportTitle <> "" Then

            strWhere += " AND ReportTitle LIKE @pReportTitle"
            ' Stars become SQL wildcards and a trailing % is added, making this a prefix match.
            ' For example, "Ann*Sum" becomes "Ann%Sum%" and matches "Annual Summary 2".
            cmd.Parameters.AddWithValue("@pReportTitle", pReportTitle.Replace("*", "%") & "%")
        End If

        If pReportType <> "" Then

            strWhere += " AND ReportType LIKE @pReportType"
            ' No trailing % is added here, so a type given without stars must match the whole
            ' column value: "Chart" finds only Chart, while "Ch*" also finds Check.
            cmd.Parameters.AddWithValue("@pReportType", pReportType.Replace("*", "%"))
        End If

        If pSequence <> "" Then

            strWhere += " AND Sequence=@pSequence"
            cmd.Parameters.AddWithValue("@pSequence", pSequence)
        End If



        strSQL = "SELECT " & strSelect & " " & Report.SelectStatement & " " & strWhere & " ORDER BY T1.Sequence"
        cmd.CommandText = strSQL
        cmd.Connection = cn

        Dim dr As SqlDataReader = Nothing
        Try
        dr = cmd.ExecuteReader()
        Dim oObjCollection As New ReportCollection()

        While dr.Read
            Dim obj As New Report()

            obj.ReportID = Convert.ToInt32(dr("ReportID"))
            obj.ReportTitle = "" & dr("ReportTitle")
            obj.SQLQuery = "" & dr("SQLQuery")
            obj.ReportType = "" & dr("ReportType")
            obj.ReportFileName = "" & dr("ReportFileName")
            obj.ReportCategory = "" & dr("ReportCategory")

            If DBNull.Value Is dr("Sequence") Then
                obj.Sequence = 1
            Else
                obj.Sequence = Convert.ToInt32(dr("Sequence"))
            End If

            oObjCollection.Add(obj)

        End While

        ' The loop has drained the reader before Return hands back the collection, so closing the
        ' reader in Finally loses no rows.
        Return oObjCollection

        Finally
        If dr IsNot Nothing Then dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        End Try

    End Function 'LoadAllReportsFromDb

    ''' <summary>
    ''' Same lookup shape as LoadReportsFromDb, applied to one ReportParameter; an unmatched key
    ''' yields an object holding only its constructor's defaults.
    ''' </summary>
    Public Shared Function LoadReportParametersFromDb(ByVal ParameterID As Int64) As ReportParameter

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand("SELECT " + ReportParameter.SelectStatement + " WHERE  ParameterID=@ParameterID", cn)

        Dim prm As New SqlParameter("@ParameterID", SqlDbType.Decimal)
        prm.Value = ParameterID
        cmd.Parameters.Add(prm)

        Dim dr As SqlDataReader = cmd.ExecuteReader()

        Dim obj As New ReportParameter()

        If dr.Read Then
            obj.ParameterID = Convert.ToInt32(dr("ParameterID"))
            ' ParameterID and ReportID both go through Convert.ToInt32, so a null in either column
            ' throws InvalidCastException instead of falling back the way Sequence does.
            obj.ReportID = Convert.ToInt32(dr("ReportID"))
            obj.Caption = "" & dr("Caption")
            obj.Name = "" & dr("Name")
            obj.ParameterType = "" & dr("ParameterType")
            obj.SQLQuery = "" & dr("SQLQuery")

            If DBNull.Value Is dr("Sequence") Then
                obj.Sequence = 1
            Else
                obj.Sequence = Convert.ToInt32(dr("Sequence"))
            End If

        End If

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return obj

    End Function 'LoadReportParametersFromDb

    ''' <summary>
    ''' Returns parameters of all reports together, ordered by Sequence alone, so parameters of
    ''' different reports interleave. iCount follows the same rule: -1 means no limit, otherwise TOP
    ''' n.
    ''' </summary>
    Public Shared Function LoadAllReportParametersFromDb(ByVal iCount As Integer) As ReportParameterCollection

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim strSelect As String = ""
        If iCount <> -1 Then strSelect = " TOP " & iCount & " "

        Dim cmd As New SqlCommand("SELECT " & strSelect & " " & ReportParameter.SelectStatement & " ORDER BY Sequence", cn)


        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Dim oObjCollection As New ReportParameterCollection()

        While dr.Read

            Dim obj As New ReportParameter

            obj.ParameterID = Convert.ToInt32(dr("ParameterID"))
            obj.ReportID = Convert.ToInt32(dr("ReportID"))
            obj.Caption = "" & dr("Caption")
            obj.Name = "" & dr("Name")
            obj.ParameterType = "" & dr("ParameterType")
            obj.SQLQuery = "" & dr("SQLQuery")

            If DBNull.Value Is dr("Sequence") Then
                obj.Sequence = 1
            Else
                obj.Sequence = Convert.ToInt32(dr("Sequence"))
            End If


            oObjCollection.Add(obj)

        End While

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return oObjCollection

    End Function 'LoadAllReportParametersFromDb

    ''' <summary>
    ''' The WHERE clause tests ReportID before ParameterID, regardless of argument order. Only
    ''' non-empty arguments add conditions, and the numeric ones arrive as strings that SQL Server
    ''' converts.
    ''' </summary>
    Public Shared Function LoadAllReportParametersFromDb(ByVal pParameterID As String, ByVal pReportID As String, ByVal pCaption As String, ByVal pName As String, ByVal pParameterType As String, ByVal pSequence As String, ByVal iCount As Integer) As ReportParameterCollection

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand()
        Dim strSelect As String = ""
        If iCount <> -1 Then strSelect = " TOP " & iCount & " "
        Dim strWhere As String
        strWhere = "WHERE 1=1"

        If pReportID <> "" Then

            strWhere += " AND ReportID=@pReportID"
            cmd.Parameters.AddWithValue("@pReportID", pReportID)
        End If

        If pParameterID <> "" Then

            strWhere += " AND ParameterID=@pParameterID"
            cmd.Parameters.AddWithValue("@pParameterID", pParameterID)
        End If

        If pCaption <> "" Then

            strWhere += " AND Caption LIKE @pCaption"
            ' Caption gets prefix matching (stars become %, plus a trailing %). Name and
            ' ParameterType below only turn stars into %, so they match the whole value unless a
            ' star is given: "Start*" matches "StartDate", but "Start" does not.
            cmd.Parameters.AddWithValue("@pCaption", pCaption.Replace("*", "%") & "%")
        End If

        If pName <> "" Then

            strWhere += " AND Name LIKE @pName"
            cmd.Parameters.AddWithValue("@pName", pName.Replace("*", "%"))
        End If

        If pParameterType <> "" Then

            strWhere += " AND ParameterType LIKE @pParameterType"
            cmd.Parameters.AddWithValue("@pParameterType", pParameterType.Replace("*", "%"))
        End If

        If pSequence <> "" Then

            strWhere += " AND Sequence=@pSequence"
            cmd.Parameters.AddWithValue("@pSequence", pSequence)
        End If


        cmd.CommandText = "SELECT " & strSelect & " " & ReportParameter.SelectStatement & " " & strWhere & " ORDER BY Sequence"
        cmd.Connection = cn


        Dim dr As SqlDataReader = Nothing
        Try
        dr = cmd.ExecuteReader()
        Dim oObjCollection As New ReportParameterCollection()

        While dr.Read

            Dim obj As New ReportParameter

            obj.ParameterID = Convert.ToInt32(dr("ParameterID"))
            obj.ReportID = Convert.ToInt32(dr("ReportID"))
            obj.Caption = "" & dr("Caption")
            obj.Name = "" & dr("Name")
            obj.ParameterType = "" & dr("ParameterType")
            obj.SQLQuery = "" & dr("SQLQuery")

            If DBNull.Value Is dr("Sequence") Then
                obj.Sequence = 1
            Else
                obj.Sequence = Convert.ToInt32(dr("Sequence"))
            End If


            oObjCollection.Add(obj)

        End While

        Return oObjCollection

        Finally
        If dr IsNot Nothing Then dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        End Try

    End Function 'LoadAllReportParametersFromDb

    ''' <summary>
    ''' Loads one DefaultValue by key. AppName is read from the same row, so
    ''' DefaultValue.SelectStatement must return an AppName column alongside the stored fields.
    ''' </summary>
    Public Shared Function LoadDefaultValueFromDb(ByVal DefValID As Int64) As DefaultValue

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand("SELECT " + DefaultValue.SelectStatement + " WHERE  DefValID=@DefValID", cn)

        Dim prm As New SqlParameter("@DefValID", SqlDbType.Decimal)
        prm.Value = DefValID
        cmd.Parameters.Add(prm)

        Dim dr As SqlDataReader = cmd.ExecuteReader()

        Dim obj As New DefaultValue()

        If dr.Read Then
            obj.DefValID = Convert.ToInt32(dr("DefValID"))

            ' Assigning Nothing gives AppID its property type's default value, so a null AppID is
            ' only distinguishable from a stored value if that type can hold null.
            If DBNull.Value Is dr("AppID") Then
                obj.AppID = Nothing
            Else
                obj.AppID = Convert.ToInt32(dr("AppID"))
            End If

            obj.DefValueName = "" & dr("DefValueName")
            obj.DefValue = "" & dr("DefValue")
            obj.AppName = "" & dr("AppName")
        End If

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return obj

    End Function 'LoadDefaultValueFromDb

    ''' <summary>
    ''' Ordered by DefValID rather than by any sequence column; iCount follows the same -1 or TOP n
    ''' rule as the other list loaders.
    ''' </summary>
    Public Shared Function LoadAllDefaultValueFromDb(ByVal iCount As Integer) As DefaultValueCollection

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim strSelect As String = ""
        If iCount <> -1 Then strSelect = " TOP " & iCount & " "

        Dim cmd As New SqlCommand("SELECT " & strSelect & " " & DefaultValue.SelectStatement & " ORDER BY DefValID", cn)


        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Dim oObjCollection As New DefaultValueCollection()

        While dr.Read

            Dim obj As New DefaultValue

            obj.DefValID = Convert.ToInt32(dr("DefValID"))

            If DBNull.Value Is dr("AppID") Then
                obj.AppID = Nothing
            Else
                obj.AppID = Convert.ToInt32(dr("AppID"))
            End If

            obj.DefValueName = "" & dr("DefValueName")
            obj.DefValue = "" & dr("DefValue")
            obj.AppName = "" & dr("AppName")

            oObjCollection.Add(obj)

        End While

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return oObjCollection

    End Function 'LoadAllDefaultValueFromDb

    ''' <summary>
    ''' Conditions are qualified with T1., so DefaultValue.SelectStatement must alias its main table
    ''' as T1, while ORDER BY DefValID stays unqualified.
    ''' </summary>
    Public Shared Function LoadAllDefaultValueFromDb(ByVal pDefValID As String, ByVal pAppID As String, ByVal pDefValueName As String, ByVal pDefValue As String, ByVal iCount As Integer) As DefaultValueCollection

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand()
        Dim strSelect As String = ""
        If iCount <> -1 Then strSelect = " TOP " & iCount & " "
        Dim strWhere As String
        strWhere = "WHERE 1=1"

        If pDefValID <> "" Then

            strWhere += " AND T1.DefValID=@pDefValID"
            cmd.Parameters.AddWithValue("@pDefValID", pDefValID)
        End If

        If pAppID <> "" Then

            strWhere += " AND T1.AppID=@pAppID"
            cmd.Parameters.AddWithValue("@pAppID", pAppID)
        End If

        If pDefValueName <> "" Then

            strWhere += " AND T1.DefValueName LIKE @pDefValueName"
            ' The name reaches LIKE unchanged: stars stay literal and no % is added, so only
            ' wildcards the caller types (% or _) widen the match. "Timeout" matches only rows
            ' named exactly Timeout.
            cmd.Parameters.AddWithValue("@pDefValueName", pDefValueName)
        End If

        If pDefValue <> "" Then

            strWhere += " AND T1.DefValue LIKE @pDefValue"
            ' Unlike DefValueName, DefValue gets star-to-% conversion and a trailing %; for
            ' example, "30*s" becomes "30%s%".
            cmd.Parameters.AddWithValue("@pDefValue", pDefValue.Replace("*", "%") & "%")
        End If


        cmd.CommandText = "SELECT " & strSelect & " " & DefaultValue.SelectStatement & " " & strWhere & " ORDER BY DefValID"
        cmd.Connection = cn


        Dim dr As SqlDataReader = Nothing
        Try
        dr = cmd.ExecuteReader()
        Dim oObjCollection As New DefaultValueCollection()

        While dr.Read

            Dim obj As New DefaultValue

            obj.DefValID = Convert.ToInt32(dr("DefValID"))

            If DBNull.Value Is dr("AppID") Then
                obj.AppID = Nothing
            Else
                obj.AppID = Convert.ToInt32(dr("AppID"))
            End If

            obj.DefValueName = "" & dr("DefValueName")
            obj.DefValue = "" & dr("DefValue")
            obj.AppName = "" & dr("AppName")


            oObjCollection.Add(obj)

        End While

        Return oObjCollection

        Finally
        If dr IsNot Nothing Then dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        End Try

    End Function 'LoadAllDefaultValueFromDb

    ''' <summary>
    ''' Loads one Torlafen_Signatures row by S_ID, and returns an empty object when none
    ''' matches.
    ''' </summary>
    Public Shared Function LoadTorlafen_SignaturesFromDb(ByVal S_ID As Int64) As Torlafen_Signatures

        Dim cn As SqlConnection = Globals.GetNewConnection()
        ' The signature columns and FROM clause come from Torlafen_Signatures.SQL_Script, and the
        ' key condition is appended after it.
        Dim cmd As New SqlCommand("SELECT " + Torlafen_Signatures.SQL_Script + " WHERE S_ID=@S_ID", cn)

        Dim prm As New SqlParameter("@S_ID", SqlDbType.Decimal)
        prm.Value = S_ID
        cmd.Parameters.Add(prm)

        Dim dr As SqlDataReader = cmd.ExecuteReader()

        Dim obj As New Torlafen_Signatures()

        If dr.Read Then
            obj.S_ID = Convert.ToInt32(dr("S_ID"))
            obj.S_Title = "" & dr("S_Title")
            obj.S_Text = "" & dr("S_Text")

            ' A null S_Def is read as False, so a row with no flag looks the same as one stored as
            ' false.
            If DBNull.Value Is dr("S_Def") Then
                obj.S_Def = False
            Else
                obj.S_Def = Convert.ToBoolean(dr("S_Def"))
            End If

        End If

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return obj

    End Function 'LoadTorlafen_SignaturesFromDb

    ''' <summary>
    ''' Loads all Torlafen_Signatures rows ordered by S_Title. An iCount of -1 means no row
    ''' limit.
    ''' </summary>
    Public Shared Function LoadAllTorlafen_SignaturesFromDb(ByVal iCount As Integer) As Torlafen_SignaturesCollection

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim strSelect As String = ""
        If iCount <> -1 Then strSelect = " TOP " & iCount & " "

        ' With iCount 5 the query becomes SELECT TOP 5 ... ORDER BY S_Title, returning the first
        ' five titles in sort order.
        Dim cmd As New SqlCommand("SELECT " & strSelect & " " & Torlafen_Signatures.SQL_Script & " ORDER BY S_Title", cn)
        Dim oTorlafen_Signatures As New Torlafen_Signatures
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Dim oObjCollection As New Torlafen_SignaturesCollection()

        While dr.Read
            ' A fresh instance per row is required. Reusing the one created before the loop would
            ' add the same object repeatedly, leaving every entry holding the last row's values.
            oTorlafen_Signatures = New Torlafen_Signatures
            oTorlafen_Signatures.S_ID = Convert.ToInt32(dr("S_ID"))
            oTorlafen_Signatures.S_Title = "" & dr("S_Title")
            oTorlafen_Signatures.S_Text = "" & dr("S_Text")

            If DBNull.Value Is dr("S_Def") Then
                oTorlafen_Signatures.S_Def = False
            Else
                oTorlafen_Signatures.S_Def = Convert.ToBoolean(dr("S_Def"))
            End If

            oObjCollection.Add(oTorlafen_Signatures)

        End While

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return oObjCollection

    End Function 'LoadAllTorlafen_SignaturesFromDb

    ''' <summary>
    ''' Loads Torlafen_Signatures rows matching every non-empty filter, ordered by S_Title.
    ''' </summary>
    Public Shared Function LoadAllTorlafen_SignaturesFromDb(ByVal pS_ID As String, ByVal pS_Title As String, ByVal iCount As Integer) As Torlafen_SignaturesCollection

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand()
        Dim strSelect As String = ""
        If iCount <> -1 Then strSelect = " TOP " & iCount & " "
        Dim strWhere As String
        strWhere = "WHERE 1=1"

        If pS_ID <> "" Then

            strWhere += " AND S_ID=@pS_ID"
            ' The ID filter is sent as a string and converted by SQL Server for the equality test,
            ' so "7" matches signature 7.
            cmd.Parameters.AddWithValue("@pS_ID", pS_ID)
        End If

        If pS_Title <> "" Then

            strWhere += " AND S_Title LIKE @pS_Title"
            ' Prefix match: "Dept" becomes "Dept%" and matches "Department"; "Reg*" becomes
            ' "Reg%%", which behaves like "Reg%".
            cmd.Parameters.AddWithValue("@pS_Title", pS_Title.Replace("*", "%") & "%")
        End If


        cmd.CommandText = "SELECT " & strSelect & " " & Torlafen_Signatures.SQL_Script & " " & strWhere & " ORDER BY S_Title"
        cmd.Connection = cn
        Dim oTorlafen_Signatures As New Torlafen_Signatures

        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Dim oObjCollection As New Torlafen_SignaturesCollection()

        While dr.Read
            ' As in the unfiltered overload, a new object per row keeps the collection entries
            ' independent.
            oTorlafen_Signatures = New Torlafen_Signatures

            oTorlafen_Signatures.S_ID = Convert.ToInt32(dr("S_ID"))
            oTorlafen_Signatures.S_Title = "" & dr("S_Title")
            oTorlafen_Signatures.S_Text = "" & dr("S_Text")

            If DBNull.Value Is dr("S_Def") Then
                oTorlafen_Signatures.S_Def = False
            Else
                oTorlafen_Signatures.S_Def = Convert.ToBoolean(dr("S_Def"))
            End If

            oObjCollection.Add(oTorlafen_Signatures)

        End While

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()


        Return oObjCollection


    End Function 'LoadAllTorlafen_SignaturesFromDb

    ''' <summary>
    ''' Loads the Torlafen_Argies row for one exact date and time, and returns an empty object
    ''' when none matches.
    ''' </summary>
    Public Shared Function LoadTorlafen_ArgiesFromDb(ByVal _Date As DateTime) As Torlafen_Argies

        Dim cn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand("SELECT " + Torlafen_Argies.Select_Statement + " WHERE Arg_Date=@Arg_Date", cn)

        ' SqlDbType.DateTime holds times to about 1/300 of a second, so the argument is rounded to
        ' that precision before the comparison. The argument must carry the stored time of day as
        ' well as the date, or no row matches.
        Dim prm As New SqlParameter("@Arg_Date", SqlDbType.DateTime)
        prm.Value = _Date
        cmd.Parameters.Add(prm)

        Dim dr As SqlDataReader = cmd.ExecuteReader()

        Dim obj As New Torlafen_Argies()

        If dr.Read Then
            ' Convert.ToDateTime would throw on DBNull, but Arg_Date matched the equality
            ' condition, so it cannot be null here.
            obj.Arg_Date = Convert.ToDateTime(dr("Arg_Date"))
            obj.Arg_Descr = "" & dr("Arg_Descr")

        End If

        dr.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return obj

    End Function 'LoadTorlafen_ArgiesFromDb

End Class 'Load_Data
