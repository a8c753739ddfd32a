''' <summary>
''' The stored files (Torlafen_Pic, without their bytes). Files kept by path whose file is no longer
''' there go to frm_DigitalFiles_Fix_FilePath, which points them at their new place.
''' </summary>
Public Class frm_Manage_DigitalFiles
    Private Files As DataTable

    Private Sub frm_Manage_DigitalFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowData()
    End Sub

    Private Sub ShowData()
        Try
            Files = GetDataSet("SELECT Pic_ID, TableName, RecID, Descr, DateIn, File_Type, File_Path FROM Torlafen_Pic ORDER BY Pic_ID").Tables(0)
            GridEX1.DataSource = Files
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Ηλεκτρονικά Αρχεία...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Gathers the rows whose File_Path names a missing file (Pic_ID, FilePath, an empty
    ''' New_FilePath), lets frm_DigitalFiles_Fix_FilePath correct them, then reloads.
    ''' </summary>
    Private Sub ubt_Fix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Fix.Click
        Dim ds As New DataSet
        Dim t As DataTable = ds.Tables.Add()
        t.Columns.Add("Pic_ID")
        t.Columns.Add("FilePath")
        t.Columns.Add("New_FilePath")
        For Each r As DataRow In Files.Rows
            If Not r("File_Path") Is DBNull.Value AndAlso Not IO.File.Exists(r("File_Path")) Then t.Rows.Add(r("Pic_ID"), r("File_Path"), "")
        Next
        If t.Rows.Count = 0 Then
            MessageBox.Show("Δεν υπάρχουν αρχεία με λανθασμένη διαδρομή.", "Διόρθωση Καταλόγου...")
            Exit Sub
        End If
        Dim f As New frm_DigitalFiles_Fix_FilePath
        f.Init_Data(ds)
        f.ShowDialog(Me)
        ShowData()
    End Sub

    Private Sub ubt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Close.Click
        Close()
    End Sub

End Class
