' Loads rows from lookup tables (work sources, request categories, request kinds, delivery
' options, departments and responsible persons) into the object model, with one shared function
' per table and query shape. Every function takes its own connection from GetNewConnection, runs
' one query through a SqlDataReader, maps columns onto new objects, then closes the reader,
' disposes the command and closes the connection before returning. Single-item loaders take a
' numeric id and return an unfilled object when no row matches. The load-all variants take a row
' limit, where -1 means no limit. The filtered variants also take string filters, where an empty
' string skips that condition, and only these variants wrap the read in Try/Finally.
Imports System.Data
Imports System.Data.SqlClient


Imports CitizenServ.Objects

Partial Public Class Load_Data

#Region "Table WorkSource"

    ''' <summary>
    ''' Empty pID or pDescr adds no condition, and iCount of -1 returns every row. Each row becomes
    ''' a Table_TwoFields item tagged with the table name, so a caller can tell items from different
    ''' tables apart in the shared two-field type.
    ''' </summary>
    Public Shared Function LoadAll_WorkSource_FromDb(ByVal pID As String, _
                                                     ByVal pDescr As String, _
                                                     ByVal iCount As Integer _
                                                     ) As Table_TwoFieldsCollection

        ' ExecuteReader needs an open connection, and nothing here opens it, so GetNewConnection
        ' is expected to hand back one that is already open.
        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Table_TwoFields
        Dim col As New Table_TwoFieldsCollection
        Dim TOPstr As String = ""
        ' For example, iCount 20 gives " TOP 20 " and so at most 20 rows, while -1 leaves the
        ' string empty so no limit applies. Any other value is used as given, so 0 yields an empty
        ' collection.
        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "


        ' The constant true condition lets each optional filter be appended with AND without
        ' tracking whether it is the first one. With no filters, the clause matches every row.
        Dim WHEREstr As String = "WHERE 1=1"
        ' VB string comparison treats Nothing as equal to "", so passing Nothing also skips this
        ' filter.
        If pID <> "" Then
            WHEREstr += " AND WSourceID=@pID"
        End If
        If pDescr <> "" Then WHEREstr += " AND WSourceName LIKE @pDescr"

        ' The columns are aliased to pID and PDescr so the reader below can use fixed names for
        ' this table.
        objSqlCommand = New SqlCommand("SELECT " & TOPstr & " WSourceID as pID, WSourceName as PDescr from WorkSource " & WHEREstr & " ORDER BY WSourceName", objSqlConnection)
        ' AddWithValue with a String sends an nvarchar parameter, and SQL Server converts it to
        ' the ID column's type when comparing. A non-numeric pID therefore fails when the query
        ' runs, not here.
        If pID <> "" Then objSqlCommand.Parameters.AddWithValue("@pID", pID)
        ' The filter becomes a prefix match, with * acting as a user wildcard. For example, "ab*c"
        ' becomes "ab%c%" and matches "abXc", "abc" and "abcdef".
        If pDescr <> "" Then objSqlCommand.Parameters.AddWithValue("@pDescr", pDescr.Replace("*", "%") & "%")
        val = New Table_TwoFields

        ' objReader is still Nothing if ExecuteReader throws, which is why the Finally block tests
        ' it before closing.
        Try
        objReader = objSqlCommand.ExecuteReader
        col = New Table_TwoFieldsCollection

        Do While objReader.Read()
            val = New Table_TwoFields
            val.Table_Name = "WorkSource"

            ' Convert.ToInt32 throws on DBNull or on a value outside the Int32 range, so a null or
            ' oversized ID aborts the whole load.
            val.T_ID = Convert.ToInt32(objReader("pID"))
            ' The lookup is by "pDescr" while the alias is "PDescr"; the reader's name lookup
            ' falls back to a case-insensitive match, so it resolves. Concatenating with "" turns
            ' a DBNull description into an empty string instead of throwing.
            val.T_Descr = "" & objReader("pDescr")

            ' Items are added in the query's ORDER BY order, so the collection is sorted by name.
            col.Add(val)
        Loop

        Finally
            ' The reader is closed before the connection so its resources are released in
            ' dependency order, whether the loop ended normally or threw.
            If objReader IsNot Nothing Then objReader.Close()
            objSqlCommand.Dispose()

            objSqlConnection.Close()
            objSqlConnection.Dispose()
        End Try
        ' When no row matches, this is an empty collection, not Nothing.
        Return col
    End Function


#End Region


#Region "Table Aitisi_Categ"
    ''' <summary>
    ''' The query text comes from the entity's Select_Statement, which must supply the column list
    ''' and FROM clause with the main table aliased T1, since the condition refers to T1.ACatID. If
    ''' no row matches, the returned object keeps the default values of a freshly constructed
    ''' Aitisi_Categ.
    ''' </summary>
    Public Shared Function Load_Aitisi_Categ_FromDb(ByVal pID As Int64) As Aitisi_Categ

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Categ

        objSqlCommand = New SqlCommand("SELECT " & val.Select_Statement & " WHERE T1.ACatID=@pID", objSqlConnection)

        Dim pParameter As SqlParameter

        ' The parameter is typed explicitly as Decimal, which holds any Int64 id exactly.
        pParameter = New SqlParameter("@pID", SqlDbType.Decimal)
        pParameter.Value = pID
        objSqlCommand.Parameters.Add(pParameter)

        objReader = objSqlCommand.ExecuteReader

        ' Only the first row is read; the id is expected to be unique.
        Dim bRead As Boolean
        bRead = objReader.Read()
        If (bRead) Then
            val.ACatID = Convert.ToInt32(objReader("ACatID"))
            val.ACatDescr = "" & objReader("ACatDescr")
            val.WDeptName = "" & objReader("WDeptName")

            ' Convert.ToInt32 throws on DBNull, so nullable columns are tested first and mapped to
            ' Nothing.
            If objReader("WDeptID") Is DBNull.Value Then
                val.WDeptID = Nothing
            Else
                val.WDeptID = Convert.ToInt32(objReader("WDeptID"))
            End If

            If objReader("ADaysToComplete") Is DBNull.Value Then
                val.ADaysToComplete = Nothing
            Else
                val.ADaysToComplete = Convert.ToInt32(objReader("ADaysToComplete"))
            End If
        End If

        objReader.Close()
        objSqlCommand.Dispose()
        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return val
    End Function

    ''' <summary>
    ''' This returns every category, or only the first iCount by description when iCount is not -1,
    ''' with the same column mapping as the single loader.
    ''' </summary>
    Public Shared Function LoadAll_Aitisi_Categ_FromDb(ByVal iCount As Integer) As Aitisi_CategCollection

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Categ
        Dim col As New Aitisi_CategCollection
        Dim TOPstr As String = ""

        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "

        ' TOP is placed directly after SELECT, ahead of Select_Statement, so Select_Statement must
        ' begin with the column list. For example, iCount 5 gives "SELECT  TOP 5 " followed by the
        ' columns.
        objSqlCommand = New SqlCommand("SELECT " & TOPstr & val.Select_Statement & " ORDER BY T1.ACatDescr", objSqlConnection)
        val = New Aitisi_Categ

        objReader = objSqlCommand.ExecuteReader
        col = New Aitisi_CategCollection

        Do While objReader.Read()
            val = New Aitisi_Categ
            val.ACatID = Convert.ToInt32(objReader("ACatID"))
            val.ACatDescr = "" & objReader("ACatDescr")
            val.WDeptName = "" & objReader("WDeptName")
            If objReader("WDeptID") Is DBNull.Value Then
                val.WDeptID = Nothing
            Else
                val.WDeptID = Convert.ToInt32(objReader("WDeptID"))
            End If

            If objReader("ADaysToComplete") Is DBNull.Value Then
                val.ADaysToComplete = Nothing
            Else
                val.ADaysToComplete = Convert.ToInt32(objReader("ADaysToComplete"))
            End If

            col.Add(val)
        Loop

        objReader.Close()
        objSqlCommand.Dispose()

        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return col
    End Function

    ''' <summary>
    ''' This is the filtered category search. pID matches the category id exactly and pDescr is a
    ''' prefix match on the description, each applied only when non-empty.
    ''' </summary>
    Public Shared Function LoadAll_Aitisi_Categ_FromDb(ByVal pID As String, _
                                                        ByVal pDescr As String, _
                                                        ByVal iCount As Integer) As Aitisi_CategCollection

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Categ
        Dim col As New Aitisi_CategCollection
        Dim TOPstr As String = ""
        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "


        Dim WHEREstr As String = "WHERE 1=1"
        If pID <> "" Then
            WHEREstr += " AND T1.ACatID=@pID"
        End If
        If pDescr <> "" Then WHEREstr += " AND T1.ACatDescr LIKE @pDescr"

        ' WHEREstr starts with "WHERE" and has no leading space, so this text depends on
        ' Select_Statement ending in whitespace to keep the keyword separate.
        objSqlCommand = New SqlCommand("SELECT " & TOPstr & val.Select_Statement & WHEREstr & " ORDER BY T1.ACatDescr", objSqlConnection)
        If pID <> "" Then objSqlCommand.Parameters.AddWithValue("@pID", pID)
        ' For example, pDescr "Άδεια" becomes the pattern "Άδεια%".
        If pDescr <> "" Then objSqlCommand.Parameters.AddWithValue("@pDescr", pDescr.Replace("*", "%") & "%")
        val = New Aitisi_Categ

        Try
        objReader = objSqlCommand.ExecuteReader
        col = New Aitisi_CategCollection

        Do While objReader.Read()
            val = New Aitisi_Categ
            val.ACatID = Convert.ToInt32(objReader("ACatID"))
            val.ACatDescr = "" & objReader("ACatDescr")
            val.WDeptName = "" & objReader("WDeptName")
            If objReader("WDeptID") Is DBNull.Value Then
                val.WDeptID = Nothing
            Else
                val.WDeptID = Convert.ToInt32(objReader("WDeptID"))
            End If
            ' ADaysToComplete uses the same null handling as WDeptID, so a category with no
            ' deadline gets Nothing rather than an exception.
            If objReader("ADaysToComplete") Is DBNull.Value Then
                val.ADaysToComplete = Nothing
            Else
                val.ADaysToComplete = Convert.ToInt32(objReader("ADaysToComplete"))
            End If
            col.Add(val)
        Loop

        Finally
            If objReader IsNot Nothing Then objReader.Close()
            objSqlCommand.Dispose()

            objSqlConnection.Close()
            objSqlConnection.Dispose()
        End Try
        Return col
    End Function


#End Region


#Region "Table Aitisi_Eidos"
    ''' <summary>
    ''' Loads one request kind by id. Besides its own category id it returns ACatDescr, which
    ''' Select_Statement must supply alongside the T1 columns. A missing id returns an unfilled
    ''' object.
    ''' </summary>
    Public Shared Function Load_Aitisi_Eidos_FromDb(ByVal pID As Int64) As Aitisi_Eidos

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Eidos

        objSqlCommand = New SqlCommand("SELECT " & val.Select_Statement & " WHERE T1.AEidosID=@pID", objSqlConnection)

        Dim pParameter As SqlParameter

        pParameter = New SqlParameter("@pID", SqlDbType.Decimal)
        pParameter.Value = pID
        objSqlCommand.Parameters.Add(pParameter)

        objReader = objSqlCommand.ExecuteReader

        Dim bRead As Boolean
        bRead = objReader.Read()
        If (bRead) Then
            val.AEidosID = Convert.ToInt32(objReader("AEidosID"))
            ' A kind with no category yields Nothing for ACatID instead of a conversion error.
            If objReader("ACatID") Is DBNull.Value Then
                val.ACatID = Nothing
            Else
                val.ACatID = Convert.ToInt32(objReader("ACatID"))
            End If

            val.AEidosDescr = "" & objReader("AEidosDescr")
            val.ACatDescr = "" & objReader("ACatDescr")
        End If

        objReader.Close()
        objSqlCommand.Dispose()
        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return val
    End Function

    ''' <summary>
    ''' Returns all request kinds, or the first iCount by description, each with its category id and
    ''' description mapped as in the single loader.
    ''' </summary>
    Public Shared Function LoadAll_Aitisi_Eidos_FromDb(ByVal iCount As Integer) As Aitisi_EidosCollection

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Eidos
        Dim col As New Aitisi_EidosCollection
        Dim TOPstr As String = ""

        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "

        objSqlCommand = New SqlCommand("SELECT " & TOPstr & val.Select_Statement & " ORDER BY T1.AEidosDescr", objSqlConnection)
        val = New Aitisi_Eidos

        objReader = objSqlCommand.ExecuteReader
        col = New Aitisi_EidosCollection

        Do While objReader.Read()
            val = New Aitisi_Eidos
            val.AEidosID = Convert.ToInt32(objReader("AEidosID"))
            If objReader("ACatID") Is DBNull.Value Then
                val.ACatID = Nothing
            Else
                val.ACatID = Convert.ToInt32(objReader("ACatID"))
            End If
            
            val.AEidosDescr = "" & objReader("AEidosDescr")
            val.ACatDescr = "" & objReader("ACatDescr")
            col.Add(val)
        Loop

        objReader.Close()
        objSqlCommand.Dispose()

        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return col
    End Function

    Public Shared Function LoadAll_Aitisi_Eidos_FromDb(ByVal pID As String, _
                                                       ByVal pDescr As String, _
                                                       ByVal pCatID As String, _
                                                        ByVal iCount As Integer) As Aitisi_EidosCollection

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Eidos
        Dim col As New Aitisi_EidosCollection
        Dim TOPstr As String = ""
        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "


        Dim WHEREstr As String = "WHERE 1=1"
        If pID <> "" Then
            WHEREstr += " AND T1.AEidosID=@pID"
        End If
        If pDescr <> "" Then WHEREstr += " AND T1.AEidosDescr LIKE @pDescr"
        If pCatID <> "" Then WHEREstr += " AND T1.ACatID = @pCatID"

        objSqlCommand = New SqlCommand("SELECT " & TOPstr & val.Select_Statement & WHEREstr & " ORDER BY T1.AEidosDescr", objSqlConnection)
        If pID <> "" Then objSqlCommand.Parameters.AddWithValue("@pID", pID)
        If pDescr <> "" Then objSqlCommand.Parameters.AddWithValue("@pDescr", pDescr.Replace("*", "%") & "%")
        ' Like @pID, @pCatID goes as a string and is converted by the server, so a non-numeric
        ' value fails at execution.
        If pCatID <> "" Then objSqlCommand.Parameters.AddWithValue("@pCatID", pCatID)
        val = New Aitisi_Eidos


        Try
        objReader = objSqlCommand.ExecuteReader
        col = New Aitisi_EidosCollection

        Do While objReader.Read()
            val = New Aitisi_Eidos

            val.AEidosID = Convert.ToInt32(objReader("AEidosID"))
            If objReader("ACatID") Is DBNull.Value Then
                val.ACatID = Nothing
            Else
                val.ACatID = Convert.ToInt32(objReader("ACatID"))
            End If

            val.AEidosDescr = "" & objReader("AEidosDescr")
            val.ACatDescr = "" & objReader("ACatDescr")
            col.Add(val)
        Loop

        Finally
            If objReader IsNot Nothing Then objReader.Close()
            objSqlCommand.Dispose()

            objSqlConnection.Close()
            objSqlConnection.Dispose()
        End Try
        Return col
    End Function


