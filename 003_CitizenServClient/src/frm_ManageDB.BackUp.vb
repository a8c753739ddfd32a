' Backs up the form's SQL Server database and keeps its option checkboxes consistent. The backup
' button checks the target folder, disables the form's action buttons, sets Work_State to "B" and
' starts BackUp_DB on a separate thread. BackUp_DB takes the database name from the connection
' string and asks the server for the data file folder and its machine name. It then picks a .bak
' path the server can write to, runs BACKUP DATABASE, and may move the file from a server share to
' the chosen folder. It reports back through Str_State, oCursor, pVisible and Button_Enabled, each
' applied on the UI thread with Me.Invoke.
Imports System.IO
Imports System.Threading
Imports System.Management
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking Chk_V forces the reconnect-backup option on and clears Chk_RV, so the two are never
    ''' both checked. Unchecking Chk_V changes nothing here.
    ''' </summary>
    Private Sub Chk_V_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_V.CheckedChanged
        If Chk_V.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
            Chk_RV.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checking this only turns chk_BackUp_ReCon on. Unchecking it leaves chk_BackUp_ReCon as it is
    ''' until chk_Cons or Chk_RV recompute it.
    ''' </summary>
    Private Sub chk_FK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FK.CheckedChanged
        If chk_FK.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
        End If
    End Sub

    Private Sub chk_Cons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Cons.CheckedChanged
        ' chk_Cons's own state is not in the test. chk_BackUp_ReCon is recomputed from chk_FK,
        ' chk_Ind and Chk_Rep, and is checked and enabled only while at least one of them is
        ' checked.
        If chk_FK.Checked = True Or chk_Ind.Checked = True Or Chk_Rep.Checked = True Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
        Else
            chk_BackUp_ReCon.Checked = False
            chk_BackUp_ReCon.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as chk_FK: checking it turns chk_BackUp_ReCon on, and unchecking it does nothing.
    ''' </summary>
    Private Sub chk_Ind_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Ind.CheckedChanged
        If chk_Ind.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as chk_FK and chk_Ind.
    ''' </summary>
    Private Sub Chk_Rep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Rep.CheckedChanged
        If Chk_Rep.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
        End If
    End Sub

    Private Sub Chk_RV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_RV.CheckedChanged
        ' While Chk_V is checked, Chk_RV is reset at once. Setting it to False raises this handler
        ' again, which takes this branch with no further change, so the recursion stops after one
        ' step.
        If Chk_V.Checked Then
            Chk_RV.Checked = False
        Else
            If chk_FK.Checked = True Or chk_Ind.Checked = True Or Chk_Rep.Checked = True Then
                chk_BackUp_ReCon.Checked = True
                chk_BackUp_ReCon.Enabled = True
            Else
                chk_BackUp_ReCon.Checked = False
                chk_BackUp_ReCon.Enabled = False
            End If
        End If
    End Sub

