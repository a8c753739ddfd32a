' Loads request records from SQL Server into the object model. One shared function runs a filtered
' list query and turns each row into an Aitisi added to an AitisiCollection. The other fetches a
' single WorkRequest by key. Both get their own connection from Globals.GetNewConnection, build
' the SELECT by prefixing the type's Select_Statement, and read through a SqlDataReader before
' closing reader, command and connection. Columns are copied by name: nullable ones are checked
' against DBNull first, and text ones are read by concatenating with an empty string.
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports CitizenServ.Objects

Partial Public Class Load_Data

#Region " Aitisi "

    ''' <summary>
    ''' Returns the Aitisi rows matching the given filters, where an empty string means that filter
    ''' is not applied and an iCount of -1 means no row limit. The result is a new AitisiCollection,
    ''' empty when no row matches. A date filter that does not parse, or a database error,
    ''' propagates to the caller after the Finally block has closed the connection.
    ''' </summary>
    Public Shared Function LoadAll_Aitisi_FromDb(ByVal pID As String _
                                                   , ByVal pStatusID As String _
                                                   , ByVal pAitisi_CategID As String _
                                                   , ByVal pEidos_ID As String _
                                                   , ByVal pUserID As String _
                                                   , ByVal pDateIn_From As String _
                                                   , ByVal pDateIn_To As String _
                                                   , ByVal pReceiveSource_ID As String _
                                                   , ByVal iCount As Integer) As AitisiCollection

        ' Nothing here opens the connection, yet ExecuteReader needs an open one, so
        ' GetNewConnection must hand it back already open. It is closed in the Finally block once
        ' the Try has started.
        Dim objConnection As SqlConnection = Globals.GetNewConnection()
        ' Command and reader start as Nothing so the Finally block can tell whether they were
        ' created before a failure.
        Dim objCommand As SqlCommand = Nothing

        Dim objReader As SqlDataReader = Nothing
        Dim objAitisi As Aitisi
        Dim objAitisis As AitisiCollection = Nothing
        Dim sSQLstring As String

        Try
        Dim CountStr As String = ""
        ' Any other value is written into the SELECT as TOP n. For example, iCount = 25 yields
        ' "SELECT  TOP 25 " followed by the column list, and iCount = 0 yields TOP 0, which
        ' returns no rows.
        If iCount <> -1 Then CountStr = " TOP " & CStr(iCount) & " "

        ' Starting with an always-true condition lets every filter below be appended as " AND ..."
        ' without tracking which one comes first. With pStatusID = "3", pUserID = "7" and the rest
        ' empty, the text becomes "WHERE 1=1 AND T1.AStatusID = @pStatusID AND T1.WUserID =
        ' @pUserID".
        sSQLstring = "WHERE 1=1"
        ' VB string comparison treats Nothing as equal to "", so passing Nothing for any filter
        ' also leaves that filter out.
        If pID <> "" Then
            sSQLstring = sSQLstring & " AND T1.AitisiID=@pID"
        End If

        ' Convert.ToDateTime parses with the current culture, but the value is written back as
        ' yyyy-MM-dd, so the SQL literal does not depend on the culture. If the text does not
        ' parse, the exception is passed on to the caller and no query runs.
        If pDateIn_From <> "" Then
            Try
                sSQLstring = sSQLstring & " AND T1.ADateIn >= '" & Convert.ToDateTime(pDateIn_From).ToString("yyyy-MM-dd") & "'"
            Catch ex As Exception
                Throw
            End Try
        End If

        ' Same rule as the lower bound. The upper bound is inclusive: it compares against
        ' midnight of the next day, so a time on the To day still matches.
        If pDateIn_To <> "" Then
            Try
                sSQLstring = sSQLstring & " AND T1.ADateIn < '" & Convert.ToDateTime(pDateIn_To).AddDays(1).ToString("yyyy-MM-dd") & "'"
            Catch ex As Exception
                Throw
            End Try
        End If

        ' The category filter tests T4.ACatID while the others test T1, so Select_Statement must
        ' define both aliases for a category search to run.
        If pStatusID <> "" Then sSQLstring = sSQLstring & " AND T1.AStatusID = @pStatusID"
        If pAitisi_CategID <> "" Then sSQLstring = sSQLstring & " AND T4.ACatID = @pAitisi_CategID"
        If pEidos_ID <> "" Then sSQLstring = sSQLstring & " AND T1.AEidosID = @pEidos_ID"
        If pUserID <> "" Then sSQLstring = sSQLstring & " AND T1.WUserID = @pUserID"
        If pReceiveSource_ID <> "" Then sSQLstring = sSQLstring & " AND T1.ReceiveSource_ID = @pReceiveSource_ID"

        ' No space is inserted between Select_Statement and "WHERE 1=1", so Select_Statement has
        ' to end in whitespace or a token that WHERE can follow directly.
        objCommand = New SqlCommand("SELECT " & CountStr & Aitisi.Select_Statement & sSQLstring, objConnection)
        ' Each parameter is added under exactly the same test as its condition above. A condition
        ' added without its parameter makes SQL Server reject the query for an undeclared
        ' variable, so change both together. AddWithValue sends the text unchanged, leaving SQL
        ' Server to convert it to the column's type.
        If pID <> "" Then objCommand.Parameters.AddWithValue("@pID", pID)
        If pStatusID <> "" Then objCommand.Parameters.AddWithValue("@pStatusID", pStatusID)
        If pAitisi_CategID <> "" Then objCommand.Parameters.AddWithValue("@pAitisi_CategID", pAitisi_CategID)
        If pEidos_ID <> "" Then objCommand.Parameters.AddWithValue("@pEidos_ID", pEidos_ID)
        If pUserID <> "" Then objCommand.Parameters.AddWithValue("@pUserID", pUserID)
        If pReceiveSource_ID <> "" Then objCommand.Parameters.AddWithValue("@pReceiveSource_ID", pReceiveSource_ID)
        objAitisi = New Aitisi()

        objReader = objCommand.ExecuteReader
        objAitisis = New AitisiCollection

        ' Each row becomes a fresh Aitisi. Fields are read by column name, so every name here must
        ' match an alias in Select_Statement, or Item throws IndexOutOfRangeException.
        Do While objReader.Read
            objAitisi = New Aitisi
            ' AitisiID is converted without a DBNull check, so the query must not return it as
            ' NULL; Convert.ToInt32 throws InvalidCastException on DBNull.
            objAitisi.AitisiID = Convert.ToInt32(objReader.Item("AitisiID"))

            ' The DBNull test must come before Convert, which throws on DBNull. Assigning Nothing
            ' gives the property its type's default, so if the property is a plain Integer, a NULL
            ' column and a stored 0 look the same to callers.
            If objReader.Item("AParalaviID") Is DBNull.Value Then
                objAitisi.AParalaviID = Nothing
            Else
                objAitisi.AParalaviID = Convert.ToInt32(objReader.Item("AParalaviID"))
            End If


            If objReader.Item("AEidosID") Is DBNull.Value Then
                objAitisi.AEidosID = Nothing
            Else
                objAitisi.AEidosID = Convert.ToInt32(objReader.Item("AEidosID"))
            End If

            If objReader.Item("AStatusID") Is DBNull.Value Then
                objAitisi.AStatusID = Nothing
            Else
                objAitisi.AStatusID = Convert.ToInt32(objReader.Item("AStatusID"))
            End If

            If objReader.Item("WRespID") Is DBNull.Value Then
                objAitisi.WRespID = Nothing
            Else
                objAitisi.WRespID = Convert.ToInt32(objReader.Item("WRespID"))
            End If

            If objReader.Item("WUserID") Is DBNull.Value Then
                objAitisi.WUserID = Nothing
            Else
                objAitisi.WUserID = Convert.ToInt32(objReader.Item("WUserID"))
            End If

            ' Concatenating with "" turns a DBNull column into an empty string instead of
            ' throwing, so every text property set this way holds a String, never Nothing.
            objAitisi.AText = "" & objReader.Item("AText")

            If objReader.Item("ADateIn") Is DBNull.Value Then
                objAitisi.ADateIn = Nothing
            Else
                objAitisi.ADateIn = Convert.ToDateTime(objReader.Item("ADateIn"))
            End If

            If objReader.Item("ADateReceived") Is DBNull.Value Then
                objAitisi.ADateReceived = Nothing
            Else
                objAitisi.ADateReceived = Convert.ToDateTime(objReader.Item("ADateReceived"))
            End If

            If objReader.Item("AProjectEndDate") Is DBNull.Value Then
                objAitisi.AProjectEndDate = Nothing
            Else
                objAitisi.AProjectEndDate = Convert.ToDateTime(objReader.Item("AProjectEndDate"))
            End If

            If objReader.Item("AActualEndDate") Is DBNull.Value Then
                objAitisi.AActualEndDate = Nothing
            Else
                objAitisi.AActualEndDate = Convert.ToDateTime(objReader.Item("AActualEndDate"))
            End If

            If objReader.Item("AProtok") Is DBNull.Value Then
                objAitisi.AProtok = Nothing
            Else
                objAitisi.AProtok = Convert.ToInt32(objReader.Item("AProtok"))
            End If

            objAitisi.AComment = "" & objReader.Item("AComment")
            objAitisi.ACommentInt = "" & objReader.Item("ACommentInt")

            objAitisi.AParalaviDescr = "" & objReader.Item("AParalaviDescr")
            ' AParalaviCost is loaded as text, as the column value converts to a string, with no
            ' numeric parsing.
            objAitisi.AParalaviCost = "" & objReader.Item("AParalaviCost")
            objAitisi.AEidosDescr = "" & objReader.Item("AEidosDescr")

            If objReader.Item("ACatID") Is DBNull.Value Then
                objAitisi.ACatID = Nothing
            Else
                objAitisi.ACatID = Convert.ToInt32(objReader.Item("ACatID"))
            End If

            objAitisi.ACatDescr = "" & objReader.Item("ACatDescr")

            objAitisi.WStatusName = "" & objReader.Item("WStatusName")
            objAitisi.WRespName = "" & objReader.Item("WRespName")
            objAitisi.WRespTel = "" & objReader.Item("WRespTel")
            objAitisi.WDeptName = "" & objReader.Item("WDeptName")
            objAitisi.U_FirstName = "" & objReader.Item("U_FirstName")
            objAitisi.U_LastName = "" & objReader.Item("U_LastName")

            ' Convert.ToBoolean accepts a bit column's Boolean directly and would also map a
            ' numeric value, non-zero to True and zero to False.
            If objReader.Item("U_bWRequest") Is DBNull.Value Then
                objAitisi.U_bWRequest = Nothing
            Else
                objAitisi.U_bWRequest = Convert.ToBoolean(objReader.Item("U_bWRequest"))
            End If

            If objReader.Item("U_IsCitizen") Is DBNull.Value Then
                objAitisi.U_isCitizen = Nothing
            Else
                objAitisi.U_isCitizen = Convert.ToBoolean(objReader.Item("U_IsCitizen"))
            End If

            If objReader.Item("ReceiveSource_ID") Is DBNull.Value Then
                objAitisi.ReceiveSource_ID = Nothing
            Else
                objAitisi.ReceiveSource_ID = Convert.ToInt32(objReader.Item("ReceiveSource_ID"))
            End If

            objAitisi.RS_Descr = "" & objReader.Item("RS_Descr")

            objAitisi.U_EMail = "" & objReader.Item("U_EMail")
            objAitisi.WRespEmail = "" & objReader.Item("WRespEmail")

            If objReader.Item("AStartDate") Is DBNull.Value Then
                objAitisi.AStartDate = Nothing
            Else
                objAitisi.AStartDate = Convert.ToDateTime(objReader.Item("AStartDate"))
            End If

            If objReader.Item("U_DateIn") Is DBNull.Value Then
                objAitisi.U_DateIn = Nothing
            Else
                objAitisi.U_DateIn = Convert.ToDateTime(objReader.Item("U_DateIn"))
            End If

            If objReader.Item("F_ID") Is DBNull.Value Then
                objAitisi.F_ID = Nothing
            Else
                objAitisi.F_ID = Convert.ToInt32(objReader.Item("F_ID"))
            End If

            If objReader.Item("SF_ID") Is DBNull.Value Then
                objAitisi.SF_ID = Nothing
            Else
                objAitisi.SF_ID = Convert.ToInt32(objReader.Item("SF_ID"))
            End If


            objAitisi.F_Descr = "" & objReader.Item("F_Descr")
            objAitisi.SF_Descr = "" & objReader.Item("SF_Descr")



            If objReader.Item("AA_Arxeiou") Is DBNull.Value Then
                objAitisi.AA_Arxeiou = Nothing
            Else
                objAitisi.AA_Arxeiou = Convert.ToInt32(objReader.Item("AA_Arxeiou"))
            End If


            If objReader.Item("WDeptID") Is DBNull.Value Then
                objAitisi.WDeptID = Nothing
            Else
                objAitisi.WDeptID = Convert.ToInt32(objReader.Item("WDeptID"))
            End If


            objAitisi.Aitisi_WDeptName = "" & objReader.Item("Aitisi_WDeptName")


            ' Rows are added in the order the reader returns them; no ORDER BY is added here, so
            ' that order comes only from Select_Statement.
            objAitisis.Add(objAitisi)
        Loop

        Finally
        ' The reader is closed before the command is disposed and the connection closed. Each is
        ' tested for Nothing because a failure while building the query, such as an unparsable
        ' date, leaves them unset.
        If objReader IsNot Nothing Then objReader.Close()
        If objCommand IsNot Nothing Then objCommand.Dispose()

        objConnection.Close()
        objConnection.Dispose()
        End Try

        ' Reached only when the Try completes, by which point the collection has been created, so
        ' a normal return is never Nothing.
        Return objAitisis
    End Function