#End Region

#Region "Table Aitisi_Paralavi"
    ''' <summary>
    ''' Loads one delivery option by id. The condition uses the unqualified AParalaviID, so unlike
    ''' the T1-based loaders it works whatever alias Select_Statement gives the table.
    ''' </summary>
    Public Shared Function Load_Aitisi_Paralavi_FromDb(ByVal pID As Int64) As Aitisi_Paralavi

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Paralavi

        objSqlCommand = New SqlCommand("SELECT " & val.Select_Statement & " WHERE AParalaviID=@pID", objSqlConnection)

        Dim pParameter As SqlParameter

        pParameter = New SqlParameter("@pID", SqlDbType.Decimal)
        pParameter.Value = pID
        objSqlCommand.Parameters.Add(pParameter)

        objReader = objSqlCommand.ExecuteReader

        If (objReader.Read()) Then
            val.AParalaviID = Convert.ToInt32(objReader("AParalaviID"))
            val.AParalaviDescr = "" & objReader("AParalaviDescr")
            ' Cost is stored on the object as text: "" & turns a DBNull into "" and any other
            ' value into its default string form.
            val.AParalaviCost = "" & objReader("AParalaviCost")
        End If

        objReader.Close()
        objSqlCommand.Dispose()
        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return val
    End Function

    ''' <summary>
    ''' Returns all delivery options ordered by description, or the first iCount of them when iCount
    ''' is not -1.
    ''' </summary>
    Public Shared Function LoadAll_Aitisi_Paralavi_FromDb(ByVal iCount As Integer) As Aitisi_ParalaviCollection

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Paralavi
        Dim col As New Aitisi_ParalaviCollection
        Dim TOPstr As String = ""

        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "

        objSqlCommand = New SqlCommand("SELECT " & TOPstr & val.Select_Statement & " ORDER BY AParalaviDescr", objSqlConnection)
        val = New Aitisi_Paralavi

        objReader = objSqlCommand.ExecuteReader
        col = New Aitisi_ParalaviCollection

        Do While objReader.Read()
            val = New Aitisi_Paralavi
            val.AParalaviID = Convert.ToInt32(objReader("AParalaviID"))
            val.AParalaviDescr = "" & objReader("AParalaviDescr")
            val.AParalaviCost = "" & objReader("AParalaviCost")
            col.Add(val)
        Loop

        objReader.Close()
        objSqlCommand.Dispose()

        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return col
    End Function

    ''' <summary>
    ''' pID matches the id exactly and pDescr is a prefix match with * as a wildcard; empty strings
    ''' skip each filter and -1 means no row limit.
    ''' </summary>
    Public Shared Function LoadAll_Aitisi_Paralavi_FromDb(ByVal pID As String, _
                                                          ByVal pDescr As String, _
                                                        ByVal iCount As Integer) As Aitisi_ParalaviCollection

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New Aitisi_Paralavi
        Dim col As New Aitisi_ParalaviCollection
        Dim TOPstr As String = ""
        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "


        Dim WHEREstr As String = "WHERE 1=1"
        If pID <> "" Then
            WHEREstr += " AND AParalaviID=@pID"
        End If
        If pDescr <> "" Then WHEREstr += " AND AParalaviDescr LIKE @pDescr"

        ' As in the other filtered loaders, WHEREstr is joined straight after Select_Statement, so
        ' that text must end in whitespace.
        objSqlCommand = New SqlCommand("SELECT " & TOPstr & val.Select_Statement & WHEREstr & " ORDER BY AParalaviDescr", objSqlConnection)
        If pID <> "" Then objSqlCommand.Parameters.AddWithValue("@pID", pID)
        If pDescr <> "" Then objSqlCommand.Parameters.AddWithValue("@pDescr", pDescr.Replace("*", "%") & "%")
        val = New Aitisi_Paralavi


        Try
        objReader = objSqlCommand.ExecuteReader
        col = New Aitisi_ParalaviCollection

        Do While objReader.Read()
            val = New Aitisi_Paralavi
            val.AParalaviID = Convert.ToInt32(objReader("AParalaviID"))
            val.AParalaviDescr = "" & objReader("AParalaviDescr")
            val.AParalaviCost = "" & objReader("AParalaviCost")
            col.Add(val)
        Loop

        Finally
            If objReader IsNot Nothing Then objReader.Close()
            objSqlCommand.Dispose()

            objSqlConnection.Close()
            objSqlConnection.Dispose()
        End Try
        Return col
    End Function


