' Restores the application's SQL Server database from a chosen backup file, and lets the user
' build, test and store a connection string for an external database. The Restore click first runs
' BackUp_DB on a thread and waits for it. It then disables the action buttons and starts
' Restore_DB on a second thread without waiting. Restore_DB reports to the UI by writing shared
' form fields (Str_State, oCursor, pVisible, Button_Enabled) and then calling small setter methods
' through Invoke. Work_State "R" or "B" tells those setters which label and picture box to touch,
' so it must be set before the worker runs and cleared only after its last Invoke.
#Region " Imports "

Imports CitizenServ.DAL
Imports CitizenServ.Objects
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Imports Janus.Windows.UI.Tab
Imports Janus.Windows.UI.Dock
Imports System.Management
Imports System.Data.SqlTypes

#End Region

Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has the same shape as AuditLog so the audit call can be queued with BeginInvoke; in that
    ''' call the two trailing Nothing arguments are the async callback and state, not audit values.
    ''' </summary>
    Private Delegate Sub MaskAuditLog(ByVal s As String, ByVal o As Object, ByVal s1 As String, ByVal s2 As String)

#Region " Restore "

    ''' <summary>
    ''' Does nothing when no backup path is entered or the user answers No. Otherwise it takes a
    ''' backup first as a reference point and only then starts the restore.
    ''' </summary>
    Private Sub ubt_Exec_Restore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_Exec_Restore.Click
        Dim Res As DialogResult

        If Me.txt_Bak_Path.Text <> "" Then

            Res = MessageBox.Show("Όλοι οι χρήστες της βάσης θα αποσυνδεθούν." & vbCrLf & _
                   "Αποθηκεύστε τις εργασίες σας και κλείστε όλες τις εφαρμογές που έχουν πρόσβαση στην Βάση Δεδομένων." & vbCrLf & _
                   "Θέλετε να συνεχίσετε;", "Επαναφορά Βάσης...", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If Res = Windows.Forms.DialogResult.Yes Then
                Work_State = "R"
                Me.Cursor = Cursors.WaitCursor
                Me.PictureBox_Exec_Restore.Visible = True

                Try
                    lbl_Exec_Restore.Text = "Βήμα 1 από 3: Δημιουργία σημείου αναφοράς..."
                    Windows.Forms.Application.DoEvents()
                    BackUp_DB_Thread = New Threading.Thread(AddressOf BackUp_DB)
                    BackUp_DB_Thread.Start()
                    ' Join blocks the UI thread until the backup finishes, so the restore cannot
                    ' start on a half-written reference point; the DoEvents before it lets the
                    ' step label repaint while the UI is still free.
                    BackUp_DB_Thread.Join()
                    Windows.Forms.Application.DoEvents()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

                ' Set again after the backup step so that the setters Restore_DB invokes target
                ' the restore controls, whatever value the backup step left.
                Work_State = "R"

                ' Απενεργοποίηση Buttons
                Me.ubt_Exec_Restore.Enabled = False
                Me.ubt_Exec_Close.Enabled = False
                Me.ubt_Exec_BackUp.Enabled = False
                Me.ubt_Exec_SaveTo.Enabled = False
                Me.ubt_Bak_Path.Enabled = False

                Me.Cursor = Cursors.WaitCursor

                Try
                    ' Thread Restore Database...
                    Windows.Forms.Application.DoEvents()
                    Me.PictureBox_Exec_Restore.Visible = True
                    Restore_DB_Thread = New Threading.Thread(AddressOf Restore_DB)
                    ' Started without Join, so the handler returns and the form keeps pumping
                    ' messages for the worker's Invoke calls. This Catch covers only creating and
                    ' starting the thread; errors inside Restore_DB are handled there.
                    Restore_DB_Thread.Start()
                    Windows.Forms.Application.DoEvents()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    lbl_Exec_Restore.Text = ""
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την επαναφορά" & vbCrLf & _
                     "της βάσης. Αδύνατη ολοκλήρωση διαδικασίας." & vbCrLf & _
                     "[" & ex.Message & "]", "Επαναφορά...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It finds the target database name and the server's machine name,
    ''' connects to master, disconnects every session on the target, and decides where the server
    ''' can read the backup file. It then runs RESTORE WITH REPLACE and reports each step to the UI
    ''' through Invoke.
    ''' </summary>
    Private Sub Restore_DB()

        Dim AuditLogThread As frm_ManageDB.MaskAuditLog

        Dim oSearcher As New ManagementObjectSearcher
        Dim oReturn As New ManagementObject
        Dim SQLServerMachineName As String = ""
        Dim MasterConnString As String = ""
        Dim SQLServerDatabaseName As String = ""
        Dim ConArr() As String = Nothing
        Dim oConn As New SqlConnection
        Dim oCmd As New SqlCommand
        Dim sSQL As String = ""
        Dim sSQL0 As String = ""
        Dim _Dataset As New DataSet
        Dim Share_Path As String = ""
        Dim Flag_Share As Boolean

        ' Takes the text after the first "=" of each ';'-separated part that contains "Database",
        ' so "Server=SRV;Database=City" gives "City"; if several parts match, the last one wins.
        ConArr = Split(ConString, ";")

        If ConArr.Length > 0 Then
            For i = 0 To ConArr.Length - 1
                If InStr(ConArr(i), "Database") > 0 Then
                    SQLServerDatabaseName = Mid(ConArr(i).Trim, InStr(ConArr(i).Trim, "=") + 1)
                End If
            Next i
        End If

        _Dataset = New DataSet
        ' The server's own machine name decides below whether the backup file must be moved to
        ' where that machine can read it; with no rows it stays empty.
        _Dataset = GetDataSet("select ServerProperty('MachineName') as mn")

        If _Dataset.Tables.Count > 0 Then
            If _Dataset.Tables(0).Rows.Count > 0 Then
                SQLServerMachineName = _Dataset.Tables(0).Rows(0).Item("mn")
            End If
        End If

        ' Swaps the database name in the whole string, so "Server=SRV;Database=City" becomes
        ' "Server=SRV;Database=master". The restore needs the target free of connections, so this
        ' one must not use it.
        MasterConnString = ConString.Replace(SQLServerDatabaseName, "master")

        Try

            oConn = New SqlConnection(MasterConnString)
            oConn.Open()

            ' 1800 seconds, or 30 minutes. The same command object runs both the session cleanup
            ' and the restore, so both get this limit.
            oCmd.CommandTimeout = 1800
            oCmd.Connection = oConn

            Str_State = "Βήμα 2 από 3: Κλείσιμο συνδέσεων σε Βάση Δεδομένων..."
            Me.Invoke(New MethodInvoker(AddressOf Set_State))
            Windows.Forms.Application.DoEvents()

            ' Walks the sessions on the target database in ascending spid order: it kills the
            ' lowest, then takes the lowest spid above it, until none is left. This session is
            ' connected to master, so it is not in the list.
            sSQL = "Declare @spid as int" & vbCrLf & _
                    "select @spid = min(spid) from sysprocesses" & vbCrLf & _
                    "where dbid = db_id(@dbname)" & vbCrLf & _
                    "while @spid is not Null" & vbCrLf & _
                    "Begin" & vbCrLf & _
                    "execute('KILL ' + cast(@spid as varchar(10)))" & vbCrLf & _
                    "select @spid = min(spid) from sysprocesses" & vbCrLf & _
                    "where dbid = db_id(@dbname) AND spid > @spid" & vbCrLf & _
                    "End"

            oCmd.CommandText = sSQL
            ' The @dbname parameter stays on oCmd and is reused by the RESTORE statement later,
            ' which adds only @disk.
            oCmd.Parameters.AddWithValue("@dbname", SQLServerDatabaseName)
            oCmd.ExecuteNonQuery()

            Str_State = "Βήμα 3 από 3: Επαναφορά Βάσης από Αντίγραφο Ασφαλείας..."
            Me.Invoke(New MethodInvoker(AddressOf Set_State))
            Windows.Forms.Application.DoEvents()

            ' Four cases follow. For a remote server, the file is copied to its share or is
            ' already on its UNC path. For a local server, a UNC file is copied to Program Files,
            ' or a local file is used as is.
            If SystemInformation.ComputerName <> SQLServerMachineName Then

                ' Queries the server's shares over WMI and keeps the first one, in WMI order,
                ' whose name contains "SHARE" in any case. A trailing backslash is cut from its
                ' local path, so "D:\Data\Share\" becomes "D:\Data\Share".
                oSearcher = New ManagementObjectSearcher("\\" & SQLServerMachineName & "\root\CIMV2", "SELECT * FROM Win32_Share")

                For Each oReturn In oSearcher.Get()

                    If Not (InStr(UCase(oReturn("Name")), UCase("Share")) = 0) Then

                        Share_Path = IIf(oReturn("Path").ToString.EndsWith("\"), Mid(oReturn("Path").ToString, 1, oReturn("Path").ToString.Length - 1), oReturn("Path").ToString)
                        Flag_Share = True
                        Exit For

                    End If

                Next oReturn

                If Flag_Share = False Then
                    Throw New Exception("Δεν υπάρχει κοινόχρηστος φάκελος 'Share' στον" & vbCrLf & _
                                    "υπολογιστή του SQL Server, υπολογιστής " & SQLServerMachineName)

                ElseIf UCase(Bak_Path).StartsWith("\\" & UCase(SQLServerMachineName)) = False Then

                    ' The server reads the backup by its own local path, so the file is copied to
                    ' \\machine\<last folder of the share path>\file. With Share_Path
                    ' "D:\Data\Share" and "C:\Bak\city.bak", the copy goes to \\SRV\Share\city.bak
                    ' and the restore reads D:\Data\Share\city.bak. This relies on the share being
                    ' named like its folder. An existing file of that name is overwritten.
                    If String.Compare(IO.Path.GetFullPath(Bak_Path), _
                                      IO.Path.GetFullPath("\\" & _
                                   SQLServerMachineName & "\" & _
                                   IO.Path.GetFileName(Share_Path) & "\" & _
                                   IO.Path.GetFileName(Bak_Path)), True) <> 0 Then
                        Try
                            ' Προσπαθούμε να αντιγράψουμε το αρχείο (*.bak) που επιλέξαμε
                            ' στο κοινόχρηστο φάκελο (Share) του υπολογιστή που βρίσκεται
                            ' ο SQL Server...
                            File.Copy(Bak_Path, "\\" & SQLServerMachineName & "\" & _
                                      IO.Path.GetFileName(Share_Path) & "\" & _
                                      IO.Path.GetFileName(Bak_Path), True)
                        Catch ex As Exception
                            ' Ενημέρωση για αδύνατη πρόσβαση στο κοινόχρηστο φάκελο (Share)
                            ' του SQL server απομακρυσμένα για αντιγραφή της βάσης
                            Throw New Exception("Για να μπορέσετε να εκτελέσετε την επαναφορά αντιγράψτε" & vbCrLf & _
                                                "το αρχείο (*.bak) στον υπολογιστή που βρίσκεται ο SQL Server.")
                        End Try
                    End If

                    ' The disk path is the server's local view of the copied file, such as
                    ' "D:\Data\Share\city.bak", because the server resolves the path on its own
                    ' machine.
                    sSQL0 = "Restore Database @dbname From Disk = @disk WITH REPLACE"
                    oCmd.CommandText = sSQL0
                    oCmd.Parameters.AddWithValue("@disk", Share_Path & "\" & IO.Path.GetFileName(Bak_Path))
                    oCmd.ExecuteNonQuery()

                Else

                    ' Ο SQL server και το αρχείο backup (*.bak) ανήκουν στον ίδιο υπολογιστή...
                    sSQL0 = "Restore Database @dbname From Disk = @disk WITH REPLACE"
                    ' The file already sits under \\server, so its UNC path is passed unchanged
                    ' for the server to read.
                    oCmd.CommandText = sSQL0
                    oCmd.Parameters.AddWithValue("@disk", Bak_Path)
                    oCmd.ExecuteNonQuery()

                End If

            Else
                ' Ο SQL Server χρησιμοποιείται από τον ίδιο υπολογιστή που εκτελείται
                ' το πρόγραμμα τοπικά...

                If Bak_Path.StartsWith("\\") = True Then
                    ' Το αρχείο (*.bak) βρίσκεται σε απομακρυσμένο υπολονιστή.
                    ' Είμαστε και πάλι σε τοπικό δίκτυο...
                    ' Ενημέρωση και αντιγραφή του αρχείου στον τοπικό φάκελο
                    ' Program Files\ ...
                    If String.Compare(IO.Path.GetFullPath(Bak_Path), IO.Path.GetFullPath(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & IO.Path.GetFileName(Bak_Path)), True) <> 0 Then
                        ' A UNC file is copied into the local Program Files folder before the
                        ' restore. If a file of that name is already there, it is replaced.
                        Try
                            File.Copy(Bak_Path, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & IO.Path.GetFileName(Bak_Path), True)
                        Catch ex As Exception
                            Throw New Exception("Για να μπορέσετε να εκτελέσετε την επαναφορά αντιγράψτε" & vbCrLf & _
                                                "το αρχείο (*.bak) στον υπολογιστή σας.")
                        End Try
                    End If

                    sSQL0 = "Restore Database @dbname From Disk = @disk WITH REPLACE"

                    oCmd.CommandText = sSQL0
                    ' Always points at the Program Files copy; when the compare above found the
                    ' source already there, this is the same file.
                    oCmd.Parameters.AddWithValue("@disk", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & _
                                                    IO.Path.GetFileName(Bak_Path))
                    oCmd.ExecuteNonQuery()

                    Try
                        ' The copy is removed after a successful restore; a failed delete is
                        ' ignored and leaves the file in place.
                        File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & IO.Path.GetFileName(Bak_Path))
                    Catch ex As Exception
                    End Try

                Else
                    ' Το αρχείο (*.bak) βρίσκεται σε τοπικό φάκελο
                    ' και είμαστε απομονωμένοι από το δίκτυο...
                    sSQL0 = "Restore Database @dbname From Disk = @disk WITH REPLACE"
                    oCmd.CommandText = sSQL0
                    ' Server and file are both local, so the entered path is handed to the server
                    ' unchanged.
                    oCmd.Parameters.AddWithValue("@disk", Bak_Path)
                    oCmd.ExecuteNonQuery()

                End If

            End If

            Windows.Forms.Application.DoEvents()

            ' Controls belong to the UI thread, so the worker stores the text or cursor in a field
            ' and lets the setter apply it through Invoke.
            Str_State = "Η Επαναφορά ολοκληρώθηκε επιτυχώς."
            Me.Invoke(New MethodInvoker(AddressOf Set_State))
            oCursor = Cursors.Default
            Me.Invoke(New MethodInvoker(AddressOf Set_CursorVal))

            ' Check if database active...
            Try
                ' Restart Audit Log...
                GetDataSet("select getdate()")
            Catch ex As Exception
            End Try

            ' Before this, a throwaway query probes the restored database and any error is
            ' ignored. The audit entry then runs on a thread-pool thread; EndInvoke is never
            ' called, so its outcome is not seen here.
            AuditLogThread = New MaskAuditLog(AddressOf AuditLog)
            AuditLogThread.BeginInvoke("Restore Database", Nothing, "R_D", "", Nothing, Nothing)

        Catch ex As Exception
            ' On failure the cursor and the "failed" text are set the same way as on success. The
            ' message box is then shown from this worker thread with the exception text in
            ' brackets.
            oCursor = Cursors.Default
            Me.Invoke(New MethodInvoker(AddressOf Set_CursorVal))
            Str_State = "Η Επαναφορά απέτυχε."
            Me.Invoke(New MethodInvoker(AddressOf Set_State))

            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την επαναφορά" & vbCrLf & _
                     "της βάσης. Αδύνατη ολοκλήρωση διαδικασίας." & vbCrLf & _
                     "[" & ex.Message & "]", "Επαναφορά...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and on failure, so the master connection is closed before the
            ' controls are re-enabled.
            oCmd.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try

        ' Runs after both outcomes and re-enables all five buttons. Work_State is cleared only
        ' after Set_PictureBox2_3_Visible has run, because that setter picks its picture box by
        ' Work_State; clearing it earlier would leave the animation showing.
        Button_Enabled = True
        Me.Invoke(New MethodInvoker(AddressOf Set_Buttons_Enable))

        pVisible = False
        Me.Invoke(New MethodInvoker(AddressOf Set_PictureBox2_3_Visible))

        Work_State = ""
    End Sub

    ''' <summary>
    ''' Called through Invoke after Str_State is written. Any Work_State other than "B" or "R", such
    ''' as "", changes no label.
    ''' </summary>
    Private Sub Set_State()
        Select Case Work_State
            Case "B"
                lbl_Exec_BackUp.Text = Str_State
            Case "R"
                lbl_Exec_Restore.Text = Str_State
        End Select
    End Sub

    ''' <summary>
    ''' Applies the cursor the worker stored in oCursor, on the UI thread.
    ''' </summary>
    Private Sub Set_CursorVal()
        Me.Cursor = oCursor
    End Sub

    ''' <summary>
    ''' Shows or hides the animation for the running operation, picked by Work_State, from pVisible.
    ''' </summary>
    Private Sub Set_PictureBox2_3_Visible()
        Select Case Work_State
            Case "B"
                Me.PictureBox_Exec_BackUp.Visible = pVisible
            Case "R"
                Me.PictureBox_Exec_Restore.Visible = pVisible
        End Select
    End Sub

    ''' <summary>
    ''' Applies Button_Enabled to the same five buttons the Restore click disables.
    ''' </summary>
    Private Sub Set_Buttons_Enable()
        Me.ubt_Exec_BackUp.Enabled = Button_Enabled
        Me.ubt_Exec_Restore.Enabled = Button_Enabled
        Me.ubt_Exec_Close.Enabled = Button_Enabled
        Me.ubt_Bak_Path.Enabled = Button_Enabled
        Me.ubt_Exec_SaveTo.Enabled = Button_Enabled
    End Sub

    ''' <summary>
    ''' Opens the folder picker at the current path when one is entered; Cancel leaves the text box
    ''' unchanged.
    ''' </summary>
    Private Sub ubt_Exec_SaveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exec_SaveTo.Click
        'Save Database to Disk...
        Dim fBD As New FolderBrowserDialog

        fBD.ShowNewFolderButton = True

        If txt_SaveTo_Path.Text <> "" Then fBD.SelectedPath = txt_SaveTo_Path.Text
        If fBD.ShowDialog() = DialogResult.OK Then txt_SaveTo_Path.Text = fBD.SelectedPath

    End Sub

#End Region

#Region " Form Code & Controls Only "

    ''' <summary>
    ''' Marks F1 as handled so it is not passed up to a parent, then opens the "manage" help topic.
    ''' </summary>
    Private Sub frm_ManageDB_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        API.ShowHelp("manage")
    End Sub

    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        ' The null check covers a Selected event that fires with no tab selected.
        If TabControl1.SelectedTab IsNot Nothing Then TabPage_Name = TabControl1.SelectedTab.Name
    End Sub

#End Region

#Region " Delega & Archive "

    ''' <summary>
    ''' Stops only when both database and server are empty; with one of them filled, a connection is
    ''' still tried. For example, server "SRV", database "Db1" and no credentials give "Persist
    ''' Security Info=False;Integrated Security=SSPI;Server=SRV;Database=Db1".
    ''' </summary>
    Private Sub ubt_CheckConn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_CheckConn.Click
        Dim mConstr As String = ""

        If txt_Dim_Base.Text = "" And txt_Dim_Server.Text = "" Then
            lbl_Status_Dim.Text = "Αδύνατη σύνδεση με εξωτερική βάση Πρωτοκόλλου."
            Exit Sub
        End If

        mConstr = "Persist Security Info=False;"

        ' Windows authentication is used only when both user and password are empty; if either is
        ' filled, both are written into the string.
        If txt_Dim_User.Text = "" And txt_Dim_Passwd.Text = "" Then
            mConstr = mConstr + "Integrated Security=SSPI;"
            mConstr = mConstr + "Server=" + txt_Dim_Server.Text + ";Database=" + txt_Dim_Base.Text
        Else
            mConstr = mConstr + "Server=" + txt_Dim_Server.Text + ";Database=" + txt_Dim_Base.Text + ";"
            mConstr = mConstr + "User ID=" + txt_Dim_User.Text + ";Password=" + txt_Dim_Passwd.Text
        End If

        ' Prot_ConString takes the new string before the test, so it holds it even when the
        ' connection fails.
        Prot_ConString = mConstr
        Call Check_Prot_Conn(mConstr)


    End Sub

    ''' <summary>
    ''' Opens and closes one connection to test the string, then sets the status label,
    ''' Prot_Connected and the return value to match. The cursor is restored on both paths. Callers
    ''' ignore the return value and read Prot_Connected instead.
    ''' </summary>
    Private Function Check_Prot_Conn(ByVal cs As String) As Boolean

        Dim _Sqlconn As New SqlConnection(cs)
        Try
            Me.Cursor = Cursors.WaitCursor

            _Sqlconn.Open()
            lbl_Status_Dim.Text = "Επιτυχής σύνδεση με εξωτερική βάση Πρωτοκόλλου."
            Prot_Connected = True
            _Sqlconn.Close()
            _Sqlconn.Dispose()

            Me.Cursor = Cursors.Default
            Check_Prot_Conn = True
        Catch ex As Exception
            If _Sqlconn IsNot Nothing Then _Sqlconn.Dispose()
            Me.Cursor = Cursors.Default
            lbl_Status_Dim.Text = "Αδύνατη σύνδεση με εξωτερική βάση Πρωτοκόλλου."
            Prot_Connected = False
            Check_Prot_Conn = False
        End Try

    End Function

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub UiButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the string the same way, except that empty server and database give an empty string.
    ''' Opening that fails, so Prot_Connected is saved as "0".
    ''' </summary>
    Private Sub ubt_DimConn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_DimConn_Save.Click
        Dim mSysValue As New DefaultValue
        Dim mConstr As String = ""

        If txt_Dim_Base.Text = "" And txt_Dim_Server.Text = "" Then
            mConstr = ""
        Else
            mConstr = "Persist Security Info=False;"
            If txt_Dim_User.Text = "" And txt_Dim_Passwd.Text = "" Then
                mConstr = mConstr + "Integrated Security=SSPI;"
                mConstr = mConstr + "Server=" + txt_Dim_Server.Text + ";Database=" + txt_Dim_Base.Text
            Else
                mConstr = mConstr + "Server=" + txt_Dim_Server.Text + ";Database=" + txt_Dim_Base.Text + ";"
                mConstr = mConstr + "User ID=" + txt_Dim_User.Text + ";Password=" + txt_Dim_Passwd.Text
            End If
        End If

        Prot_ConString = mConstr
        ' Tested before saving, so the stored flag reflects this attempt and not an earlier one.
        Call Check_Prot_Conn(mConstr)

        Try
            ' The form closes only if both values are saved; on an error it stays open and shows
            ' the message.
            SetDefaultValue(App_ID, "Prot_ConString", mConstr)
            SetDefaultValue(App_ID, "Prot_Connected", IIf(Prot_Connected, "1", "0"))
            MessageBox.Show("Τα στοιχεία αποθηκεύτηκαν.", "Αποθήκευση...")
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

#End Region

End Class