#Region "Διαδικασία Δημιουργίας Am_BackUP"

    ''' <summary>
    ''' Runs on BackUp_DB_Thread, so the form's visual state is changed only through Me.Invoke with
    ''' the shared fields set just before each call.
    ''' </summary>
    Private Sub BackUp_DB()
        Dim oMoServerShare As New Management.ManagementObjectSearcher
        Dim oMoServerItem As New Management.ManagementObject
        Dim sQuery As String = ""
        Dim sLocalDB As String = ""
        Dim sLocalBak As String = ""

        Dim oDtSetBacup As New DataSet
        Dim sConStrArray As String() = Nothing

        Dim strLocalDBUp As String = ""
        Dim strSharePath As String = ""
        Dim strServer As String = ""

        Dim bExist_Share As Boolean = False

        Try
            'Διαμορφώνουμε το Όνομα και το Φάκελο της Βάσης...
            sConStrArray = Split(CitizenServ.DAL.Globals.ConString, ";")
            ' Each ';' segment that contains "Database" sets sLocalDB to the text after its first
            ' '='. For "Database=CitizenDB", '=' is at position 9, so Mid starts at 10 and gives
            ' "CitizenDB". If several segments match, the last one wins. If none matches, sLocalDB
            ' stays "".
            If sConStrArray.Length > 0 Then
                For i = 0 To sConStrArray.Length - 1
                    If InStr(sConStrArray(i), "Database") > 0 Then
                        sLocalDB = Mid(sConStrArray(i).Trim, CInt(InStr(sConStrArray(i).Trim, "=") + 1))
                    End If
                Next i
            End If

            'Επιλέγουμε το Path...
            oDtSetBacup = CitizenServ.DAL.Globals.GetDataSet("select [filename] from master.dbo.sysdatabases where [name] = '" & Replace(sLocalDB, "'", "''") & "'")

            ' The filename column holds the full path of the primary data file. Only its folder is
            ' kept, with the trailing backslash: "C:\Data\Db.mdf" gives InStrRev 8 and "C:\Data\".
            ' If no row comes back, the folder stays "".
            If oDtSetBacup.Tables.Count > 0 Then
                If oDtSetBacup.Tables(0).Rows.Count > 0 Then
                    strLocalDBUp = oDtSetBacup.Tables(0).Rows(0).Item("filename")
                    strLocalDBUp = Mid(strLocalDBUp, 1, InStrRev(strLocalDBUp, "\"))
                End If
            End If

            oDtSetBacup = New DataSet
            ' The server's machine name is compared with the local computer name below. BACKUP
            ' resolves the disk path on the SQL Server machine, so a folder on the client is
            ' usable only when both are the same computer.
            oDtSetBacup = CitizenServ.DAL.Globals.GetDataSet("select ServerProperty('MachineName') as mn")
            If oDtSetBacup.Tables.Count > 0 Then
                If oDtSetBacup.Tables(0).Rows.Count > 0 Then
                    strServer = oDtSetBacup.Tables(0).Rows(0).Item("mn")
                End If
            End If

            'Ελέγχουμε τον υπολογιστή στον οποίο βρίσκεται ο SQL Server και το Path στο οποίο πρόκειται να αποθηκευτεί το αντίγραφο ασφαλείας...
            If txt_SaveTo_Path.Text <> "" Then
                ' There are four cases. An empty target uses the database folder. A local server
                ' uses the target directly. A target already under \\server uses it directly.
                ' Otherwise a server share is searched for through WMI.
                If Not SystemInformation.ComputerName = strServer Then 'Ο Υπολογιστής με τον SQL Server...
                    If Not txt_SaveTo_Path.Text.StartsWith("\\" & strServer) Then
                        Try
                            oMoServerShare = New Management.ManagementObjectSearcher("\\" & strServer & "\root\CIMV2", "SELECT * FROM Win32_Share")

                            ' The first share whose name contains "SHARE", ignoring case, is
                            ' taken, so a name such as "MyShares" also matches. The backup is
                            ' written to that share's local Path on the server.
                            For Each oMoServerItem In oMoServerShare.Get
                                If InStr(UCase(oMoServerItem("Name")), UCase("Share")) Then 'τον κοινόχρηστο φάκελο 'Share' στον server...
                                    ' The file name is the running executable's name plus
                                    ' "_BackUp_" and day_month_year__hour_minute_second, with no
                                    ' zero padding. Day 5 and month 3 at 9:07:03 give
                                    ' "..._BackUp_5_3_YYYY__9_7_3.bak".
                                    sLocalBak = IIf(oMoServerItem("Path").ToString.EndsWith("\"), oMoServerItem("Path").ToString, oMoServerItem("Path").ToString & "\") & Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"
                                    strSharePath = oMoServerItem("Name").ToString
                                    bExist_Share = True

                                    Exit For
                                End If
                            Next
                        Catch ex As Exception
                            ' Any WMI failure, such as an unreachable server or denied access, is
                            ' replaced by this message. It reaches the outer Catch, which shows it
                            ' and marks the backup as failed.
                            Throw New Exception("Για να ολοκληρώσετε την δημιουργία του αντίγραφου βάσης," & vbNewLine & "επιλέξτε έναν φάκελο που να βρίσκεται στον υπολογιστή του SQL Server, υπολογιστής " & strServer)
                        End Try

                        ' Without a matching share, the backup falls back to the database folder
                        ' on the server, which the server can always reach.
                        If Not bExist_Share Then
                            MessageBox.Show("Το Αντίγραφο θα αποθηκευτεί στον φάκελο της βάσης, επειδή δεν" & vbNewLine & "υπάρχει κοινόχρηστος φάκελος 'Share' στον υπολογιστή του SQL Server.", "Αποθήκευση αντίγραφου...", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            sLocalBak = IIf(strLocalDBUp.EndsWith("\"), strLocalDBUp, strLocalDBUp & "\") & Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"
                        End If
                    Else
                        sLocalBak = IIf(txt_SaveTo_Path.Text.EndsWith("\"), txt_SaveTo_Path.Text, txt_SaveTo_Path.Text & "\") & Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"
                    End If
                Else
                    sLocalBak = IIf(txt_SaveTo_Path.Text.EndsWith("\"), txt_SaveTo_Path.Text, txt_SaveTo_Path.Text & "\") & Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"
                End If
            Else
                sLocalBak = IIf(strLocalDBUp.EndsWith("\"), strLocalDBUp, strLocalDBUp & "\") & Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"
            End If

            ''Κάνουμε τα Πάντα... Μαγιά!!! Τέχνη!!!
            sQuery = "use master" & vbNewLine & _
                            "declare @dt as nvarchar(100)" & vbNewLine & _
                            "declare @d as datetime" & vbNewLine & _
                            "declare @name_of_bk as nvarchar(500)" & vbNewLine & _
                            "set @d = getdate()" & vbNewLine & _
                            "set @dt = cast(day(@d) as varchar(5)) + '_' + cast(month(@d) as varchar(5)) + '_' + cast(year(@d) as varchar(5)) + '__' + cast(datepart(hour, @d) as varchar(5)) + '_' + cast(datepart(minute, @d) as varchar(5)) + '_' + cast(datepart(second, @d) as varchar(5))" & vbNewLine & _
                            "set @name_of_bk = '" & Replace(sLocalBak, "'", "''") & "'" & vbNewLine & _
                            "backup database [" & Replace(Trim(sLocalDB), "]", "]]") & "] to Disk = @name_of_bk"

            ' The target path is passed through @name_of_bk with single quotes doubled. The
            ' database name is bracketed with ']' doubled. SetDataSet runs the whole batch against
            ' the server.
            CitizenServ.DAL.Globals.SetDataSet(sQuery)

            'Μετακινούμε το Αντίγραφο στο Path του Πελάτη για να το αποθηκεύσει σε επόμενο Restore...
            If bExist_Share Then
                ' The share's file is reached from the client as \\server\share\file. No move
                ' happens when that path already equals the chosen target, compared
                ' case-insensitively.
                If UCase(IIf(txt_SaveTo_Path.Text.EndsWith("\"), txt_SaveTo_Path.Text, txt_SaveTo_Path.Text & "\") & Path.GetFileName(sLocalBak)) <> UCase("\\" & strServer & "\" & strSharePath & "\" & Path.GetFileName(sLocalBak)) Then
                    Try
                        File.Copy("\\" & strServer & "\" & strSharePath & "\" & Path.GetFileName(sLocalBak), IIf(txt_SaveTo_Path.Text.EndsWith("\"), txt_SaveTo_Path.Text, txt_SaveTo_Path.Text & "\") & Path.GetFileName(sLocalBak))

                        Try
                            ' A failed delete is ignored, so a copy can stay on the share even
                            ' though the target folder already holds the file.
                            File.Delete("\\" & strServer & "\" & strSharePath & "\" & Path.GetFileName(sLocalBak))
                        Catch exDel As Exception

                        End Try
                    Catch ex As Exception
                        ' If the copy fails, the backup still exists on the share, so the user is
                        ' told where to find it rather than being told it failed.
                        MessageBox.Show("Το Αντίγραφο θα το βρείτε στον κοινόχρηστο φάκελο '" & strSharePath & "' στον SQL Server, υπολογιστής " & strServer & "." & vbNewLine & "[" & ex.Message & "]", "Αδύνατη Mετακίνηση Αντίγραφου στον Τοπικό Φάκελο...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If

            ' Success is reported only while Work_State still holds the "B" set by the click
            ' handler.
            If Work_State = "B" Then
                Str_State = "Το αντίγραφο δημιουργήθηκε επιτυχώς."

                Me.Invoke(New MethodInvoker(AddressOf Set_State))

                oCursor = Cursors.Default
                Me.Invoke(New MethodInvoker(AddressOf Set_CursorVal))

            End If
        Catch ex As Exception
            ' On failure the cursor and status are reset before the error box, so the form no
            ' longer shows the wait state behind it.
            oCursor = Cursors.Default
            Me.Invoke(New MethodInvoker(AddressOf Set_CursorVal))

            Str_State = "Η δημιουργία του αντίγραφου απέτυχε."
            Me.Invoke(New MethodInvoker(AddressOf Set_State))

            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την δημιουργία του αντίγραφου" & vbNewLine & "της βάσης. Αδύνατη ολοκλήρωση διαδικασίας." & vbNewLine & "[" & ex.Message & "]", "Δημιουργία αντίγραφου...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This runs after both success and failure, because the Catch leaves Work_State as "B". It
        ' hides the progress picture and re-enables the buttons the click handler disabled.
        If TabPage_Name = "TabPage4" And Work_State = "B" Then
            pVisible = False
            Me.Invoke(New MethodInvoker(AddressOf Set_PictureBox2_3_Visible))

            Button_Enabled = True
            Me.Invoke(New MethodInvoker(AddressOf Set_Buttons_Enable))
        End If

        ' Clearing Work_State marks that no backup is running.
        Work_State = ""
    End Sub

    Private Sub ubt_Exec_BackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exec_BackUp.Click
        ' An empty target means the database folder on the server. Answering No stops here, before
        ' any control is disabled.
        If txt_SaveTo_Path.Text = "" Then
            If MessageBox.Show("Το αντίγραφο θα αποθηκευτεί στον φάκελο της Βάσης." & vbNewLine & "Θέλετε να συνεχίσετε;", "Δημιουργία Αντίγραφου...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The buttons stay disabled until BackUp_DB re-enables them through Set_Buttons_Enable, so
        ' no second backup or restore can start meanwhile.
        ubt_Exec_Restore.Enabled = False
        ubt_Exec_Close.Enabled = False
        ubt_Exec_BackUp.Enabled = False
        ubt_Exec_SaveTo.Enabled = False
        ubt_Bak_Path.Enabled = False

        Me.Cursor = Cursors.WaitCursor

        Try
            PictureBox_Exec_BackUp.Visible = True
            lbl_Exec_BackUp.Text = "Δημιουργία Αντίγραφου Ασφαλείας της Βάσης Δεδομένων..."
            ' DoEvents lets the progress picture and label repaint before the worker thread
            ' starts.
            Application.DoEvents()

            ' Must be set before Start, because BackUp_DB reads Work_State to decide what to
            ' report.
            Work_State = "B"

            ' This Catch covers only creating and starting the thread. Errors inside BackUp_DB are
            ' handled in its own Catch.
            BackUp_DB_Thread = New Thread(AddressOf BackUp_DB)
            BackUp_DB_Thread.Start()

            Application.DoEvents()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            lbl_Exec_BackUp.Text = ""

            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την δημιουργία αντίγραφου" & vbNewLine & "ασφαλείας της βάσης. Αδύνατη ολοκλήρωση διαδικασίας." & vbNewLine & "[" & ex.Message & "]", "Δημιουργία Αντίγραφου...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

    Private Sub ubt_Exec_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exec_Close.Click
        Me.Close()
    End Sub

    Private Sub ubt_Bak_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Bak_Path.Click
        Dim oDlg_Rest As New OpenFileDialog

        ' The dialog opens from whatever txt_Bak_Path currently holds.
        If Not txt_Bak_Path.Text = "" Then
            oDlg_Rest.InitialDirectory = txt_Bak_Path.Text
        End If

        oDlg_Rest.Filter = "Files(*.bak)|*.bak"
        ' Bak_Path and the Restore button change only on OK, so cancelling leaves the earlier
        ' choice in place.
        If oDlg_Rest.ShowDialog = Windows.Forms.DialogResult.OK Then
            Bak_Path = oDlg_Rest.FileName
            txt_Bak_Path.Text = oDlg_Rest.FileName
            ubt_Exec_Restore.Enabled = True
        End If
    End Sub

End Class