#End Region

#Region "Table WDept"
    ''' <summary>
    ''' Loads one department by id, including the responsible person's name and id and the phone
    ''' number that Select_Statement supplies. A missing id returns an unfilled WDept.
    ''' </summary>
    Public Shared Function Load_WDept_FromDb(ByVal pID As Int64) As WDept

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New WDept

        objSqlCommand = New SqlCommand("SELECT " & val.Select_Statement & " WHERE T1.WDeptID=@pID", objSqlConnection)

        Dim pParameter As SqlParameter

        pParameter = New SqlParameter("@pID", SqlDbType.Decimal)
        pParameter.Value = pID
        objSqlCommand.Parameters.Add(pParameter)

        objReader = objSqlCommand.ExecuteReader

        Dim bRead As Boolean
        bRead = objReader.Read()
        If (bRead) Then
            val.WDeptID = Convert.ToInt32(objReader("WDeptID"))
            val.WDeptName = "" & objReader("WDeptName")
            val.WDeptDescr = "" & objReader("WDeptDescr")
            val.WRespName = "" & objReader("WRespName")
            val.WDeptTel = "" & objReader("WDeptTel")

            ' A department with no responsible person gets Nothing for WRespID instead of throwing
            ' in Convert.ToInt32.
            If objReader("WRespID") Is DBNull.Value Then
                val.WRespID = Nothing
            Else
                val.WRespID = Convert.ToInt32(objReader("WRespID"))
            End If

        End If

        objReader.Close()
        objSqlCommand.Dispose()
        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return val
    End Function


    ''' <summary>
    ''' Returns all departments ordered by name, or the first iCount when iCount is not -1, with the
    ''' same mapping as the single loader.
    ''' </summary>
    Public Shared Function LoadAll_WDept_FromDb(ByVal iCount As Integer) As WDeptCollection

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New WDept
        Dim col As New WDeptCollection
        Dim TOPstr As String = ""

        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "

        objSqlCommand = New SqlCommand("SELECT " & TOPstr & val.Select_Statement & " ORDER BY T1.WDeptName", objSqlConnection)
        val = New WDept

        objReader = objSqlCommand.ExecuteReader
        col = New WDeptCollection

        Do While objReader.Read()
            val = New WDept
            val.WDeptID = Convert.ToInt32(objReader("WDeptID"))
            val.WDeptName = "" & objReader("WDeptName")
            val.WDeptDescr = "" & objReader("WDeptDescr")
            val.WRespName = "" & objReader("WRespName")
            val.WDeptTel = "" & objReader("WDeptTel")
            If objReader("WRespID") Is DBNull.Value Then
                val.WRespID = Nothing
            Else
                val.WRespID = Convert.ToInt32(objReader("WRespID"))
            End If
            col.Add(val)
        Loop

        objReader.Close()
        objSqlCommand.Dispose()

        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return col
    End Function


    Public Shared Function LoadAll_WDept_FromDb(ByVal pID As String, _
                                                       ByVal pName As String, _
                                                        ByVal iCount As Integer) As WDeptCollection

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New WDept
        Dim col As New WDeptCollection
        Dim TOPstr As String = ""
        If iCount <> -1 Then TOPstr = " TOP " & iCount & " "


        Dim WHEREstr As String = "WHERE 1=1"
        If pID <> "" Then
            WHEREstr += " AND T1.WDeptID=@pID"
        End If
        If pName <> "" Then WHEREstr += " AND T1.WDeptName LIKE @pName"

        objSqlCommand = New SqlCommand("SELECT " & TOPstr & val.Select_Statement & WHEREstr & " ORDER BY T1.WDeptName", objSqlConnection)
        If pID <> "" Then objSqlCommand.Parameters.AddWithValue("@pID", pID)
        If pName <> "" Then objSqlCommand.Parameters.AddWithValue("@pName", pName.Replace("*", "%") & "%")
        val = New WDept

        Try
        objReader = objSqlCommand.ExecuteReader
        col = New WDeptCollection

        Do While objReader.Read()
            val = New WDept
            val.WDeptID = Convert.ToInt32(objReader("WDeptID"))
            ' Here WRespID is mapped before the text fields; reading columns by name means the
            ' order does not affect the result.
            If objReader("WRespID") Is DBNull.Value Then
                val.WRespID = Nothing
            Else
                val.WRespID = Convert.ToInt32(objReader("WRespID"))
            End If
            val.WDeptName = "" & objReader("WDeptName")
            val.WDeptDescr = "" & objReader("WDeptDescr")
            val.WRespName = "" & objReader("WRespName")
            val.WDeptTel = "" & objReader("WDeptTel")
            col.Add(val)
        Loop

        Finally
            If objReader IsNot Nothing Then objReader.Close()
            objSqlCommand.Dispose()

            objSqlConnection.Close()
            objSqlConnection.Dispose()
        End Try
        Return col
    End Function


