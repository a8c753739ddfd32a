' Reads WResponsible and Aitisi rows from SQL Server and turns them into objects and collections.
' Every method follows the same path: it takes a connection from GetNewConnection, builds a SELECT
' from the type's shared Select_Statement with an optional TOP limit and filter, walks a
' SqlDataReader, and copies each column into a new object. Nullable columns become Nothing instead
' of going through Convert, and text columns are joined to "" so a NULL yields an empty string.
' Each call owns its own connection, command and reader, and closes them in a Finally block, so no
' state is shared between calls.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports CitizenServ.Objects

Partial Public Class Load_Data

#Region "WResponsible"

    ''' <summary>
    ''' Returns every WResponsible sorted by name, or only the first iCount rows when iCount is not
    ''' -1; with no rows the result is an empty collection, not Nothing.
    ''' </summary>
    Public Shared Function LoadAll_WResponsible_FromDb(ByVal iCount As Integer) As WResponsibleCollection

        ' ExecuteReader needs an open connection and this method never opens one, so it depends on
        ' GetNewConnection returning a connection that is already open.
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oWr As WResponsibleCollection
        Dim oReader As SqlDataReader = Nothing
        Dim oWResponsible As WResponsible

        Dim [sTop] As String = ""
        ' Only -1 turns the limit off. For example, iCount = 10 gives " TOP 10 " and the query
        ' becomes "SELECT  TOP 10 ...", while 0 gives TOP 0 and an empty collection.
        If iCount <> -1 Then [sTop] = " TOP " & iCount & " "


        ' The ORDER BY is added after TOP, so the limited rows are the first ones by name.
        Dim oCmd As New SqlCommand("SELECT " & [sTop] & WResponsible.Select_Statement & " ORDER BY T1.WRespName", oConn)
        oWResponsible = New WResponsible()

        Try
        ' There is no Catch, so a failed query or a bad conversion goes to the caller after
        ' Finally has released the resources.
        oReader = oCmd.ExecuteReader()
        oWr = New WResponsibleCollection()
        While oReader.Read()
            oWResponsible = New WResponsible
            ' Convert.ToInt32 throws on DBNull and on a value outside the Int32 range, so this
            ' line assumes WRespID is never NULL.
            oWResponsible.WRespID = Convert.ToInt32(oReader("WRespID"))
            ' The VB & operator treats DBNull as an empty string, so joining to "" turns a NULL
            ' text column into "" without a separate check.
            oWResponsible.WRespName = "" & oReader("WRespName")
            oWResponsible.WRespText = "" & oReader("WRespText")
            oWResponsible.WRespTel = "" & oReader("WRespTel")
            ' WDeptID is tested for DBNull before it is converted, because
            ' Convert.ToInt32(DBNull.Value) throws InvalidCastException.
            If oReader("WDeptID") Is DBNull.Value Then
                oWResponsible.WDeptID = Nothing
            Else
                oWResponsible.WDeptID = Convert.ToInt32(oReader("WDeptID"))
            End If
            oWResponsible.WRespEmail = "" & oReader("WRespEmail")
            oWResponsible.WDeptName = "" & oReader("WDeptName")
            oWResponsible.WRespName_Dept = "" & oReader("WRespName_Dept")
            ' A new WResponsible is created for each row, so every item in the collection is a
            ' separate object.
            oWr.Add(oWResponsible)
        End While
        Finally
            ' The reader is closed before the connection it reads from. This runs whether the loop
            ' finishes or throws.
            If oReader IsNot Nothing Then oReader.Close()
            oCmd.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try
        ' This line is reached only if the Try block completes, so oWr has always been assigned
        ' here.
        Return oWr
    End Function

    ''' <summary>
    ''' Same mapping as the overload above, with two optional filters: an empty pID or pDescr adds
    ''' no condition. If both are empty, the query matches every row, still limited by iCount.
    ''' </summary>
    Public Shared Function LoadAll_WResponsible_FromDb(ByVal pID As String, _
                ByVal pDescr As String, ByVal iCount As Integer) As WResponsibleCollection

        Dim oConn As SqlConnection = GetNewConnection()
        Dim oWr As WResponsibleCollection
        Dim oReader As SqlDataReader = Nothing
        Dim oWResponsible As WResponsible

        Dim [sTop] As String = ""
        If iCount <> -1 Then [sTop] = " TOP " & iCount & " "

        Dim sWhere As String

        ' Starting with the always-true "1=1" lets each optional condition be added as " AND ...",
        ' with no need to track which condition comes first.
        sWhere = "WHERE 1=1"
        If pID <> "" Then
            sWhere = sWhere & " AND T1.WRespID=@pID"
        End If
        If pDescr <> "" Then
            sWhere = sWhere & " AND T1.WRespName LIKE @pDescr"
        End If


        ' The filter values stay out of the SQL text and are sent as parameters. Only the limit
        ' and fixed clauses are joined into the string.
        Dim oCmd As New SqlCommand("SELECT " & [sTop] & WResponsible.Select_Statement & sWhere & " ORDER BY T1.WRespName", oConn)
        If pID <> "" Then
            ' A parameter is added only when its placeholder was added to sWhere above, so the two
            ' If tests must stay in step.
            oCmd.Parameters.AddWithValue("@pID", pID)
        End If
        If pDescr <> "" Then
            ' User wildcards "*" become "%", and a trailing "%" makes the match a prefix match.
            ' For example, "Pap*s" becomes "Pap%s%".
            oCmd.Parameters.AddWithValue("@pDescr", pDescr.Replace("*", "%") & "%")
        End If
        oWResponsible = New WResponsible()

        Try
        oReader = oCmd.ExecuteReader()
        oWr = New WResponsibleCollection()
        While oReader.Read()
            oWResponsible = New WResponsible
            oWResponsible.WRespID = Convert.ToInt32(oReader("WRespID"))
            oWResponsible.WRespName = "" & oReader("WRespName")
            oWResponsible.WRespText = "" & oReader("WRespText")
            oWResponsible.WRespTel = "" & oReader("WRespTel")
            If oReader("WDeptID") Is DBNull.Value Then
                oWResponsible.WDeptID = Nothing
            Else
                oWResponsible.WDeptID = Convert.ToInt32(oReader("WDeptID"))
            End If
            oWResponsible.WRespEmail = "" & oReader("WRespEmail")
            oWResponsible.WDeptName = "" & oReader("WDeptName")
            oWResponsible.WRespName_Dept = "" & oReader("WRespName_Dept")
            ' This loop body repeats the mapping of the first overload, so a column added to one
            ' must also be added to the other.
            oWr.Add(oWResponsible)
        End While
        Finally
            If oReader IsNot Nothing Then oReader.Close()
            oCmd.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try
        Return oWr
    End Function

