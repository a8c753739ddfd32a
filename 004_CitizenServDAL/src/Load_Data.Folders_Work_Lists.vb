' Loads records from a SQL Server database through SqlClient and maps each row into the object and
' collection types imported from CitizenServ.Objects. Each record kind has up to three shared
' functions: a lookup by numeric ID that returns one object, a list loader with an optional row
' cap, and a search overload whose blank string arguments switch filters off. Every call opens its
' own connection from GetNewConnection, builds the SQL text, binds any parameters, reads rows
' forward with a data reader into new objects, and then closes the reader, the command and the
' connection. For most record kinds, column lists and FROM clauses come from each type's
' Select_Statement, so the column names read here must match what that text selects.
Imports CitizenServ.Objects

Partial Public Class Load_Data
    '1.Torlafen_Argies
    Public Overloads Shared Function LoadAllTorlafen_ArgiesFromDb(ByVal iCount As Integer) As Torlafen_ArgiesCollection
        ' ExecuteReader is called without any Open call in between, so GetNewConnection must hand
        ' back a connection that is already open. Each call gets its own connection and closes it
        ' before returning.
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim p_Top As String = ""
        ' -1 is the only value that drops the row cap. Any other value goes into the TOP clause as
        ' written: iCount = 25 gives "SELECT  TOP 25  ...", and iCount = 0 gives TOP 0, which
        ' returns an empty collection.
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If

        ' TOP is applied after ORDER BY, so a cap of 10 returns the ten rows with the latest
        ' Arg_Date rather than any ten rows.
        Dim s_Torlafen_Argies As String = "SELECT " & p_Top & " " & Torlafen_Argies.Select_Statement & " ORDER BY Arg_Date desc"
        Dim loadCommand As New SqlClient.SqlCommand(s_Torlafen_Argies, conn)

        Dim oTorlafen_Argies As New Torlafen_Argies
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oTorlafen_ArgiesCollection As New Torlafen_ArgiesCollection

        Do While reader.Read()
            ' A fresh instance is needed on every row. Reusing the object created before the loop
            ' would make every collection entry point to the same object, which would hold only
            ' the last row's values.
            oTorlafen_Argies = New Torlafen_Argies
            'be careful of using DBNull
            oTorlafen_Argies.Arg_Date = Convert.ToDateTime(reader.Item("Arg_Date"))
            ' Concatenating with an empty string makes a NULL description arrive as "" instead of
            ' throwing, since Visual Basic's & operator treats DBNull as an empty string.
            oTorlafen_Argies.Arg_Descr = "" & reader.Item("Arg_Descr")

            oTorlafen_ArgiesCollection.Add(oTorlafen_Argies)
        Loop

        ' The reader is closed before the connection is. A connection cannot run another command
        ' while a reader is still open on it.
        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oTorlafen_ArgiesCollection
    End Function
    ''' <summary>
    ''' An empty p_Date or p_Descr means that filter is skipped. When both are empty, the query
    ''' returns every row, capped by iCount exactly as in the first overload.
    ''' </summary>
    Public Overloads Shared Function LoadAllTorlafen_ArgiesFromDb(ByVal p_Date As String, ByVal p_Descr As String, ByVal iCount As Integer) As Torlafen_ArgiesCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        ' The Try starts right after the connection is obtained, so the Finally block closes it
        ' even when the date parse or the query throws.
        Try

        Dim p_Top As String = ""
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If

        ' Starting from the always-true condition 1=1 lets each optional filter be appended as "
        ' AND ..." without tracking whether it is the first condition.
        Dim pL1 As String = "WHERE 1=1"
        If p_Date <> "" Then
            ' p_Date is parsed with the current culture and rewritten as yyyy-MM-dd text inside
            ' the SQL, so the server sees one fixed layout whatever format the caller used. Text
            ' that cannot be parsed raises FormatException before the query is sent.
            pL1 = pL1 & " AND Arg_Date='" & Convert.ToDateTime(p_Date).ToString("yyyy-MM-dd") & "'"
        End If
        If p_Descr <> "" Then
            pL1 = pL1 & " AND Arg_Descr LIKE @Arg_Descr"
        End If

        Dim s_Torlafen_Argies As String = "SELECT " & p_Top & " " & Torlafen_Argies.Select_Statement & " " & pL1
        Dim loadCommand As New SqlClient.SqlCommand(s_Torlafen_Argies, conn)
        If p_Descr <> "" Then
            ' Asterisks become SQL wildcards and a trailing % makes it a prefix match. For
            ' example, "ro*d" becomes "ro%d%", which matches any description starting with "ro"
            ' that has a "d" somewhere after it.
            loadCommand.Parameters.AddWithValue("@Arg_Descr", p_Descr.Replace("*", "%") & "%")
        End If

        Dim oTorlafen_Argies As New Torlafen_Argies
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oTorlafen_ArgiesCollection As New Torlafen_ArgiesCollection

        Do While reader.Read()
            oTorlafen_Argies = New Torlafen_Argies
            'be careful of using DBNull
            oTorlafen_Argies.Arg_Date = Convert.ToDateTime(reader.Item("Arg_Date"))
            oTorlafen_Argies.Arg_Descr = "" & reader.Item("Arg_Descr")

            oTorlafen_ArgiesCollection.Add(oTorlafen_Argies)
        Loop

        reader.Close()
        loadCommand.Dispose()
        ' The Return runs inside the Try, so the Finally block closes the connection before the
        ' caller receives the collection.
        Return oTorlafen_ArgiesCollection
        Finally
            conn.Close()
            conn.Dispose()
        End Try
    End Function


    'F.Folder
    Public Shared Function LoadFolderFromDb(ByVal F_ID As Long) As Folder
        ' Loads a single folder by its key, or returns an empty Folder when no row matches.
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim oFolder As New Folder
        Dim s_Folder As String = "SELECT " & Folder.Select_Statement & " WHERE F_ID=@F_ID"
        Dim loadCommand As New SqlClient.SqlCommand(s_Folder, conn)
        ' The Long ID is bound as a typed Decimal parameter instead of being spliced into the SQL
        ' text.
        Dim param As New SqlClient.SqlParameter("@F_ID", SqlDbType.Decimal)
        param.Value = F_ID
        loadCommand.Parameters.Add(param)
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()

        ' Only the first row is read. If nothing matches, the Folder created above is returned
        ' with its default field values rather than Nothing, so callers have to check F_ID to tell
        ' a miss from a hit.
        If reader.Read() Then
            ' The key is narrowed to Int32 on the way back. A stored value above 2147483647 would
            ' raise OverflowException even though the lookup accepted a Long.
            oFolder.F_ID = Convert.ToInt32(reader.Item("F_ID"))
            oFolder.F_Descr = "" & reader.Item("F_Descr")
        End If

        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oFolder
    End Function

    Public Overloads Shared Function LoadAllFolderFromDb(ByVal iCount As Integer) As Prot_FolderCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim p_Top As String = ""
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If

        ' Sorting by description means a cap of N returns the first N folders in alphabetical
        ' order.
        Dim s_Folder As String = "SELECT " & p_Top & " " & Folder.Select_Statement & " ORDER BY F_Descr"
        Dim loadCommand As New SqlClient.SqlCommand(s_Folder, conn)

        Dim oFolder As New Folder
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oFolderCollection As New Prot_FolderCollection

        Do While reader.Read()
            oFolder = New Folder
            'be careful of using DBNull
            oFolder.F_ID = Convert.ToInt32(reader.Item("F_ID"))
            oFolder.F_Descr = "" & reader.Item("F_Descr")

            oFolderCollection.Add(oFolder)
        Loop

        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oFolderCollection
    End Function
    ''' <summary>
    ''' Here the ID arrives as a string, so an empty string can mean "no ID filter", which a numeric
    ''' argument could not express.
    ''' </summary>
    Public Overloads Shared Function LoadAllFolderFromDb(ByVal pF_ID As String, ByVal pF_Descr As String, ByVal iCount As Integer) As Prot_FolderCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()

        Dim p_Top As String = ""
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If

        Dim pL1 As String = "WHERE 1=1"
        If pF_ID <> "" Then
            pL1 = pL1 & " AND F_ID=@F_ID"
        End If
        If pF_Descr <> "" Then
            pL1 = pL1 & " AND F_Descr LIKE @F_Descr"
        End If

        ' The WHERE clause must come before ORDER BY, which is why pL1 is spliced in between the
        ' select text and the sort.
        Dim s_Folder As String = "SELECT " & p_Top & " " & Folder.Select_Statement & " " & pL1 & " ORDER BY F_Descr"
        Dim loadCommand As New SqlClient.SqlCommand(s_Folder, conn)
        ' This Try starts after both the connection and the command exist, so the Finally block
        ' can dispose both whatever fails while binding, executing or reading.
        Try
        If pF_ID <> "" Then
            ' AddWithValue with a string creates a text parameter, and the server converts it for
            ' the comparison with F_ID. A non-numeric pF_ID makes the query fail at execution, not
            ' here.
            loadCommand.Parameters.AddWithValue("@F_ID", pF_ID)
        End If
        If pF_Descr <> "" Then
            loadCommand.Parameters.AddWithValue("@F_Descr", pF_Descr.Replace("*", "%") & "%")
        End If

        Dim oFolder As New Folder
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oFolderCollection As New Prot_FolderCollection

        Do While reader.Read()
            oFolder = New Folder
            'be careful of using DBNull
            oFolder.F_ID = Convert.ToInt32(reader.Item("F_ID"))
            oFolder.F_Descr = "" & reader.Item("F_Descr")

            oFolderCollection.Add(oFolder)
        Loop

        reader.Close()
        Return oFolderCollection
        Finally
            loadCommand.Dispose()
            conn.Close()
            conn.Dispose()
        End Try
    End Function


    'SF.SubFolder
    Public Shared Function LoadSubFolderFromDb(ByVal SF_ID As Long) As SubFolder
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim oSubFolder As New SubFolder
        Dim s_SubFolder As String = "SELECT " & SubFolder.Select_Statement & " WHERE SF_ID=@SF_ID"
        Dim loadCommand As New SqlClient.SqlCommand(s_SubFolder, conn)
        Dim param As New SqlClient.SqlParameter("@SF_ID", SqlDbType.Decimal)
        param.Value = SF_ID
        loadCommand.Parameters.Add(param)
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()

        If reader.Read() Then
            oSubFolder.SF_ID = Convert.ToInt32(reader.Item("SF_ID"))
            oSubFolder.SF_Descr = "" & reader.Item("SF_Descr")
            ' A NULL parent folder key is stored as Nothing, the default of the property's type,
            ' because passing DBNull to Convert.ToInt32 would throw.
            If reader.Item("F_ID") Is DBNull.Value Then
                oSubFolder.F_ID = Nothing
            Else
                oSubFolder.F_ID = Convert.ToInt32(reader.Item("F_ID"))
            End If
            ' F_Descr is read from the same row as the subfolder columns, so
            ' SubFolder.Select_Statement must return the parent folder's description alongside
            ' them.
            oSubFolder.F_Descr = "" & reader.Item("F_Descr")
        End If

        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oSubFolder
    End Function

    Public Overloads Shared Function LoadAllSubFolderFromDb(ByVal iCount As Integer) As Prot_SubFolderCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim p_Top As String = ""
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If

        ' Unlike the search overload below, this list is sorted by description, not by ID.
        Dim s_SubFolder As String = "SELECT " & p_Top & " " & SubFolder.Select_Statement & " ORDER BY SF_Descr"
        Dim loadCommand As New SqlClient.SqlCommand(s_SubFolder, conn)

        Dim oSubFolder As New SubFolder
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oSubFolderCollection As New Prot_SubFolderCollection

        Do While reader.Read()
            oSubFolder = New SubFolder
            'be careful of using DBNull
            oSubFolder.SF_ID = Convert.ToInt32(reader.Item("SF_ID"))
            oSubFolder.SF_Descr = "" & reader.Item("SF_Descr")
            If reader.Item("F_ID") Is DBNull.Value Then
                oSubFolder.F_ID = Nothing
            Else
                oSubFolder.F_ID = Convert.ToInt32(reader.Item("F_ID"))
            End If
            oSubFolder.F_Descr = "" & reader.Item("F_Descr")

            oSubFolderCollection.Add(oSubFolder)
        Loop

        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oSubFolderCollection
    End Function
    Public Overloads Shared Function LoadAllSubFolderFromDb(ByVal pSF_ID As String, ByVal pSF_Descr As String, ByVal pF_ID As String, ByVal iCount As Integer) As Prot_SubFolderCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()

        Dim p_Top As String = ""
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If

        Dim pL1 As String = "WHERE 1=1"
        If pSF_ID <> "" Then
            ' Filters are qualified with SF, so SubFolder.Select_Statement must define that alias
            ' for these conditions to resolve.
            pL1 = pL1 & " AND SF.SF_ID=@SF_ID"
        End If
        If pSF_Descr <> "" Then
            pL1 = pL1 & " AND SF.SF_Descr LIKE @SF_Descr"
        End If
        If pF_ID <> "" Then
            pL1 = pL1 & " AND SF.F_ID=@F_ID"
        End If

        ' Search results come back in ascending SF_ID order, which differs from the description
        ' order used by the unfiltered list.
        Dim s_SubFolder As String = "SELECT " & p_Top & " " & SubFolder.Select_Statement & " " & pL1 & " ORDER BY SF.SF_ID asc"
        Dim loadCommand As New SqlClient.SqlCommand(s_SubFolder, conn)
        Try
        If pSF_ID <> "" Then
            loadCommand.Parameters.AddWithValue("@SF_ID", pSF_ID)
        End If
        If pSF_Descr <> "" Then
            loadCommand.Parameters.AddWithValue("@SF_Descr", pSF_Descr.Replace("*", "%") & "%")
        End If
        ' Parameters are bound in the same cases that added their placeholders to pL1. A
        ' placeholder left without a value would make the query fail when it runs.
        If pF_ID <> "" Then
            loadCommand.Parameters.AddWithValue("@F_ID", pF_ID)
        End If

        Dim oSubFolder As New SubFolder
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oSubFolderCollection As New Prot_SubFolderCollection

        Do While reader.Read()
            oSubFolder = New SubFolder
            'be careful of using DBNull
            oSubFolder.SF_ID = Convert.ToInt32(reader.Item("SF_ID"))
            oSubFolder.SF_Descr = "" & reader.Item("SF_Descr")
            If reader.Item("F_ID") Is DBNull.Value Then
                oSubFolder.F_ID = Nothing
            Else
                oSubFolder.F_ID = Convert.ToInt32(reader.Item("F_ID"))
            End If
            oSubFolder.F_Descr = "" & reader.Item("F_Descr")

            oSubFolderCollection.Add(oSubFolder)
        Loop

        reader.Close()
        Return oSubFolderCollection
        Finally
            loadCommand.Dispose()
            conn.Close()
            conn.Dispose()
        End Try
    End Function

    'WorkType
    Public Shared Function Load_WorkType_FromDb(ByVal pID As Long) As WorkType
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim oTable As New WorkType
        ' Looks up one work type by WTypeID. On a miss, the returned WorkType keeps its default
        ' values.
        Dim s_Table As String = "SELECT " & WorkType.Select_Statement & " WHERE WTypeID=@pID"
        Dim loadCommand As New SqlClient.SqlCommand(s_Table, conn)
        Dim param As New SqlClient.SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = pID
        loadCommand.Parameters.Add(param)
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        If reader.Read() Then
            oTable.WTypeID = Convert.ToInt32(reader.Item("WTypeID"))
            oTable.WTypeName = "" & reader.Item("WTypeName")
            ' Department and days-to-complete may both be NULL. Each one is checked on its own, so
            ' a row can have a department but no deadline, or the other way round.
            If reader.Item("WDeptID") Is DBNull.Value Then
                oTable.WDeptID = Nothing
            Else
                oTable.WDeptID = Convert.ToInt32(reader.Item("WDeptID"))
            End If
            If reader.Item("WDaysToComplete") Is DBNull.Value Then
                oTable.WDaysToComplete = Nothing
            Else
                oTable.WDaysToComplete = Convert.ToInt32(reader.Item("WDaysToComplete"))
            End If
            ' WDeptName comes through WorkType.Select_Statement along with the work type's own
            ' columns, and a NULL becomes "".
            oTable.WDeptName = "" & reader.Item("WDeptName")
        End If
        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oTable
    End Function
    Public Shared Overloads Function LoadAll_WorkType_FromDb(ByVal iCount As Integer) As WorkTypeCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim p_Top As String = ""
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If
        ' p_Top already ends with a space when a cap is set and is empty otherwise, so no extra
        ' separator is needed before the select text.
        Dim s_Table As String = "SELECT " & p_Top & WorkType.Select_Statement & " ORDER BY WTypeName"
        Dim loadCommand As New SqlClient.SqlCommand(s_Table, conn)
        Dim oTable As New WorkType
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oTableCollection As New WorkTypeCollection
        Do While reader.Read()
            oTable = New WorkType
            oTable.WTypeID = Convert.ToInt32(reader.Item("WTypeID"))
            oTable.WTypeName = "" & reader.Item("WTypeName")
            If reader.Item("WDeptID") Is DBNull.Value Then
                oTable.WDeptID = Nothing
            Else
                oTable.WDeptID = Convert.ToInt32(reader.Item("WDeptID"))
            End If
            If reader.Item("WDaysToComplete") Is DBNull.Value Then
                oTable.WDaysToComplete = Nothing
            Else
                oTable.WDaysToComplete = Convert.ToInt32(reader.Item("WDaysToComplete"))
            End If
            oTable.WDeptName = "" & reader.Item("WDeptName")
            oTableCollection.Add(oTable)
        Loop
        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oTableCollection
    End Function
    Public Shared Overloads Function LoadAll_WorkType_FromDb(ByVal pID As String, ByVal pDescr As String, ByVal pDeptID As String, ByVal iCount As Integer) As WorkTypeCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim p_Top As String = ""
        Dim pL1 As String = "WHERE 1=1"
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If
        If pID <> "" Then
            ' Conditions use the T1 alias, which WorkType.Select_Statement must assign to the work
            ' type table.
            pL1 = pL1 & " AND T1.WTypeID=@pID"
        End If
        If pDescr <> "" Then
            pL1 = pL1 & " AND T1.WTypeName LIKE @pDescr"
        End If
        If pDeptID <> "" Then
            pL1 = pL1 & " AND T1.WDeptID = @pDeptID"
        End If
        Dim s_Table As String = "SELECT " & p_Top & WorkType.Select_Statement & pL1 & " ORDER BY T1.WTypeName"
        Dim loadCommand As New SqlClient.SqlCommand(s_Table, conn)
        Try
        If pID <> "" Then
            loadCommand.Parameters.AddWithValue("@pID", pID)
        End If
        If pDescr <> "" Then
            ' The same asterisk-to-% rule and implied trailing wildcard apply as in the other
            ' searches, so "Insp" matches every name beginning with "Insp".
            loadCommand.Parameters.AddWithValue("@pDescr", pDescr.Replace("*", "%") & "%")
        End If
        If pDeptID <> "" Then
            loadCommand.Parameters.AddWithValue("@pDeptID", pDeptID)
        End If
        Dim oTable As New WorkType
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oTableCollection As New WorkTypeCollection

        Do While reader.Read()
            oTable = New WorkType
            oTable.WTypeID = Convert.ToInt32(reader.Item("WTypeID"))
            oTable.WTypeName = "" & reader.Item("WTypeName")
            If reader.Item("WDeptID") Is DBNull.Value Then
                oTable.WDeptID = Nothing
            Else
                oTable.WDeptID = Convert.ToInt32(reader.Item("WDeptID"))
            End If
            If reader.Item("WDaysToComplete") Is DBNull.Value Then
                oTable.WDaysToComplete = Nothing
            Else
                oTable.WDaysToComplete = Convert.ToInt32(reader.Item("WDaysToComplete"))
            End If
            oTable.WDeptName = "" & reader.Item("WDeptName")
            oTableCollection.Add(oTable)
        Loop
        reader.Close()
        Return oTableCollection
        Finally
            loadCommand.Dispose()
            conn.Close()
            conn.Dispose()
        End Try
    End Function

    'WorkStatus
    Public Shared Function Load_WorkStatus_FromDb(ByVal pID As Long) As Table_TwoFields
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim oTable As New Table_TwoFields
        ' Both columns are renamed to pID and PDescr so the results fit the generic two-field
        ' shape. The reader looks names up case-insensitively when no exact match exists, so
        ' reading "pDescr" still finds PDescr.
        Dim s_Table As String = "SELECT WStatusID as pID, WStatusName as PDescr from WorkStatus WHERE WStatusID=@pID"
        Dim loadCommand As New SqlClient.SqlCommand(s_Table, conn)
        Dim param As New SqlClient.SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = pID
        loadCommand.Parameters.Add(param)
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        If reader.Read() Then
            ' Table_Name is only filled in when a row is found. A miss returns a Table_TwoFields
            ' with no table tag as well as no ID.
            oTable.Table_Name = "WorkStatus"
            oTable.T_ID = Convert.ToInt32(reader.Item("pID"))
            oTable.T_Descr = "" & reader.Item("pDescr")
        End If
        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oTable
    End Function
    Public Shared Overloads Function LoadAll_WorkStatus_FromDb(ByVal iCount As Integer) As Table_TwoFieldsCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim p_Top As String = ""
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If
        ' The SQL is written inline rather than taken from a Select_Statement, so the aliases here
        ' must stay in step with the reader calls below.
        Dim s_Table As String = "SELECT " & p_Top & " WStatusID as pID, WStatusName as PDescr from WorkStatus ORDER BY WStatusName"
        Dim loadCommand As New SqlClient.SqlCommand(s_Table, conn)
        Dim oTable As New Table_TwoFields
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oTableCollection As New Table_TwoFieldsCollection
        Do While reader.Read()
            oTable = New Table_TwoFields
            oTable.Table_Name = "WorkStatus"
            oTable.T_ID = Convert.ToInt32(reader.Item("pID"))
            oTable.T_Descr = "" & reader.Item("pDescr")
            oTableCollection.Add(oTable)
        Loop
        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oTableCollection
    End Function
    Public Shared Overloads Function LoadAll_WorkStatus_FromDb(ByVal pID As String, ByVal pDescr As String, ByVal iCount As Integer) As Table_TwoFieldsCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim p_Top As String = ""
        Dim pL1 As String = "WHERE 1=1"
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If
        If pID <> "" Then
            ' The column is compared directly with a text parameter, so the server converts pID. A
            ' value that is not a number fails when the command executes.
            pL1 = pL1 & " AND WStatusID=@pID"
        End If
        If pDescr <> "" Then
            pL1 = pL1 & " AND WStatusName LIKE @pDescr"
        End If

        Dim s_Table As String = "SELECT " & p_Top & " WStatusID as pID, WStatusName as PDescr from WorkStatus " & pL1 & " ORDER BY WStatusName"
        Dim loadCommand As New SqlClient.SqlCommand(s_Table, conn)
        Try
        If pID <> "" Then
            loadCommand.Parameters.AddWithValue("@pID", pID)
        End If
        If pDescr <> "" Then
            loadCommand.Parameters.AddWithValue("@pDescr", pDescr.Replace("*", "%") & "%")
        End If
        Dim oTable As New Table_TwoFields
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oTableCollection As New Table_TwoFieldsCollection

        Do While reader.Read()
            oTable = New Table_TwoFields
            ' Each row is tagged "WorkStatus" so that entries mixed into a shared
            ' Table_TwoFieldsCollection can still be told apart by their source table.
            oTable.Table_Name = "WorkStatus"
            oTable.T_ID = Convert.ToInt32(reader.Item("pID"))
            oTable.T_Descr = "" & reader.Item("pDescr")
            oTableCollection.Add(oTable)
        Loop
        reader.Close()
        Return oTableCollection
        Finally
            loadCommand.Dispose()
            conn.Close()
            conn.Dispose()
        End Try
    End Function

    'WorkSource
    Public Shared Function Load_WorkSource_FromDb(ByVal pID As Long) As Table_TwoFields
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim oTable As New Table_TwoFields
        ' Uses the same pID/PDescr aliasing as the WorkStatus loaders, so identical mapping code
        ' fills Table_TwoFields from the WorkSource table.
        Dim s_Table As String = "SELECT WSourceID as pID, WSourceName as PDescr from WorkSource WHERE WSourceID=@pID"
        Dim loadCommand As New SqlClient.SqlCommand(s_Table, conn)
        Dim param As New SqlClient.SqlParameter("@pID", SqlDbType.Decimal)
        param.Value = pID
        loadCommand.Parameters.Add(param)
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        If reader.Read() Then
            ' As with WorkStatus, the table tag is set only inside the found branch.
            oTable.Table_Name = "WorkSource"
            oTable.T_ID = Convert.ToInt32(reader.Item("pID"))
            oTable.T_Descr = "" & reader.Item("pDescr")
        End If
        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oTable
    End Function
    Public Shared Function LoadAll_WorkSource_FromDb(ByVal iCount As Integer) As Table_TwoFieldsCollection
        Dim conn As SqlClient.SqlConnection = GetNewConnection()
        Dim p_Top As String = ""
        If iCount <> -1 Then
            p_Top = " TOP " & iCount & " "
        End If
        ' Sorting by WSourceName means a cap returns the first sources alphabetically.
        Dim s_Table As String = "SELECT " & p_Top & " WSourceID as pID, WSourceName as PDescr from WorkSource ORDER BY WSourceName"
        Dim loadCommand As New SqlClient.SqlCommand(s_Table, conn)
        Dim oTable As New Table_TwoFields
        Dim reader As SqlClient.SqlDataReader = loadCommand.ExecuteReader()
        Dim oTableCollection As New Table_TwoFieldsCollection
        Do While reader.Read()
            oTable = New Table_TwoFields
            ' Rows are tagged "WorkSource", which keeps them distinguishable from WorkStatus
            ' entries built into the same object type.
            oTable.Table_Name = "WorkSource"
            oTable.T_ID = Convert.ToInt32(reader.Item("pID"))
            oTable.T_Descr = "" & reader.Item("pDescr")
            oTableCollection.Add(oTable)
        Loop
        reader.Close()
        loadCommand.Dispose()
        conn.Close()
        conn.Dispose()
        Return oTableCollection
    End Function

End Class