#End Region

#Region "Table WResponsible"
    ''' <summary>
    ''' Loads one responsible person by id, with contact details, the department id and name, and
    ''' the WRespName_Dept column from Select_Statement. A missing id returns an unfilled
    ''' WResponsible.
    ''' </summary>
    Public Shared Function Load_WResponsible_FromDb(ByVal pID As Int64) As WResponsible

        Dim objSqlConnection As SqlConnection = GetNewConnection()
        Dim objSqlCommand As SqlCommand
        Dim objReader As SqlDataReader

        Dim val As New WResponsible

        objSqlCommand = New SqlCommand("SELECT " & val.Select_Statement & " WHERE T1.WRespID=@pID", objSqlConnection)

        Dim pParameter As SqlParameter

        pParameter = New SqlParameter("@pID", SqlDbType.Decimal)
        pParameter.Value = pID
        objSqlCommand.Parameters.Add(pParameter)

        objReader = objSqlCommand.ExecuteReader

        Dim bRead As Boolean
        bRead = objReader.Read()
        If (bRead) Then
            val.WRespID = Convert.ToInt32(objReader("WRespID"))
            val.WRespName = "" & objReader("WRespName")
            val.WRespText = "" & objReader("WRespText")
            val.WRespTel = "" & objReader("WRespTel")

            ' A person with no department gets Nothing for WDeptID; the text fields read after it
            ' become "" when null.
            If objReader("WDeptID") Is DBNull.Value Then
                val.WDeptID = Nothing
            Else
                val.WDeptID = Convert.ToInt32(objReader("WDeptID"))
            End If

            val.WRespEmail = "" & objReader("WRespEmail")
            val.WDeptName = "" & objReader("WDeptName")
            val.WRespName_Dept = "" & objReader("WRespName_Dept")
        End If

        ' There is no Finally block here, so these closing calls run only when the read and
        ' conversions above complete without an exception.
        objReader.Close()
        objSqlCommand.Dispose()
        objSqlConnection.Close()
        objSqlConnection.Dispose()
        Return val
    End Function
#End Region

End Class
