Imports System.Data.SqlClient
Imports CitizenServ.Objects

Partial Public Class Provide_Data

#Region "Πίνακας: PortalMembers"
    ''' <summary>Ενημερώνει ένα PortalMembers</summary>
    Public Shared Sub UpdateSqlPortalMembers(ByVal e As PortalMembers)
        ' Each call gets its own connection, and the Finally block closes and disposes it whether
        ' the update succeeds or throws. Nothing here opens it, and ExecuteNonQuery requires an
        ' open connection, so the connection must already be open when it is returned.
        Dim cnn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cnn

        ' The statement overwrites every listed column from the passed object and finds the row by
        ' EDUserID alone. If no row has that ID, zero rows change and no error is raised, because
        ' the affected-row count is never checked. SqlClient binds parameters by name, so the
        ' order they are added below does not have to match the SQL text.
        cmd.CommandText = "UPDATE PortalMembers SET U_Name=@U_Name, U_Pass=@U_Pass, U_EMail=@U_EMail, U_FirstName=@U_FirstName, U_LastName=@U_LastName, U_FatherName=@U_FatherName, U_CardNum=@U_CardNum, U_DateIn=@U_DateIn, U_bReceiveMail=@U_bReceiveMail, U_bReceiveEMail=@U_bReceiveEMail, U_bWRequest=@U_bWRequest, U_IsCitizen=@U_IsCitizen, U_IsCompany=@U_IsCompany, U_Eponymia=@U_Eponymia, AFM=@AFM, OikOfeilID=@OikOfeilID, OikPromithID=@OikPromithID, Oik_PlateNo=@Oik_PlateNo, Dim_AA=@Dim_AA, Dim_Merida=@Dim_Merida, WU_Tel=@WU_Tel, WU_Mobile=@WU_Mobile, WU_Fax=@WU_Fax, WU_AT=@WU_AT, AU_Address=@AU_Address, AU_TK=@AU_TK, AU_Area=@AU_Area, AU_City=@AU_City, AU_Nomos=@AU_Nomos, AU_Country=@AU_Country, Enabled=@Enabled, AU_Addr_No=@AU_Addr_No WHERE EDUserID=@EDUserID"

        ' A missing date is stored as database NULL rather than as a default date. Any other value
        ' goes through Convert.ToDateTime, which throws if a string cannot be parsed. In that case
        ' the command never runs and the connection is not released.
        Dim p_U_DateIn As New SqlParameter("@U_DateIn", SqlDbType.DateTime)
        If e.U_DateIn Is Nothing Then
            p_U_DateIn.Value = DBNull.Value
        Else
            p_U_DateIn.Value = Convert.ToDateTime(e.U_DateIn)
        End If
        cmd.Parameters.Add(p_U_DateIn)

        Dim p_U_bReceiveMail As New SqlParameter("@U_bReceiveMail", SqlDbType.Bit)
        ' CBool turns the flag into True or False, and IIf picks 1 or 0 for the bit column. For
        ' example, True is stored as 1, and an unset flag (Nothing) gives False and is stored as
        ' 0. The next five flags follow the same pattern.
        p_U_bReceiveMail.Value = IIf(CBool(e.U_bReceiveMail), 1, 0)
        cmd.Parameters.Add(p_U_bReceiveMail)

        Dim p_U_bReceiveEMail As New SqlParameter("@U_bReceiveEMail", SqlDbType.Bit)
        p_U_bReceiveEMail.Value = IIf(CBool(e.U_bReceiveEMail), 1, 0)
        cmd.Parameters.Add(p_U_bReceiveEMail)

        Dim p_U_bWRequest As New SqlParameter("@U_bWRequest", SqlDbType.Bit)
        p_U_bWRequest.Value = IIf(CBool(e.U_bWRequest), 1, 0)
        cmd.Parameters.Add(p_U_bWRequest)

        Dim p_U_IsCitizen As New SqlParameter("@U_IsCitizen", SqlDbType.Bit)
        p_U_IsCitizen.Value = IIf(CBool(e.U_IsCitizen), 1, 0)
        cmd.Parameters.Add(p_U_IsCitizen)

        Dim p_U_IsCompany As New SqlParameter("@U_IsCompany", SqlDbType.Bit)
        p_U_IsCompany.Value = IIf(CBool(e.U_IsCompany), 1, 0)
        cmd.Parameters.Add(p_U_IsCompany)

        Dim p_Enabled As New SqlParameter("@Enabled", SqlDbType.Bit)
        p_Enabled.Value = IIf(CBool(e.Enabled), 1, 0)
        cmd.Parameters.Add(p_Enabled)

        Dim p_U_Name As New SqlParameter("@U_Name", SqlDbType.NVarChar)
        ' Concatenating with the empty string turns Nothing into an empty string, so this and
        ' every NVarChar column below receive empty text rather than NULL. No Size is given, so
        ' SqlClient sizes each parameter from the length of its value.
        p_U_Name.Value = "" & e.U_Name
        cmd.Parameters.Add(p_U_Name)

        Dim p_U_Pass As New SqlParameter("@U_Pass", SqlDbType.NVarChar)
        p_U_Pass.Value = "" & e.U_Pass
        cmd.Parameters.Add(p_U_Pass)

        Dim p_AU_Nomos As New SqlParameter("@AU_Nomos", SqlDbType.NVarChar)
        p_AU_Nomos.Value = "" & e.AU_Nomos
        cmd.Parameters.Add(p_AU_Nomos)

        Dim p_U_EMail As New SqlParameter("@U_EMail", SqlDbType.NVarChar)
        p_U_EMail.Value = "" & e.U_EMail
        cmd.Parameters.Add(p_U_EMail)

        Dim p_U_FirstName As New SqlParameter("@U_FirstName", SqlDbType.NVarChar)
        p_U_FirstName.Value = "" & e.U_FirstName
        cmd.Parameters.Add(p_U_FirstName)

        Dim p_U_LastName As New SqlParameter("@U_LastName", SqlDbType.NVarChar)
        p_U_LastName.Value = "" & e.U_LastName
        cmd.Parameters.Add(p_U_LastName)

        Dim p_U_FatherName As New SqlParameter("@U_FatherName", SqlDbType.NVarChar)
        p_U_FatherName.Value = "" & e.U_FatherName
        cmd.Parameters.Add(p_U_FatherName)

        Dim p_U_CardNum As New SqlParameter("@U_CardNum", SqlDbType.NVarChar)
        p_U_CardNum.Value = "" & e.U_CardNum
        cmd.Parameters.Add(p_U_CardNum)

        Dim p_U_Eponymia As New SqlParameter("@U_Eponymia", SqlDbType.NVarChar)
        p_U_Eponymia.Value = "" & e.U_Eponymia
        cmd.Parameters.Add(p_U_Eponymia)

        Dim p_AFM As New SqlParameter("@AFM", SqlDbType.NVarChar)
        p_AFM.Value = "" & e.AFM
        cmd.Parameters.Add(p_AFM)

        Dim p_OikOfeilID As New SqlParameter("@OikOfeilID", SqlDbType.NVarChar)
        p_OikOfeilID.Value = "" & e.OikOfeilID
        cmd.Parameters.Add(p_OikOfeilID)

        Dim p_OikPromithID As New SqlParameter("@OikPromithID", SqlDbType.NVarChar)
        p_OikPromithID.Value = "" & e.OikPromithID
        cmd.Parameters.Add(p_OikPromithID)

        Dim p_Oik_PlateNo As New SqlParameter("@Oik_PlateNo", SqlDbType.NVarChar)
        p_Oik_PlateNo.Value = "" & e.Oik_PlateNo
        cmd.Parameters.Add(p_Oik_PlateNo)

        Dim p_Dim_AA As New SqlParameter("@Dim_AA", SqlDbType.NVarChar)
        p_Dim_AA.Value = "" & e.Dim_AA
        cmd.Parameters.Add(p_Dim_AA)

        Dim p_Dim_Merida As New SqlParameter("@Dim_Merida", SqlDbType.NVarChar)
        p_Dim_Merida.Value = "" & e.Dim_Merida
        cmd.Parameters.Add(p_Dim_Merida)

        Dim p_WU_Tel As New SqlParameter("@WU_Tel", SqlDbType.NVarChar)
        p_WU_Tel.Value = "" & e.WU_Tel
        cmd.Parameters.Add(p_WU_Tel)

        Dim p_WU_Mobile As New SqlParameter("@WU_Mobile", SqlDbType.NVarChar)
        p_WU_Mobile.Value = "" & e.WU_Mobile
        cmd.Parameters.Add(p_WU_Mobile)

        Dim p_WU_Fax As New SqlParameter("@WU_Fax", SqlDbType.NVarChar)
        p_WU_Fax.Value = "" & e.WU_Fax
        cmd.Parameters.Add(p_WU_Fax)

        Dim p_WU_AT As New SqlParameter("@WU_AT", SqlDbType.NVarChar)
        p_WU_AT.Value = "" & e.WU_AT
        cmd.Parameters.Add(p_WU_AT)

        Dim p_AU_Address As New SqlParameter("@AU_Address", SqlDbType.NVarChar)
        p_AU_Address.Value = "" & e.AU_Address
        cmd.Parameters.Add(p_AU_Address)

        Dim p_AU_Addr_No As New SqlParameter("@AU_Addr_No", SqlDbType.NVarChar)
        p_AU_Addr_No.Value = "" & e.AU_Addr_No
        cmd.Parameters.Add(p_AU_Addr_No)

        Dim p_AU_TK As New SqlParameter("@AU_TK", SqlDbType.NVarChar)
        p_AU_TK.Value = "" & e.AU_TK
        cmd.Parameters.Add(p_AU_TK)

        Dim p_AU_Area As New SqlParameter("@AU_Area", SqlDbType.NVarChar)
        p_AU_Area.Value = "" & e.AU_Area
        cmd.Parameters.Add(p_AU_Area)

        Dim p_AU_City As New SqlParameter("@AU_City", SqlDbType.NVarChar)
        p_AU_City.Value = "" & e.AU_City
        cmd.Parameters.Add(p_AU_City)

        Dim p_AU_Country As New SqlParameter("@AU_Country", SqlDbType.NVarChar)
        p_AU_Country.Value = "" & e.AU_Country
        cmd.Parameters.Add(p_AU_Country)

        ' This is the only key in the WHERE clause. As an Int parameter, the object's ID must
        ' convert to a 32-bit integer when the command executes.
        Dim p_EDUserID As New SqlParameter("@EDUserID", SqlDbType.Int)
        p_EDUserID.Value = e.EDUserID
        cmd.Parameters.Add(p_EDUserID)

        ' Any database error reaches the caller only after the Finally block has released the
        ' connection.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            cnn.Close()
            cnn.Dispose()
        End Try
    End Sub

    ''' <summary>Διαγράφει ένα PortalMembers</summary>
    Public Shared Sub DeleteSqlPortalMembers(ByVal pID As String)
        ' Unlike the update, the delete runs inside an explicit transaction, so a failure leads to
        ' a rollback before the error is rethrown. BeginTransaction also needs the connection to
        ' be open already.
        Dim cnn As SqlConnection = Globals.GetNewConnection()
        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        ' SqlClient requires a command on a connection with a pending local transaction to be
        ' enlisted in it. Without this assignment, ExecuteNonQuery would throw.
        Dim tr As SqlTransaction = cnn.BeginTransaction
        cmd.Transaction = tr

        cmd.CommandText = "DELETE FROM PortalMembers WHERE EDUserID=@pID"

        ' The ID comes in as a string and is converted to Decimal when the command executes. For
        ' example, "42" matches EDUserID 42. A non-numeric string fails at ExecuteNonQuery and so
        ' goes through the rollback path.
        Dim p_pID As New SqlParameter("@pID", SqlDbType.Decimal)
        p_pID.Value = pID
        cmd.Parameters.Add(p_pID)

        Try
            cmd.ExecuteNonQuery()
            ' Commit happens only after the delete statement has succeeded. A pID that matches no
            ' row still commits, with zero rows removed.
            tr.Commit()
        Catch ex As Exception
            ' The inner Try swallows any error raised by Rollback itself. That way the exception
            ' from the delete is the one rethrown to the caller, not a secondary failure from the
            ' rollback.
            Try
                tr.Rollback()
            Catch ex2 As Exception
            End Try
            Throw ex
        Finally
            ' Cleanup runs on both the success and the failure path. The connection is closed and
            ' disposed first, and the transaction object is disposed last.
            cnn.Close()
            cnn.Dispose()
            tr.Dispose()
        End Try
    End Sub
#End Region

End Class
