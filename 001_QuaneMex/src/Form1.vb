Imports System.IO
''' <summary>
''' The updater's window: names the program to update and the connection, asks for a framework
''' upgrade when the new version needs one, and copies the newer files of the update location (the
''' Update_Path setting in the program's .exe.config) over the program.
''' </summary>
Public Class Form1

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Lbl_App.Text &= [Global].App
        Internet_State.CheckInetConnection()
        Me.Lbl_Connection.Text &= Internet_State.ConnectionStateString
        Me.Refresh()
        Try
            Dim upd As String = Configuration.ConfigurationManager.OpenExeConfiguration(Path.Combine(Application.StartupPath, [Global].App)).AppSettings.Settings("Update_Path").Value
            ' The new version's runtime against the installed framework.
            Dim msg As String = CitizenServ.DAL.Check_Version.Check_Framework_Version(Reflection.Assembly.ReflectionOnlyLoadFrom(Path.Combine(upd, [Global].App)).ImageRuntimeVersion)
            If msg <> "" Then
                Dim f As New frm_Download_Frameworks
                f.Init_Data(msg)
                f.ShowDialog(Me)
                Exit Sub
            End If

            ' Files of the update location (1032\*.xml, the update notes, among them) newer than
            ' the local copy.
            Dim newer As New Dictionary(Of String, String)
            For Each src As String In Directory.GetFiles(upd, "*", SearchOption.AllDirectories)
                Dim local As String = Path.Combine(Application.StartupPath, src.Substring(upd.Length).TrimStart("\"c, "/"c))
                If Not File.Exists(local) OrElse File.GetLastWriteTimeUtc(src) > File.GetLastWriteTimeUtc(local) Then newer.Add(src, local)
            Next
            If newer.Count = 0 Then
                ListBox1.Items.Add("Η εφαρμογή είναι ενημερωμένη.")
                Exit Sub
            End If

            ' The program closes for the update, as its update menu warns.
            For Each p As Process In Process.GetProcessesByName(Path.GetFileNameWithoutExtension([Global].App))
                If p.CloseMainWindow() Then p.WaitForExit(10000)
            Next
            For Each src As String In newer.Keys
                Dim local As String = newer(src)
                ' The running updater is staged; the program swaps it in at its next login.
                If UCase(Path.GetFileName(local)) = "QUANEMEX.EXE" Then local = Path.Combine(Path.GetDirectoryName(local), "QuaneMex_NewUpdated.exe")
                Directory.CreateDirectory(Path.GetDirectoryName(local))
                If File.Exists(local) Then File.Delete(local)
                File.Copy(src, local)
                ListBox1.Items.Add(local.Substring(Application.StartupPath.Length).TrimStart("\"c, "/"c))
            Next
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναβάθμιση." & vbCrLf & "[" & ex.Message & "]", "Αναβάθμιση εφαρμογής...")
        End Try
    End Sub

    Private Sub ubt_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_OK.Click
        Me.Close()
    End Sub

End Class