#End Region

#Region " Πρόσβαση σε Δεδομένα WorkRequest"

    ''' <summary>
    ''' Loads a single WorkRequest by WorkID. When no row matches, it returns the newly constructed
    ''' WorkRequest with only the values its constructor sets, not Nothing, so callers must inspect
    ''' the fields rather than test for Nothing.
    ''' </summary>
    Public Shared Function Load_WorkRequest_FromDb(ByVal pID As Int64) As WorkRequest

        Dim objConnection As SqlConnection = Globals.GetNewConnection()
        Dim objCommand As SqlCommand

        Dim objReader As SqlDataReader
        ' Created before the query so that an empty result still yields an object to return.
        Dim objWorkRequest As New WorkRequest()

        objCommand = New SqlCommand("SELECT " & WorkRequest.Select_Statement & " WHERE WorkID=@pID", objConnection)

        Dim objParam As SqlParameter
        ' The key travels as a Decimal parameter holding the Int64 value, which keeps the full
        ' 64-bit range intact on its way to SQL Server.
        objParam = New SqlParameter("@pID", SqlDbType.Decimal)
        objParam.Value = pID
        objCommand.Parameters.Add(objParam)

        objReader = objCommand.ExecuteReader

        ' Only the first row is read; if WorkID matched more than one row, the rest are ignored.
        If objReader.Read Then

            ' WorkID is narrowed to Int32 although pID is Int64, so a stored key outside the Int32
            ' range raises OverflowException here.
            objWorkRequest.WorkID = Convert.ToInt32(objReader.Item("WorkID"))

            If objReader.Item("WSourceID") Is DBNull.Value Then
                objWorkRequest.WSourceID = Nothing
            Else
                objWorkRequest.WSourceID = Convert.ToInt32(objReader.Item("WSourceID"))
            End If

            If objReader.Item("WTypeID") Is DBNull.Value Then
                objWorkRequest.WTypeID = Nothing
            Else
                objWorkRequest.WTypeID = Convert.ToInt32(objReader.Item("WTypeID"))
            End If

            If objReader.Item("WStatusID") Is DBNull.Value Then
                objWorkRequest.WStatusID = Nothing
            Else
                objWorkRequest.WStatusID = Convert.ToInt32(objReader.Item("WStatusID"))
            End If

            If objReader.Item("WRespID") Is DBNull.Value Then
                objWorkRequest.WRespID = Nothing
            Else
                objWorkRequest.WRespID = Convert.ToInt32(objReader.Item("WRespID"))
            End If

            If objReader.Item("WUserID") Is DBNull.Value Then
                objWorkRequest.WUserID = Nothing
            Else
                objWorkRequest.WUserID = Convert.ToInt32(objReader.Item("WUserID"))
            End If

            ' Text columns use the same empty-string concatenation as the list loader, so a NULL
            ' title or text comes back as "".
            objWorkRequest.WTitle = "" & objReader.Item("WTitle")
            objWorkRequest.WText = "" & objReader.Item("WText")

            If objReader.Item("WDateIn") Is DBNull.Value Then
                objWorkRequest.WDateIn = Nothing
            Else
                objWorkRequest.WDateIn = Convert.ToDateTime(objReader.Item("WDateIn"))
            End If

            If objReader.Item("WDateReceived") Is DBNull.Value Then
                objWorkRequest.WDateReceived = Nothing
            Else
                objWorkRequest.WDateReceived = Convert.ToDateTime(objReader.Item("WDateReceived"))
            End If

            If objReader.Item("WStartDate") Is DBNull.Value Then
                objWorkRequest.WStartDate = Nothing
            Else
                objWorkRequest.WStartDate = Convert.ToDateTime(objReader.Item("WStartDate"))
            End If



            If objReader.Item("WProjectEndDate") Is DBNull.Value Then
                objWorkRequest.WProjectEndDate = Nothing
            Else
                objWorkRequest.WProjectEndDate = Convert.ToDateTime(objReader.Item("WProjectEndDate"))
            End If

            If objReader.Item("WActualEndDate") Is DBNull.Value Then
                objWorkRequest.WActualEndDate = Nothing
            Else
                objWorkRequest.WActualEndDate = Convert.ToDateTime(objReader.Item("WActualEndDate"))
            End If

            If objReader.Item("WProtok") Is DBNull.Value Then
                objWorkRequest.WProtok = Nothing
            Else
                objWorkRequest.WProtok = Convert.ToInt32(objReader.Item("WProtok"))
            End If

            objWorkRequest.WArea = "" & objReader.Item("WArea")
            objWorkRequest.WAddr_City = "" & objReader.Item("WAddr_City")
            objWorkRequest.WAddr_Country = "" & objReader.Item("WAddr_Country")
            objWorkRequest.WAddr_No = "" & objReader.Item("WAddr_No")
            objWorkRequest.WAddr_Nomos = "" & objReader.Item("WAddr_Nomos")
            objWorkRequest.WAddr_TK = "" & objReader.Item("WAddr_TK")
            objWorkRequest.WAddress = "" & objReader.Item("WAddress")

            objWorkRequest.WComment = "" & objReader.Item("WComment")
            objWorkRequest.WCommentInt = "" & objReader.Item("WCommentInt")

            ' Coordinates are loaded as text exactly as the column value converts to a string, and
            ' nothing here checks that they are numeric.
            objWorkRequest.WLatitude = "" & objReader.Item("WLatitude")
            objWorkRequest.WLongtitude = "" & objReader.Item("WLongtitude")

            If objReader.Item("ReceiveSource_ID") Is DBNull.Value Then
                objWorkRequest.ReceiveSource_ID = Nothing
            Else
                objWorkRequest.ReceiveSource_ID = Convert.ToInt32(objReader.Item("ReceiveSource_ID"))
            End If

            objWorkRequest.WSourceName = "" & objReader.Item("WSourceName")
            objWorkRequest.WTypeName = "" & objReader.Item("WTypeName")
            objWorkRequest.WStatusName = "" & objReader.Item("WStatusName")
            objWorkRequest.WRespName = "" & objReader.Item("WRespName")
            objWorkRequest.WRespTel = "" & objReader.Item("WRespTel")
            objWorkRequest.WDeptName = "" & objReader.Item("WDeptName")

            objWorkRequest.U_FirstName = "" & objReader.Item("U_FirstName")
            objWorkRequest.U_LastName = "" & objReader.Item("U_LastName")

            If objReader.Item("U_bWRequest") Is DBNull.Value Then
                objWorkRequest.U_bWRequest = Nothing
            Else
                objWorkRequest.U_bWRequest = Convert.ToBoolean(objReader.Item("U_bWRequest"))
            End If

            If objReader.Item("U_IsCitizen") Is DBNull.Value Then
                objWorkRequest.U_isCitizen = Nothing
            Else
                objWorkRequest.U_isCitizen = Convert.ToBoolean(objReader.Item("U_IsCitizen"))
            End If

            objWorkRequest.U_EMail = "" & objReader.Item("U_EMail")
            objWorkRequest.WRespEmail = "" & objReader.Item("WRespEmail")
            objWorkRequest.RS_Descr = "" & objReader.Item("RS_Descr")

            If objReader.Item("U_DateIn") Is DBNull.Value Then
                objWorkRequest.U_DateIn = Nothing
            Else
                objWorkRequest.U_DateIn = Convert.ToDateTime(objReader.Item("U_DateIn"))
            End If

            If objReader.Item("F_ID") Is DBNull.Value Then
                objWorkRequest.F_ID = Nothing
            Else
                objWorkRequest.F_ID = Convert.ToInt32(objReader.Item("F_ID"))
            End If

            If objReader.Item("SF_ID") Is DBNull.Value Then
                objWorkRequest.SF_ID = Nothing
            Else
                objWorkRequest.SF_ID = Convert.ToInt32(objReader.Item("SF_ID"))
            End If

            objWorkRequest.F_Descr = "" & objReader.Item("F_Descr")
            objWorkRequest.SF_Descr = "" & objReader.Item("SF_Descr")

            If objReader.Item("AA_Arxeiou") Is DBNull.Value Then
                objWorkRequest.AA_Arxeiou = Nothing
            Else
                objWorkRequest.AA_Arxeiou = Convert.ToInt32(objReader.Item("AA_Arxeiou"))
            End If

            If objReader.Item("WDeptID") Is DBNull.Value Then
                objWorkRequest.WDeptID = Nothing
            Else
                objWorkRequest.WDeptID = Convert.ToInt32(objReader.Item("WDeptID"))
            End If

            ' This department name comes from its own column alias, separate from WDeptName above,
            ' and both must exist in Select_Statement.
            objWorkRequest.WorkRequest_DeptName = "" & objReader.Item("WorkRequest_DeptName")
        End If

        ' Cleanup follows the same order as the list loader: reader, then command, then
        ' connection.
        objReader.Close()
        objCommand.Dispose()

        objConnection.Close()
        objConnection.Dispose()

        ' Returns the instance created at the start, filled in only when a row was found.
        Return objWorkRequest

    End Function

#End Region

End Class
