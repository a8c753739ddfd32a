''' <summary>
''' The report of database updates (frm_ManageDB's "Αναφορά Αναβαθμίσεων"): the "U_D" entries this
''' application wrote in Torlafen_AuditLog, newest first, with the user who ran each update.
''' </summary>
Public Class frm_Update_Report

    Private Sub frm_Update_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As SqlClient.SqlConnection = GetNewConnection()
        Try
            Dim da As New SqlClient.SqlDataAdapter("SELECT T1.AL_DateIn, T1.AL_Rec_ID, T1.AL_PC_Name, T2.UserFullName FROM Torlafen_AuditLog T1 LEFT JOIN Torlafen_User T2 ON T1.AL_UserID=T2.UserID WHERE T1.AL_Action='U_D' AND T1.AL_AppID=@AppID ORDER BY T1.AL_ID DESC", cn)
            da.SelectCommand.Parameters.AddWithValue("@AppID", App_ID)
            Dim t As New DataTable
            da.Fill(t)
            GridEX1.DataSource = t
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναβαθμίσεις...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub ubt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Close.Click
        Close()
    End Sub

End Class
