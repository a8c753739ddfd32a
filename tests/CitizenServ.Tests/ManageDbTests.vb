Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports CitizenServ.Client
' Database management (frm_ManageDB) against the SQL Server stand-in: the pending scripts of an
' Update.lfw applied in S_ID order, and a backup that a restore brings back. Each test leaves the
' database as it found it.
Public Class ManageDbTests

    Private Shared Function Exec(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cn As SqlConnection = Globals.GetNewConnection(), cm As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cm.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cm.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Waits, letting the form's events run, until the condition holds (at most 30 seconds).
    ''' </summary>
    Private Shared Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim t As Date = Now.AddSeconds(30)
        While Not done() AndAlso Now < t
            ' DoEvents runs the form's pending messages on this thread, the one that made the
            ' form, so the form can update while the test waits.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return done()
    End Function

    <Fact>
    Public Sub Update_AppliesThePendingScriptsInSIDOrder_StoresTheVersion_AndLogsIt()
        TestDb.Use()
        Dim ver As String = Exec("select Version_No from Torlafen_db_Version")
        ' lastLog is the highest audit ID before the test, or 0 when the table is empty. Later
        ' checks and the cleanup touch only rows above it.
        Dim v As Integer = CInt(ver), lastLog As Integer = Exec("select isnull(max(AL_ID), 0) from Torlafen_AuditLog")
        ' A random table name keeps reruns from colliding with a table left by an earlier run.
        Dim tbl As String = "T_Upd_" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' The update database the form finds beside the program: the second script listed first
        ' (it needs the table the first makes); a data script and another application's script are
        ' not pending (their text is no SQL).
        Dim lfw As String = Path.Combine(Path.GetDirectoryName(GetType(frm_ManageDB).Assembly.Location), "Update.lfw")
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & lfw & """") With {.UseShellExecute = False, .RedirectStandardInput = True})
        p.StandardInput.Write("CREATE TABLE Scripts (S_ID INTEGER PRIMARY KEY, S_Statement TEXT, S_Data INTEGER, S_App_ID INTEGER);" & _
            "INSERT INTO Scripts VALUES (" & v + 2 & ", 'insert into " & tbl & " (id) values (2)', -1, 90);" & _
            "INSERT INTO Scripts VALUES (" & v + 1 & ", 'create table " & tbl & " (id int)" & vbLf & "GO" & vbLf & "insert into " & tbl & " (id) values (1)', -1, 90);" & _
            "INSERT INTO Scripts VALUES (" & v + 3 & ", 'no sql', 0, 90);" & _
            "INSERT INTO Scripts VALUES (" & v + 4 & ", 'no sql', -1, " & Globals.App_ID + 1 & ");")
        ' Closing standard input ends the sqlite3 session. WaitForExit then makes sure the file is
        ' fully written before the form reads it.
        p.StandardInput.Close()
        p.WaitForExit()
        ' These globals are changed for the test and restored in Finally.
        Dim oldCs As String = Globals.Update_ConString, oldVer As Integer = Globals.Database_Ver, oldMax As Integer = Globals.Update_MaxVer
        Try
            Globals.Update_ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & lfw & ";"
            Globals.Database_Ver = v
            ' Only scripts for this application with S_Data set count. With Version_No 10, scripts
            ' 11 and 12 are pending, while 13 and 14 are not, so the maximum is 12 and the label
            ' counts 2.
            Globals.Update_MaxVer = Globals.MaxUpdateVersion("")
            Assert.Equal(v + 2, Globals.Update_MaxVer)
            Using f As New frm_ManageDB
                f.Show()
                Assert.Equal("Αρ. Ενημερώσεων :  2", Ctl(f, "lbl_Updates_No").Text)
                CType(Ctl(f, "TabControl1"), TabControl).SelectedTab = Ctl(f, "TabPage2")
                Ctl(f, "txt_User_Update").Text = "admin"
                CType(Ctl(f, "chk_BackUp_Update"), CheckBox).Checked = False
                Ctl(f, "txt_Passwd_Update").Text = "admin"
                ' The label is checked right after the click, so the update finishes inside the
                ' click handler.
                CType(Ctl(f, "ubt_Update"), Button).PerformClick()
                Assert.Equal("Η αναβάθμιση ολοκληρώθηκε με επιτυχία", Ctl(f, "Lbl_Info").Text)
            End Using
            Assert.Equal(CStr(v + 2), CStr(Exec("select Version_No from Torlafen_db_Version")))
            ' The sum is 1 + 2 = 3. Script v+2 inserts into the table that script v+1 creates, so
            ' a sum of 3 shows that v+1 ran first. It also shows that its GO line split that
            ' script into two batches.
            Assert.Equal(3, CInt(Exec("select sum(id) from " & tbl)))
            ' The audit row names the first and last script applied, for example "11 - 12" when
            ' the version was 10.
            Assert.Equal(v + 1 & " - " & v + 2, CStr(Exec("select AL_Rec_ID from Torlafen_AuditLog where AL_ID > @p0 and AL_Action = 'U_D'", lastLog)))
        Finally
            Globals.Update_ConString = oldCs
            Globals.Database_Ver = oldVer
            Globals.Update_MaxVer = oldMax
            File.Delete(lfw)
            ' Cleanup rolls back the version and the audit rows, then drops the test table through
            ' the program's own Globals.SetDataSet.
            Exec("update Torlafen_db_Version set Version_No = @p0", ver)
            Exec("delete from Torlafen_AuditLog where AL_ID > @p0", lastLog)
            Globals.SetDataSet("drop table " & tbl)
        End Try
    End Sub

    <Fact>
    Public Sub BackUp_ThenRestore_BringsBackADeletedRow()
        TestDb.Use()
        Dim name As String = "Test_" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Dim lastLog As Integer = Exec("select isnull(max(AL_ID), 0) from Torlafen_AuditLog")
        ' This stored value is the row that the restore has to bring back after it is deleted.
        Globals.SetDefaultValue(Globals.App_ID, name, "kept")
        ' The backup thread and the restore fields are private, so reflection reaches them with
        ' these flags.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Try
            Using f As New frm_ManageDB
                f.Show()
                ' The backup, as tab 4 makes it, into the chosen folder.
                CType(Ctl(f, "TabControl1"), TabControl).SelectedTab = Ctl(f, "TabPage4")
                Ctl(f, "txt_SaveTo_Path").Text = dir
                CType(Ctl(f, "ubt_Exec_BackUp"), Button).PerformClick()
                ' The click has started the backup thread. Marking it as a background thread keeps
                ' a hung backup from holding the test process open.
                CType(GetType(frm_ManageDB).GetField("BackUp_DB_Thread", flags).GetValue(f), Threading.Thread).IsBackground = True
                ' The form re-enables the button when the backup ends. WaitFor returns False if
                ' that has not happened within 30 seconds.
                Assert.True(WaitFor(Function() Ctl(f, "ubt_Exec_BackUp").Enabled))
                Assert.Equal("Το αντίγραφο δημιουργήθηκε επιτυχώς.", Ctl(f, "lbl_Exec_BackUp").Text)
                ' Single fails unless the folder holds exactly one .bak file.
                Dim bak As String = Directory.GetFiles(dir, "*.bak").Single

                ' The row is deleted, then the restore thread puts the chosen backup back.
                Exec("delete from Torlafen_DefaultValues where DefValueName = @p0", name)
                GetType(frm_ManageDB).GetField("Bak_Path", flags).SetValue(f, bak)
                ' Restore_DB is run directly on its own background thread, with Bak_Path and
                ' Work_State set first.
                GetType(frm_ManageDB).GetField("Work_State", flags).SetValue(f, "R")
                Dim th As New Threading.Thread(Sub() GetType(frm_ManageDB).GetMethod("Restore_DB", flags).Invoke(f, Nothing)) With {.IsBackground = True}
                th.Start()
                Assert.True(WaitFor(Function() Not th.IsAlive))
                Assert.Equal("Η Επαναφορά ολοκληρώθηκε επιτυχώς.", Ctl(f, "lbl_Exec_Restore").Text)
            End Using
            Assert.Equal("kept", CStr(Exec("select DefValue from Torlafen_DefaultValues where DefValueName = @p0", name)))
            ' The restore is logged ('R_D') after it.
            Assert.True(WaitFor(Function() CInt(Exec("select count(*) from Torlafen_AuditLog where AL_ID > @p0 and AL_Action = 'R_D'", lastLog)) = 1))
        Finally
            Exec("delete from Torlafen_DefaultValues where DefValueName = @p0", name)
            Exec("delete from Torlafen_AuditLog where AL_ID > @p0", lastLog)
            ' The temporary folder is deleted together with the backup inside it.
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
