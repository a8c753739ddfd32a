' Reads portal member rows from SQL Server into PortalMembers objects, either one row by id, an
' optionally capped list of all rows, or a filtered search. Each method gets its own connection
' from Globals.GetNewConnection, which must already be open for ExecuteReader to work. Each builds
' a query from PortalMembers.Select_Statement, copies each column onto the property of the same
' name, then closes the reader, command and connection before returning. The column mapping is
' repeated in all three methods, so a column added to Select_Statement has to be mapped in each of
' them.
Imports CitizenServ.Objects
Imports System.Data.SqlClient

Partial Public Class Load_Data
#Region "PortalMembers"
    ''' <summary>
    ''' Returns a new, unfilled PortalMembers rather than Nothing when no row has this id, so
    ''' callers must inspect its properties to tell a miss from a hit.
    ''' </summary>
    Public Shared Function Load_PortalMembers_FromDb(ByVal pID As Long) As Objects.PortalMembers
        Dim oConn As SqlConnection = Globals.GetNewConnection()
        Dim o As New Objects.PortalMembers
        Dim oCmd As New SqlCommand("SELECT " + Objects.PortalMembers.Select_Statement + " WHERE EDUserID=@pID", oConn)

        ' The parameter is declared Decimal while pID is a Long; the provider converts the value
        ' when the command runs.
        Dim oParmID As New SqlParameter("@pID", SqlDbType.Decimal)
        oParmID.Value = pID
        oCmd.Parameters.Add(oParmID)

        Dim dr As SqlDataReader = oCmd.ExecuteReader()
        ' Only the first row is read; any further rows with the same id are ignored.
        If dr.Read Then
            o.EDUserID = Convert.ToInt32(dr("EDUserID"))
            ' Concatenating with an empty string turns a DBNull column into an empty string
            ' instead of throwing, so text properties are never left as DBNull.
            o.U_Pass = "" & dr("U_Pass")
            o.U_EMail = "" & dr("U_EMail")
            o.U_FirstName = "" & dr("U_FirstName")
            o.U_LastName = "" & dr("U_LastName")
            o.U_FatherName = "" & dr("U_FatherName")
            o.U_CardNum = "" & dr("U_CardNum")
            o.U_Eponymia = "" & dr("U_Eponymia")
            o.AFM = "" & dr("AFM")
            o.OikOfeilID = "" & dr("OikOfeilID")
            o.OikPromithID = "" & dr("OikPromithID")
            o.Oik_PlateNo = "" & dr("Oik_PlateNo")
            o.AU_Nomos = "" & dr("AU_Nomos")
            o.U_Name = "" & dr("U_Name")
            ' Dates and flags are tested for DBNull first because Convert.ToDateTime and
            ' Convert.ToBoolean throw on DBNull; a null column gets Nothing, the default of the
            ' property's type.
            If dr("U_DateIn") Is DBNull.Value Then o.U_DateIn = Nothing Else o.U_DateIn = Convert.ToDateTime(dr("U_DateIn"))
            If dr("U_bReceiveMail") Is DBNull.Value Then o.U_bReceiveMail = Nothing Else o.U_bReceiveMail = Convert.ToBoolean(dr("U_bReceiveMail"))
            If dr("U_bReceiveEMail") Is DBNull.Value Then o.U_bReceiveEMail = Nothing Else o.U_bReceiveEMail = Convert.ToBoolean(dr("U_bReceiveEMail"))
            If dr("U_bWRequest") Is DBNull.Value Then o.U_bWRequest = Nothing Else o.U_bWRequest = Convert.ToBoolean(dr("U_bWRequest"))
            If dr("U_IsCitizen") Is DBNull.Value Then o.U_IsCitizen = Nothing Else o.U_IsCitizen = Convert.ToBoolean(dr("U_IsCitizen"))
            If dr("U_IsCompany") Is DBNull.Value Then o.U_IsCompany = Nothing Else o.U_IsCompany = Convert.ToBoolean(dr("U_IsCompany"))
            If dr("Enabled") Is DBNull.Value Then o.Enabled = Nothing Else o.Enabled = Convert.ToBoolean(dr("Enabled"))
            o.Dim_Merida = "" & dr("Dim_Merida")
            o.Dim_AA = "" & dr("Dim_AA")
            o.WU_AT = "" & dr("WU_AT")
            o.WU_Fax = "" & dr("WU_Fax")
            o.WU_Tel = "" & dr("WU_Tel")
            o.WU_Mobile = "" & dr("WU_Mobile")
            o.AU_Address = "" & dr("AU_Address")
            o.AU_Addr_No = "" & dr("AU_Addr_No")
            o.AU_TK = "" & dr("AU_TK")
            o.AU_Area = "" & dr("AU_Area")
            o.AU_City = "" & dr("AU_City")
            o.AU_Country = "" & dr("AU_Country")
            o.Nomos_Name = "" & dr("Nomos_Name")
        End If
        ' The reader is closed before the connection it runs on.
        dr.Close()
        oCmd.Dispose()

        oConn.Close()
        oConn.Dispose()

        Return o
    End Function

    ''' <summary>
    ''' An iCount of -1 means no limit; any other value is written into the query as TOP n, so 50
    ''' gives "SELECT  TOP 50 " followed by Select_Statement, and 0 returns an empty collection.
    ''' </summary>
    Public Shared Function LoadAll_PortalMembers_FromDb(ByVal iCount As Integer) As Objects.PortalMembersCollection
        Dim oConn As SqlConnection = Globals.GetNewConnection()
        Dim psTOP As String = ""
        If (iCount <> -1) Then psTOP = " TOP " & iCount & " "
        Dim oCmd As New SqlCommand("SELECT " + psTOP + Objects.PortalMembers.Select_Statement, oConn)
        Dim o As New Objects.PortalMembers
        Dim dr As SqlDataReader = oCmd.ExecuteReader()
        Dim oColl As New Objects.PortalMembersCollection
        While dr.Read
            ' A fresh object per row keeps every collection entry distinct; reusing one instance
            ' would leave the collection holding the last row many times.
            o = New Objects.PortalMembers
            o.EDUserID = Convert.ToInt32(dr("EDUserID"))
            o.U_Pass = "" & dr("U_Pass")
            o.U_EMail = "" & dr("U_EMail")
            o.U_FirstName = "" & dr("U_FirstName")
            o.U_LastName = "" & dr("U_LastName")
            o.U_FatherName = "" & dr("U_FatherName")
            o.U_CardNum = "" & dr("U_CardNum")
            o.U_Eponymia = "" & dr("U_Eponymia")
            o.AFM = "" & dr("AFM")
            o.OikOfeilID = "" & dr("OikOfeilID")
            o.OikPromithID = "" & dr("OikPromithID")
            o.Oik_PlateNo = "" & dr("Oik_PlateNo")
            o.AU_Nomos = "" & dr("AU_Nomos")
            o.U_Name = "" & dr("U_Name")
            If dr("U_DateIn") Is DBNull.Value Then o.U_DateIn = Nothing Else o.U_DateIn = Convert.ToDateTime(dr("U_DateIn"))
            If dr("U_bReceiveMail") Is DBNull.Value Then o.U_bReceiveMail = Nothing Else o.U_bReceiveMail = Convert.ToBoolean(dr("U_bReceiveMail"))
            If dr("U_bReceiveEMail") Is DBNull.Value Then o.U_bReceiveEMail = Nothing Else o.U_bReceiveEMail = Convert.ToBoolean(dr("U_bReceiveEMail"))
            If dr("U_bWRequest") Is DBNull.Value Then o.U_bWRequest = Nothing Else o.U_bWRequest = Convert.ToBoolean(dr("U_bWRequest"))
            If dr("U_IsCitizen") Is DBNull.Value Then o.U_IsCitizen = Nothing Else o.U_IsCitizen = Convert.ToBoolean(dr("U_IsCitizen"))
            If dr("U_IsCompany") Is DBNull.Value Then o.U_IsCompany = Nothing Else o.U_IsCompany = Convert.ToBoolean(dr("U_IsCompany"))
            If dr("Enabled") Is DBNull.Value Then o.Enabled = Nothing Else o.Enabled = Convert.ToBoolean(dr("Enabled"))
            o.Dim_Merida = "" & dr("Dim_Merida")
            o.Dim_AA = "" & dr("Dim_AA")
            o.WU_AT = "" & dr("WU_AT")
            o.WU_Fax = "" & dr("WU_Fax")
            o.WU_Tel = "" & dr("WU_Tel")
            o.WU_Mobile = "" & dr("WU_Mobile")
            o.AU_Address = "" & dr("AU_Address")
            o.AU_Addr_No = "" & dr("AU_Addr_No")
            o.AU_TK = "" & dr("AU_TK")
            o.AU_Area = "" & dr("AU_Area")
            o.AU_City = "" & dr("AU_City")
            o.AU_Country = "" & dr("AU_Country")
            o.Nomos_Name = "" & dr("Nomos_Name")
            oColl.Add(o)
        End While
        dr.Close()
        oCmd.Dispose()

        oConn.Close()
        oConn.Dispose()

        Return oColl
    End Function

    ''' <summary>
    ''' Builds the WHERE clause only from the filters that are not empty strings, so passing all
    ''' empty strings with iCount -1 returns every row. Text filters are prefix matches, date
    ''' filters are an inclusive day range, and iCount works as in the overload above.
    ''' </summary>
    Public Shared Function LoadAll_PortalMembers_FromDb(ByVal pID As String, ByVal pFirstName As String, ByVal pLastName As String, ByVal pFatherName As String, ByVal pName As String, ByVal pDateIn_From As String, ByVal pDateIn_To As String, ByVal pEMail As String, ByVal pCardNum As String, ByVal iCount As Integer) As Objects.PortalMembersCollection

        Dim oConn As SqlConnection = Globals.GetNewConnection()

        Dim psTOP As String = ""
        ' Starting with the always-true "1=1" lets each optional condition be appended as " AND
        ' ..." without tracking whether it is the first one.
        Dim psWHERE As String = "WHERE 1=1"
        Dim oParams As New List(Of SqlParameter)
        If (iCount <> -1) Then psTOP = " TOP " & iCount & " "

        ' The id is bound as a string parameter and SQL Server converts it when comparing with
        ' EDUserID.
        If pID <> "" Then
            psWHERE = psWHERE & " AND EDUserID=@pID"
            oParams.Add(New SqlParameter("@pID", pID))
        End If

        ' The date is parsed with Convert.ToDateTime under the current culture and written back as
        ' a yyyy-MM-dd literal, so only a reformatted date reaches the SQL text. Text that does
        ' not parse throws, and the empty Catch drops this bound without any notice to the caller.
        If pDateIn_From <> "" Then
            Try
                psWHERE = psWHERE & " AND U_DateIn >= '" + Convert.ToDateTime(pDateIn_From).ToString("yyyy-MM-dd") + "'"
            Catch ex As Exception

            End Try

        End If

        ' As with the lower bound, an unparseable upper date is silently left out of the filter.
        If pDateIn_To <> "" Then
            Try
                ' The bound is midnight at the start of the following day, so rows later on the
                ' given day fall inside it.
                psWHERE = psWHERE & " AND U_DateIn < '" + Convert.ToDateTime(pDateIn_To).AddDays(1).ToString("yyyy-MM-dd") + "'"
            Catch ex As Exception

            End Try

        End If

        ' Asterisks are stripped and a trailing % added, so "Pap*" or "Pap" both become the prefix
        ' pattern "Pap%"; any % or _ the caller types still acts as a LIKE wildcard.
        If pFirstName <> "" Then
            psWHERE = psWHERE & " AND U_FirstName LIKE @pFirstName"
            oParams.Add(New SqlParameter("@pFirstName", pFirstName.Replace("*", "") + "%"))
        End If

        If pLastName <> "" Then
            psWHERE = psWHERE & " AND U_LastName LIKE @pLastName"
            oParams.Add(New SqlParameter("@pLastName", pLastName.Replace("*", "") + "%"))
        End If

        If pFatherName <> "" Then
            psWHERE = psWHERE & " AND U_FatherName LIKE @pFatherName"
            oParams.Add(New SqlParameter("@pFatherName", pFatherName.Replace("*", "") + "%"))
        End If

        If pName <> "" Then
            psWHERE = psWHERE & " AND U_Name LIKE @pName"
            oParams.Add(New SqlParameter("@pName", pName.Replace("*", "") + "%"))
        End If

        If pEMail <> "" Then
            psWHERE = psWHERE & " AND U_EMail LIKE @pEMail"
            oParams.Add(New SqlParameter("@pEMail", pEMail.Replace("*", "") + "%"))
        End If

        If pCardNum <> "" Then
            psWHERE = psWHERE & " AND U_CardNum LIKE @pCardNum"
            oParams.Add(New SqlParameter("@pCardNum", pCardNum.Replace("*", "") + "%"))
        End If

        ' Each placeholder named in psWHERE has a matching parameter in oParams because both are
        ' added inside the same If block.
        Dim oCmd As New SqlCommand("SELECT " + psTOP + Objects.PortalMembers.Select_Statement + psWHERE, oConn)
        oCmd.Parameters.AddRange(oParams.ToArray())
        Dim o As New Objects.PortalMembers
        Dim dr As SqlDataReader = Nothing
        Dim oColl As New Objects.PortalMembersCollection
        ' The Try/Finally releases the reader, command and connection even when the query or the
        ' column mapping throws; the exception still reaches the caller.
        Try
        dr = oCmd.ExecuteReader()
        While dr.Read
            o = New Objects.PortalMembers
            o.EDUserID = Convert.ToInt32(dr("EDUserID"))
            ' Columns are read by name, so the order of these assignments does not matter.
            o.U_Name = "" & dr("U_Name")
            o.U_Pass = "" & dr("U_Pass")
            o.U_EMail = "" & dr("U_EMail")
            o.U_FirstName = "" & dr("U_FirstName")
            o.U_LastName = "" & dr("U_LastName")
            o.U_FatherName = "" & dr("U_FatherName")
            o.U_CardNum = "" & dr("U_CardNum")
            o.U_Eponymia = "" & dr("U_Eponymia")
            o.AFM = "" & dr("AFM")
            o.OikOfeilID = "" & dr("OikOfeilID")
            o.OikPromithID = "" & dr("OikPromithID")
            o.Oik_PlateNo = "" & dr("Oik_PlateNo")
            o.AU_Nomos = "" & dr("AU_Nomos")
            If dr("U_DateIn") Is DBNull.Value Then o.U_DateIn = Nothing Else o.U_DateIn = Convert.ToDateTime(dr("U_DateIn"))
            If dr("U_bReceiveMail") Is DBNull.Value Then o.U_bReceiveMail = Nothing Else o.U_bReceiveMail = Convert.ToBoolean(dr("U_bReceiveMail"))
            If dr("U_bReceiveEMail") Is DBNull.Value Then o.U_bReceiveEMail = Nothing Else o.U_bReceiveEMail = Convert.ToBoolean(dr("U_bReceiveEMail"))
            If dr("U_bWRequest") Is DBNull.Value Then o.U_bWRequest = Nothing Else o.U_bWRequest = Convert.ToBoolean(dr("U_bWRequest"))
            If dr("U_IsCitizen") Is DBNull.Value Then o.U_IsCitizen = Nothing Else o.U_IsCitizen = Convert.ToBoolean(dr("U_IsCitizen"))
            If dr("U_IsCompany") Is DBNull.Value Then o.U_IsCompany = Nothing Else o.U_IsCompany = Convert.ToBoolean(dr("U_IsCompany"))
            If dr("Enabled") Is DBNull.Value Then o.Enabled = Nothing Else o.Enabled = Convert.ToBoolean(dr("Enabled"))
            o.Dim_Merida = "" & dr("Dim_Merida")
            o.Dim_AA = "" & dr("Dim_AA")
            o.WU_AT = "" & dr("WU_AT")
            o.WU_Fax = "" & dr("WU_Fax")
            o.WU_Tel = "" & dr("WU_Tel")
            o.WU_Mobile = "" & dr("WU_Mobile")
            o.AU_Address = "" & dr("AU_Address")
            o.AU_Addr_No = "" & dr("AU_Addr_No")
            o.AU_TK = "" & dr("AU_TK")
            o.AU_Area = "" & dr("AU_Area")
            o.AU_City = "" & dr("AU_City")
            o.AU_Country = "" & dr("AU_Country")
            o.Nomos_Name = "" & dr("Nomos_Name")
            oColl.Add(o)
        End While
        Finally
            ' dr stays Nothing when ExecuteReader itself throws, so it is only closed if it was
            ' created.
            If dr IsNot Nothing Then dr.Close()
            oCmd.Dispose()

            oConn.Close()
            oConn.Dispose()
        End Try

        Return oColl
    End Function
#End Region
End Class