#End Region

#Region "Aitisi"
    ''' <summary>
    ''' Loads the Aitisi whose AitisiID equals pID. If no row matches, it returns a freshly
    ''' constructed Aitisi with its default values, not Nothing.
    ''' </summary>
    Public Shared Function Load_Aitisi_FromDb(ByVal pID As Long) As Aitisi
        Dim oConn As SqlConnection = GetNewConnection()
        Dim oReader As SqlDataReader = Nothing
        Dim oAitisi As New Aitisi()

        Dim oCmd As New SqlCommand("SELECT " & Aitisi.Select_Statement & " WHERE AitisiID=@pID", oConn)
        ' The Long ID is sent as a Decimal parameter and compared with AitisiID on the server.
        Dim oParamID As New SqlParameter("@pID", SqlDbType.Decimal)
        oParamID.Value = pID
        oCmd.Parameters.Add(oParamID)


        Try
        oReader = oCmd.ExecuteReader()
        ' At most one row is read, so if the query ever returned several rows, only the first
        ' would be used.
        If oReader.Read() Then
            ' AitisiID is read as Int32 even though pID is a Long, so an ID above Int32.MaxValue
            ' makes Convert.ToInt32 throw OverflowException.
            oAitisi.AitisiID = Convert.ToInt32(oReader("AitisiID"))
            If oReader("AParalaviID") Is DBNull.Value Then
                oAitisi.AParalaviID = Nothing
            Else
                oAitisi.AParalaviID = Convert.ToInt32(oReader("AParalaviID"))
            End If
            If oReader("AEidosID") Is DBNull.Value Then
                oAitisi.AEidosID = Nothing
            Else
                oAitisi.AEidosID = Convert.ToInt32(oReader("AEidosID"))
            End If
            If oReader("AStatusID") Is DBNull.Value Then
                oAitisi.AStatusID = Nothing
            Else
                oAitisi.AStatusID = Convert.ToInt32(oReader("AStatusID"))
            End If
            If oReader("WRespID") Is DBNull.Value Then
                oAitisi.WRespID = Nothing
            Else
                oAitisi.WRespID = Convert.ToInt32(oReader("WRespID"))
            End If
            If oReader("WUserID") Is DBNull.Value Then
                oAitisi.WUserID = Nothing
            Else
                oAitisi.WUserID = Convert.ToInt32(oReader("WUserID"))
            End If
            ' Free-text columns are joined to "", so a NULL comes back as an empty string while
            ' nullable IDs and dates become Nothing.
            oAitisi.AText = "" & oReader("AText")
            If oReader("ADateIn") Is DBNull.Value Then
                oAitisi.ADateIn = Nothing
            Else
                oAitisi.ADateIn = Convert.ToDateTime(oReader("ADateIn"))
            End If
            If oReader("ADateReceived") Is DBNull.Value Then
                oAitisi.ADateReceived = Nothing
            Else
                oAitisi.ADateReceived = Convert.ToDateTime(oReader("ADateReceived"))
            End If
            If oReader("AProjectEndDate") Is DBNull.Value Then
                oAitisi.AProjectEndDate = Nothing
            Else
                oAitisi.AProjectEndDate = Convert.ToDateTime(oReader("AProjectEndDate"))
            End If
            If oReader("AActualEndDate") Is DBNull.Value Then
                oAitisi.AActualEndDate = Nothing
            Else
                oAitisi.AActualEndDate = Convert.ToDateTime(oReader("AActualEndDate"))
            End If
            If oReader("AProtok") Is DBNull.Value Then
                oAitisi.AProtok = Nothing
            Else
                oAitisi.AProtok = Convert.ToInt32(oReader("AProtok"))
            End If

            oAitisi.AComment = "" & oReader("AComment")
            oAitisi.ACommentInt = "" & oReader("ACommentInt")
            oAitisi.AParalaviDescr = "" & oReader("AParalaviDescr")
            ' AParalaviCost is read as a string through concatenation, so a numeric column arrives
            ' in its default text form.
            oAitisi.AParalaviCost = "" & oReader("AParalaviCost")
            oAitisi.AEidosDescr = "" & oReader("AEidosDescr")
            If oReader("ACatID") Is DBNull.Value Then
                oAitisi.ACatID = Nothing
            Else
                oAitisi.ACatID = Convert.ToInt32(oReader("ACatID"))
            End If
            oAitisi.ACatDescr = "" & oReader("ACatDescr")
            oAitisi.WStatusName = "" & oReader("WStatusName")
            oAitisi.WRespName = "" & oReader("WRespName")
            oAitisi.WRespTel = "" & oReader("WRespTel")
            oAitisi.WDeptName = "" & oReader("WDeptName")
            oAitisi.U_FirstName = "" & oReader("U_FirstName")
            oAitisi.U_LastName = "" & oReader("U_LastName")
            ' The user flags go through Convert.ToBoolean only when they are not NULL. A bit
            ' column gives True or False, and a NULL leaves the property as Nothing.
            If oReader("U_bWRequest") Is DBNull.Value Then
                oAitisi.U_bWRequest = Nothing
            Else
                oAitisi.U_bWRequest = Convert.ToBoolean(oReader("U_bWRequest"))
            End If
            If oReader("U_IsCitizen") Is DBNull.Value Then
                oAitisi.U_isCitizen = Nothing
            Else
                oAitisi.U_isCitizen = Convert.ToBoolean(oReader("U_IsCitizen"))
            End If

            ' The same pattern covers each nullable integer below: test for DBNull, then
            ' Convert.ToInt32.
            If oReader("ReceiveSource_ID") Is DBNull.Value Then
                oAitisi.ReceiveSource_ID = Nothing
            Else
                oAitisi.ReceiveSource_ID = Convert.ToInt32(oReader("ReceiveSource_ID"))
            End If
            oAitisi.RS_Descr = "" & oReader("RS_Descr")
            oAitisi.U_EMail = "" & oReader("U_EMail")
            oAitisi.WRespEmail = "" & oReader("WRespEmail")

            If oReader("AStartDate") Is DBNull.Value Then
                oAitisi.AStartDate = Nothing
            Else
                oAitisi.AStartDate = Convert.ToDateTime(oReader("AStartDate"))
            End If
            If oReader("U_DateIn") Is DBNull.Value Then
                oAitisi.U_DateIn = Nothing
            Else
                oAitisi.U_DateIn = Convert.ToDateTime(oReader("U_DateIn"))
            End If

            If oReader("F_ID") Is DBNull.Value Then
                oAitisi.F_ID = Nothing
            Else
                oAitisi.F_ID = Convert.ToInt32(oReader("F_ID"))
            End If
            If oReader("SF_ID") Is DBNull.Value Then
                oAitisi.SF_ID = Nothing
            Else
                oAitisi.SF_ID = Convert.ToInt32(oReader("SF_ID"))
            End If
            oAitisi.F_Descr = "" & oReader("F_Descr")
            oAitisi.SF_Descr = "" & oReader("SF_Descr")

            If oReader("AA_Arxeiou") Is DBNull.Value Then
                oAitisi.AA_Arxeiou = Nothing
            Else
                oAitisi.AA_Arxeiou = Convert.ToInt32(oReader("AA_Arxeiou"))
            End If
            ' The request's own department (WDeptID and Aitisi_WDeptName) is read separately from
            ' the WDeptName read above.
            If oReader("WDeptID") Is DBNull.Value Then
                oAitisi.WDeptID = Nothing
            Else
                oAitisi.WDeptID = Convert.ToInt32(oReader("WDeptID"))
            End If
            oAitisi.Aitisi_WDeptName = "" & oReader("Aitisi_WDeptName")

        End If
        Finally
            ' The Finally block runs both when no row is found and when a conversion above throws,
            ' so the connection is always released.
            If oReader IsNot Nothing Then oReader.Close()
            oCmd.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try
        ' Callers tell a missing record apart by checking the returned object's fields, since the
        ' result is never Nothing.
        Return oAitisi
    End Function


    ''' <summary>
    ''' Returns all Aitisi rows, or the first iCount when iCount is not -1, each mapped exactly as
    ''' in Load_Aitisi_FromDb.
    ''' </summary>
    Public Shared Function LoadAll_Aitisi_FromDb(ByVal iCount As Integer) As AitisiCollection

        Dim oConn As SqlConnection = GetNewConnection()
        Dim oAit As AitisiCollection
        Dim oReader As SqlDataReader = Nothing
        Dim oAitisi As Aitisi

        Dim [sTop] As String = ""
        If iCount <> -1 Then [sTop] = " TOP " & iCount & " "
        ' No WHERE or ORDER BY is added here, so with TOP this code does not decide which rows are
        ' returned unless Select_Statement does.
        Dim oCmd As New SqlCommand("SELECT " & [sTop] & Aitisi.Select_Statement, oConn)
        oAitisi = New Aitisi()

        Try
        oReader = oCmd.ExecuteReader()
        oAit = New AitisiCollection()
        ' Each row gets its own Aitisi instance. The field mapping below must stay identical to
        ' the single-record loader so both return the same shape.
        While oReader.Read()
            oAitisi = New Aitisi
            oAitisi.AitisiID = Convert.ToInt32(oReader("AitisiID"))
            If oReader("AParalaviID") Is DBNull.Value Then
                oAitisi.AParalaviID = Nothing
            Else
                oAitisi.AParalaviID = Convert.ToInt32(oReader("AParalaviID"))
            End If
            If oReader("AEidosID") Is DBNull.Value Then
                oAitisi.AEidosID = Nothing
            Else
                oAitisi.AEidosID = Convert.ToInt32(oReader("AEidosID"))
            End If
            If oReader("AStatusID") Is DBNull.Value Then
                oAitisi.AStatusID = Nothing
            Else
                oAitisi.AStatusID = Convert.ToInt32(oReader("AStatusID"))
            End If
            If oReader("WRespID") Is DBNull.Value Then
                oAitisi.WRespID = Nothing
            Else
                oAitisi.WRespID = Convert.ToInt32(oReader("WRespID"))
            End If
            If oReader("WUserID") Is DBNull.Value Then
                oAitisi.WUserID = Nothing
            Else
                oAitisi.WUserID = Convert.ToInt32(oReader("WUserID"))
            End If
            oAitisi.AText = "" & oReader("AText")
            If oReader("ADateIn") Is DBNull.Value Then
                oAitisi.ADateIn = Nothing
            Else
                oAitisi.ADateIn = Convert.ToDateTime(oReader("ADateIn"))
            End If
            If oReader("ADateReceived") Is DBNull.Value Then
                oAitisi.ADateReceived = Nothing
            Else
                oAitisi.ADateReceived = Convert.ToDateTime(oReader("ADateReceived"))
            End If
            If oReader("AProjectEndDate") Is DBNull.Value Then
                oAitisi.AProjectEndDate = Nothing
            Else
                oAitisi.AProjectEndDate = Convert.ToDateTime(oReader("AProjectEndDate"))
            End If
            If oReader("AActualEndDate") Is DBNull.Value Then
                oAitisi.AActualEndDate = Nothing
            Else
                oAitisi.AActualEndDate = Convert.ToDateTime(oReader("AActualEndDate"))
            End If
            If oReader("AProtok") Is DBNull.Value Then
                oAitisi.AProtok = Nothing
            Else
                oAitisi.AProtok = Convert.ToInt32(oReader("AProtok"))
            End If

            oAitisi.AComment = "" & oReader("AComment")
            oAitisi.ACommentInt = "" & oReader("ACommentInt")
            oAitisi.AParalaviDescr = "" & oReader("AParalaviDescr")
            oAitisi.AParalaviCost = "" & oReader("AParalaviCost")
            oAitisi.AEidosDescr = "" & oReader("AEidosDescr")
            If oReader("ACatID") Is DBNull.Value Then
                oAitisi.ACatID = Nothing
            Else
                oAitisi.ACatID = Convert.ToInt32(oReader("ACatID"))
            End If
            oAitisi.ACatDescr = "" & oReader("ACatDescr")
            oAitisi.WStatusName = "" & oReader("WStatusName")
            oAitisi.WRespName = "" & oReader("WRespName")
            oAitisi.WRespTel = "" & oReader("WRespTel")
            oAitisi.WDeptName = "" & oReader("WDeptName")
            oAitisi.U_FirstName = "" & oReader("U_FirstName")
            oAitisi.U_LastName = "" & oReader("U_LastName")
            If oReader("U_bWRequest") Is DBNull.Value Then
                oAitisi.U_bWRequest = Nothing
            Else
                oAitisi.U_bWRequest = Convert.ToBoolean(oReader("U_bWRequest"))
            End If
            If oReader("U_IsCitizen") Is DBNull.Value Then
                oAitisi.U_isCitizen = Nothing
            Else
                oAitisi.U_isCitizen = Convert.ToBoolean(oReader("U_IsCitizen"))
            End If

            If oReader("ReceiveSource_ID") Is DBNull.Value Then
                oAitisi.ReceiveSource_ID = Nothing
            Else
                oAitisi.ReceiveSource_ID = Convert.ToInt32(oReader("ReceiveSource_ID"))
            End If
            oAitisi.RS_Descr = "" & oReader("RS_Descr")
            oAitisi.U_EMail = "" & oReader("U_EMail")
            oAitisi.WRespEmail = "" & oReader("WRespEmail")

            If oReader("AStartDate") Is DBNull.Value Then
                oAitisi.AStartDate = Nothing
            Else
                oAitisi.AStartDate = Convert.ToDateTime(oReader("AStartDate"))
            End If
            If oReader("U_DateIn") Is DBNull.Value Then
                oAitisi.U_DateIn = Nothing
            Else
                oAitisi.U_DateIn = Convert.ToDateTime(oReader("U_DateIn"))
            End If

            If oReader("F_ID") Is DBNull.Value Then
                oAitisi.F_ID = Nothing
            Else
                oAitisi.F_ID = Convert.ToInt32(oReader("F_ID"))
            End If
            If oReader("SF_ID") Is DBNull.Value Then
                oAitisi.SF_ID = Nothing
            Else
                oAitisi.SF_ID = Convert.ToInt32(oReader("SF_ID"))
            End If
            oAitisi.F_Descr = "" & oReader("F_Descr")
            oAitisi.SF_Descr = "" & oReader("SF_Descr")

            If oReader("AA_Arxeiou") Is DBNull.Value Then
                oAitisi.AA_Arxeiou = Nothing
            Else
                oAitisi.AA_Arxeiou = Convert.ToInt32(oReader("AA_Arxeiou"))
            End If

            If oReader("WDeptID") Is DBNull.Value Then
                oAitisi.WDeptID = Nothing
            Else
                oAitisi.WDeptID = Convert.ToInt32(oReader("WDeptID"))
            End If
            oAitisi.Aitisi_WDeptName = "" & oReader("Aitisi_WDeptName")


            ' A row is added only after every column has been converted, so one that throws midway
            ' aborts the whole load rather than adding a partial object.
            oAit.Add(oAitisi)
        End While
        Finally
            ' Same cleanup order as the other loaders: reader, then command, then connection.
            If oReader IsNot Nothing Then oReader.Close()
            oCmd.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try
        ' On an empty table, or when iCount is 0, this returns an empty AitisiCollection.
        Return oAit
    End Function

#End Region

End Class
