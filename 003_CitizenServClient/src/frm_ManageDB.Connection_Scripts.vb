' Manages the application's database connection and applies database upgrade scripts. On load it
' picks the tab pages to show from the owner form and fills the backup folder paths from a stored
' default. When Update.lfw is in the application folder, it also reads the pending scripts through
' OLE DB into the form-level dataset ds and sets f_UpDate and f_Reconstruct. It then splits the
' current connection strings into the server, database and user boxes and tests the SQL Server
' connection. Update_Scripts later runs script rows batch by batch through Globals.SetDataSet,
' optionally after a backup, and saving rewrites the config file and restarts the application.
Imports System.IO
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports CitizenServ.DAL
Imports CitizenServ.Objects
Imports System.Data.OleDb

Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the form without saving anything; it has no Handles clause, so it runs only where it
    ''' is attached to a control elsewhere.
    ''' </summary>
    Private Sub ubt_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frm_ManageDB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aOleDbConnection As OleDbConnection
        Dim myOleDbDataAdapter As System.Data.OleDb.OleDbDataAdapter

        myOleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        aOleDbConnection = New OleDbConnection()
        Dim V() As String
        Dim SQL As String = ""
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
        Me.ActiveControl = TabControl1 ' Mono's TabControl throws when a removed page holds the active control (LoginUser selects txt_User_Update)
        Me.TabControl1.TabPages.Clear()
        ' The sender is typed Object, so owner is resolved late at run time. The login form gets
        ' only the first page. The main form gets the second page if a fresh connection opens,
        ' otherwise the first. Any other owner, or none, gets all five pages.
        If Not sender.owner Is Nothing Then
            If InStr(sender.owner.ToString, "frm_Login") > 0 Then
                TabControl1.TabPages.Add(TabPage1)
            ElseIf InStr(sender.owner.ToString, "frm_Main") > 0 Then
                ' A probe connection decides between the two pages and is closed and disposed
                ' right after.
                Dim xConn As SqlClient.SqlConnection = Globals.GetNewConnection
                If xConn.State = ConnectionState.Open Then
                    TabControl1.TabPages.Add(TabPage2)
                Else
                    TabControl1.TabPages.Add(TabPage1)
                End If
                xConn.Close()
                xConn.Dispose()
            Else
                TabControl1.TabPages.Add(TabPage1)
                TabControl1.TabPages.Add(TabPage2)
                TabControl1.TabPages.Add(TabPage3)
                TabControl1.TabPages.Add(TabPage4)
                TabControl1.TabPages.Add(TabPage5)
            End If
        Else
            TabControl1.TabPages.Add(TabPage1)
            TabControl1.TabPages.Add(TabPage2)
            TabControl1.TabPages.Add(TabPage3)
            TabControl1.TabPages.Add(TabPage4)
            TabControl1.TabPages.Add(TabPage5)
        End If

        Dim xDefCol As CitizenServ.Objects.DefaultValueCollection
        Try
            ' Only exactly one matching default record fills both backup paths. Zero or several
            ' matches, or any exception, leave both boxes blank.
            xDefCol = CitizenServ.DAL.Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "Def_BackRestore_Folder", "", -1)
            If xDefCol.Count = 1 Then
                txt_SaveTo_Path.Text = xDefCol.Item(0).DefValue
                txt_Bak_Path.Text = xDefCol.Item(0).DefValue
            Else
                txt_SaveTo_Path.Text = ""
                txt_Bak_Path.Text = ""
            End If
        Catch ex As Exception
            txt_SaveTo_Path.Text = ""
            txt_Bak_Path.Text = ""
        End Try


        Try

            ' Any failure while reading Update.lfw is shown on Lbl_Info through the error
            ' provider, and loading carries on with the connection fields below.
            Try
            '' For UpDates
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Update.lfw") Then
                txt_User_Update.Text = Globals.UserName
                aOleDbConnection.ConnectionString = Globals.Update_ConString
                aOleDbConnection.Open()

                ' Selects scripts newer than the current database version for this application
                ' that have non-empty statements and S_Data = -1, in ascending S_ID so they apply
                ' in order. For example, with Database_Ver 120 the rows 121, 122 and 125 load in
                ' that order. ds is form-level, and Update_Scripts reuses these rows when called
                ' without a query.
                SQL = "select * from Scripts where S_ID > " & Globals.Database_Ver & " and S_Data = -1 and (S_Statement <> '' and S_Statement is not Null) and S_App_ID = " & Globals.App_ID & " order by S_ID asc"
                myOleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(SQL, aOleDbConnection)
                myOleDbDataAdapter.Fill(ds)
                myOleDbDataAdapter.Dispose()
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        lbl_Updates_No.Text = "Αρ. Ενημερώσεων :  " & ds.Tables(0).Rows.Count
                        Me.Text = Me.Text & "    *** Αρ. Ενημερώσεων :  " & ds.Tables(0).Rows.Count & " ***"
                        lbl_Curr_Ver.Text = "Έκδοση Βάσης :     " & Globals.Database_Ver
                        ' f_UpDate marks that updates are pending, and the user and password boxes
                        ' are enabled for the person running them.
                        f_UpDate = True

                        txt_User_Update.Enabled = True
                        txt_Passwd_Update.Enabled = True

                        Label7.Text = "ΠΡΟΣΟΧΗ:   Όλοι οι χρήστες της εφαρμογής πρέπει να αποσυνδεθούν, για να είναι επιτυχής η αναβάθμιση της βάσης."
                    Else
                        lbl_Updates_No.Text = "Δεν υπάρχουν ενημερώσεις για την Βάση."
                        lbl_Curr_Ver.Text = "Έκδοση Βάσης :     " & Globals.Database_Ver

                        Dim xComm As SqlClient.SqlCommand = Nothing
                        Dim xConn As SqlClient.SqlConnection
                        xConn = Globals.GetNewConnection
                        Try
                            Dim mResult As String = ""
                            ' With nothing pending, the newest audit entry with action 'U_D' for
                            ' this application gives the time of the last update. A failed query
                            ' falls to the Catch and blanks the label.
                            xComm = New SqlClient.SqlCommand("select top 1 AL_DateIn from Torlafen_AuditLog where AL_Action = 'U_D' and AL_AppID = " & Globals.App_ID & " order by AL_ID desc", xConn)
                            mResult = xComm.ExecuteScalar
                            ' A null scalar compares equal to the empty string in Visual Basic, so
                            ' when no audit row exists the label is cleared instead of converted.
                            If mResult <> "" Then
                                Label7.Text = "Τελευταία ενημέρωση Βάσης στις : " & Convert.ToDateTime(mResult).ToString("dd/MM/yyyy HH:mm")
                            Else
                                Label7.Text = ""
                            End If

                        Catch ex As Exception
                            Label7.Text = ""
                        Finally
                            xComm.Dispose()
                            If Not xConn Is Nothing Then
                                xConn.Close()
                                xConn.Dispose()
                            End If
                        End Try

                        f_UpDate = False
                        ubt_Update.Enabled = False
                        txt_User_Update.Enabled = False
                        txt_Passwd_Update.Enabled = False
                    End If
                Else
                    lbl_Updates_No.Text = "Δεν υπάρχουν ενημερώσεις για την Βάση."
                    lbl_Curr_Ver.Text = "Έκδοση Βάσης :     " & Globals.Database_Ver
                    Label7.Text = ""
                    f_UpDate = False
                    ubt_Update.Enabled = False
                    txt_User_Update.Enabled = False
                    txt_Passwd_Update.Enabled = False
                End If

                SQL = Globals.ConString
                ' The string is split on semicolons, and each piece containing "Database" supplies
                ' the text after its first "=". For example, "Server=S1;Database=Cit" shows "Cit".
                V = Split(SQL, ";")
                If V.Length > 0 Then
                    For i = 0 To V.Length - 1
                        If InStr(V(i), "Database") > 0 Then
                            lbl_App_Base.Text = "Όνομα Βάσης:  " & vbCrLf & Mid(V(i), InStr(V(i), "=") + 1)
                        End If
                    Next
                End If
                lbl_MDB_Base.Text = "Εξωτερική Βάση:  " & vbCrLf & "Update.lfw"

                ' Rebuild is allowed only in this branch, where the update file exists.
                f_Reconstruct = True
            Else
                lbl_MDB_Base.Text = "Το αρχείο 'Update.lfw' δεν υπάρχει στον φάκελο" & vbCrLf & "εκτέλεσης της εφαρμογής."
                ubt_Reconstr.Enabled = False
                ubt_Update.Enabled = False
                f_Reconstruct = False
                f_UpDate = False
            End If
            Catch ex As Exception
                ErrorProvider1.SetError(Lbl_Info, ex.Message)
            End Try

            ' The same parse fills the server, database and user boxes. For example,
            ' "Server=S1;Database=Cit;User ID=u;Password=p" gives S1, Cit and u, and the password
            ' piece is never copied into a box.
            SQL = Globals.ConString
            V = Split(SQL, ";")
            If V.Length > 0 Then
                For i = 0 To V.Length - 1
                    If InStr(V(i), "Server") > 0 Then
                        txt_SQLServer.Text = Mid(V(i), InStr(V(i), "=") + 1)
                    End If
                    If InStr(V(i), "Database") > 0 Then
                        txt_Database.Text = Mid(V(i), InStr(V(i), "=") + 1)
                    End If
                    If InStr(V(i), "User ID") > 0 Then
                        txt_UserName.Text = Mid(V(i), InStr(V(i), "=") + 1)
                    End If
                Next
            End If


            ' Must run after txt_Database is filled, because Check_SQL_Conn puts that box's text
            ' into its status message.
            Check_SQL_Conn(Globals.ConString)

            ' The protocol database's fields go to the txt_Dim_ boxes. Its status comes from the
            ' Globals.Prot_Connected flag and is not tested here.
            Fill_ConString(Globals.Prot_ConString)
            If Globals.Prot_Connected Then
                lbl_Status_Dim.Text = "Επιτυχής σύνδεση με εξωτερική βάση Πρωτοκόλλου."
            Else
                lbl_Status_Dim.Text = "Αδύνατη σύνδεση με εξωτερική βάση Πρωτοκόλλου."
            End If

        Catch ex As Exception
            ' On failure only the wait cursor is restored; on the normal path Check_SQL_Conn has
            ' already reset it.
            Me.Cursor = Cursors.Default
        Finally
            myOleDbDataAdapter.Dispose()
            aOleDbConnection.Dispose()
            aOleDbConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Parses the same way as the load routine but fills the protocol boxes. A piece with no "="
    ''' makes InStr return 0, so Mid starts at 1 and the whole piece is copied.
    ''' </summary>
    Private Sub Fill_ConString(ByVal con As String)
        Dim V() As String
        Dim i As Integer
        V = Split(con, ";")
        If V.Length > 0 Then
            For i = 0 To V.Length - 1
                If InStr(V(i), "Server") > 0 Then
                    txt_Dim_Server.Text = Mid(V(i), InStr(V(i), "=") + 1)
                End If
                If InStr(V(i), "Database") > 0 Then
                    txt_Dim_Base.Text = Mid(V(i), InStr(V(i), "=") + 1)
                End If
                If InStr(V(i), "User ID") > 0 Then
                    txt_Dim_User.Text = Mid(V(i), InStr(V(i), "=") + 1)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens and closes a test connection and reports the result in lbl_Status_SQL. The cursor
    ''' returns to default on both outcomes.
    ''' </summary>
    Private Sub Check_SQL_Conn(ByVal cs As String)
        Dim xConn As New SqlClient.SqlConnection(cs)
        Try
            Me.Cursor = Cursors.WaitCursor

            xConn.Open()
            lbl_Status_SQL.Text = "Επιτυχής σύνδεση με βάση:  " & txt_Database.Text
            xConn.Close()
            xConn.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            If Not xConn Is Nothing Then xConn.Dispose()
            Me.Cursor = Cursors.Default
            lbl_Status_SQL.Text = "Αδύνατη σύνδεση με βάση:  " & txt_Database.Text

        End Try
    End Sub


    ''' <summary>
    ''' Runs upgrade scripts in one of two modes and returns True on success or False at the first
    ''' failure. With SQL1 given, it runs every row that query returns. With SQL1 empty, it runs the
    ''' rows in ds and advances the stored version after each one. S_Type chooses the feedback:
    ''' "GoTo_S_ID" marks a nested jump with no progress, "Only_Importants" sets only ProgressBar2's
    ''' maximum, and any other non-empty value also drives ProgressBar2 and the rebuild label.
    ''' </summary>
    Public Function Update_Scripts(ByVal S_Type As String, Optional ByVal SQL1 As String = "", Optional ByVal pBackUp As Boolean = False) As Boolean
        Dim aOleDbConnection As OleDbConnection = New OleDbConnection()
        Dim myOleDbDataAdapter As System.Data.OleDb.OleDbDataAdapter = Nothing
        Dim myDataset As New System.Data.DataSet

        Dim i1, i2 As Integer
        Dim Comands() As String


        Try
            ' The backup thread is started and then joined, so the UI thread waits for BackUp_DB
            ' to finish before any script runs. DoEvents lets the label repaint first. A failure
            ' here only clears the label, and the update still proceeds.
            If pBackUp Then
                lbl_App_Base.Text = "Δημιουργία Αντίγραφου Ασφαλείας της Βάσης Δεδομένων..."
                Windows.Forms.Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor
                ProgressBar1.Value = 1
                BackUp_DB_Thread = New System.Threading.Thread(AddressOf Me.BackUp_DB)
                BackUp_DB_Thread.Start()
                BackUp_DB_Thread.Join()
                Me.Cursor = Cursors.Default
                lbl_App_Base.Text = "Αναβάθμιση..."
                Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            lbl_App_Base.Text = ""
        End Try

        aOleDbConnection.ConnectionString = Globals.Update_ConString
        Try
            If SQL1 <> "" Then
                aOleDbConnection.Open()
                myOleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(SQL1, aOleDbConnection)
                myDataset = New System.Data.DataSet
                myOleDbDataAdapter.Fill(myDataset)
                myOleDbDataAdapter.Dispose()
                If myDataset.Tables.Count > 0 Then
                    If myDataset.Tables(0).Rows.Count > 0 Then
                        ' The maximum is set for "Only_Importants" too, while the value below is
                        ' not advanced for it.
                        If S_Type <> "" And S_Type <> "GoTo_S_ID" Then ProgressBar2.Maximum = myDataset.Tables(0).Rows.Count
                        For i1 = 0 To myDataset.Tables(0).Rows.Count - 1
                            ' Column 1 holds the statement text and column 0 the S_ID, so the
                            ' "select *" queries depend on that column order. Each whole-word "GO" ends a
                            ' batch. Leading whitespace left by the split is trimmed, and empty
                            ' pieces are skipped.
                            Comands = Regex.Split(CStr(myDataset.Tables(0).Rows(i1).Item(1)), "\bGO\b")
                            For i2 = 0 To Comands.Length - 1
                                Comands(i2) = Comands(i2).TrimStart()
                                If Comands(i2) <> "" Then Globals.SetDataSet(Comands(i2))
                            Next
                            If S_Type <> "" And S_Type <> "Only_Importants" And S_Type <> "GoTo_S_ID" Then ProgressBar2.Value = i1 + 1
                        Next
                    End If
                End If
                If S_Type <> "" And S_Type <> "Only_Importants" And S_Type <> "GoTo_S_ID" Then
                    lbl_Reconst_Info.Font = New Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Bold)
                    lbl_Reconst_Info.ForeColor = Color.Black
                    lbl_Reconst_Info.Text = "Επιτυχής Ανακατασκευή"
                End If
            Else

                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' Without a query, the rows come from ds, filled at load with pending
                        ' scripts in ascending S_ID order.
                        For i = 0 To ds.Tables(0).Rows.Count - 1
                            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
                            ' Curr_S_ID holds the S_ID of the script being run while its batches
                            ' execute.
                            Curr_S_ID = ds.Tables(0).Rows(i).Item(0)
                            Comands = Regex.Split(CStr(ds.Tables(0).Rows(i).Item(1)), "\bGO\b")
                            For j = 0 To Comands.Length - 1
                                Comands(j) = Comands(j).TrimStart()
                                If Comands(j) <> "" Then
                                    ' A batch containing "GoTo_S_ID" is a jump. The text after its
                                    ' first space is taken as an S_ID, and that script runs
                                    ' through a nested call; for example "GoTo_S_ID 57" becomes
                                    ' "select * from scripts where S_ID = 57". If the nested call
                                    ' fails, the function exits with its default False, and this
                                    ' row's version is not recorded.
                                    If InStr(Comands(j), "GoTo_S_ID") <> 0 Then
                                        Comands(j) = "select * from scripts where S_ID = " & Mid(Comands(j), InStr(Comands(j), " ") + 1)
                                        If Update_Scripts("GoTo_S_ID", Comands(j)) = False Then
                                            Exit Function
                                        End If
                                    Else
                                        Globals.SetDataSet(Comands(j))
                                    End If
                                End If
                            Next
                            ProgressBar1.Value = i + 1
                            Lbl_Comp.Text = "Ολοκληρώθηκαν: " & i + 1 & " από " & ds.Tables(0).Rows.Count
                            ' The version is written after each completed script, so a failure
                            ' midway leaves it at the last script that finished. The next load
                            ' then selects from the failing script onward.
                            Globals.GetDataSet("update Torlafen_db_Version set Version_No='" & ds.Tables(0).Rows(i).Item(0) & "'")
                            Globals.Database_Ver = ds.Tables(0).Rows(i).Item(0)
                        Next
                        ' After every row has run, the in-memory version is set to
                        ' Globals.Update_MaxVer rather than to the last row's S_ID.
                        Globals.Database_Ver = Globals.Update_MaxVer
                    End If
                End If
            End If

            lbl_Curr_Ver.Text = "Έκδοση Βάσης :     " & Globals.Database_Ver
        Catch ex As Exception
            ErrorProvider1.SetError(Lbl_Info, ex.Message)
            ' Rebuild runs report 1-based row and batch indexes; for example, a failure in the
            ' third batch of the second row shows "2 - 3". Nested jumps show the failing row's
            ' S_ID instead. Runs with an empty S_Type show only the exception message.
            If S_Type <> "" And S_Type <> "Only_Importants" And S_Type <> "GoTo_S_ID" Then
                lbl_Reconst_Info.Font = New Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Italic)
                lbl_Reconst_Info.ForeColor = Color.Red
                lbl_Reconst_Info.Text = "Πρόβλημα Ανακατασκευής: " & vbCrLf & " Error #" & i1 + 1 & " - " & i2 + 1
            ElseIf S_Type = "GoTo_S_ID" AndAlso myDataset.Tables.Count > 0 Then
                ErrorProvider1.SetError(Lbl_Info, " Error #" & myDataset.Tables(0).Rows(i1).Item(0) & " - " & i2 + 1 & vbCrLf & "[" & ex.Message & "]")
            End If
            Update_Scripts = False
            Exit Function
        Finally
            ' The Finally also runs on the Exit Function paths, so the OLE DB connection is closed
            ' whatever the outcome.
            aOleDbConnection.Close()
            aOleDbConnection.Dispose()
        End Try
        Update_Scripts = True
    End Function

    Private Sub ubt_SQL_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_SQL_Save.Click
        ' Both the server and the database are required. Otherwise DialogResult becomes Retry and
        ' nothing is written.
        If txt_SQLServer.Text = "" Or txt_Database.Text = "" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Retry
            Exit Sub
        End If
        '''Changing the Connection String in Config file

        Dim xConfigPath As String
        Dim xSB As System.Text.StringBuilder
        Dim xSW As StreamWriter

        Dim V As String
        ' The file is written beside the executable as its name plus ".config", for example
        ' CitizenServ.exe.config. It is rebuilt from scratch, so afterwards it holds only the
        ' ConString key and, carried over, the query tool's two passwords.
        xConfigPath = Reflection.Assembly.GetExecutingAssembly().Location
        xConfigPath = System.IO.Path.GetDirectoryName(xConfigPath)
        xSB = New StringBuilder(1024)

        xSB.Append("<?xml version=""1.0"" encoding=""utf-8"" ?>" + vbCrLf)
        xSB.Append("<configuration>" + vbCrLf)
        xSB.Append(vbTab + "<appSettings>" + vbCrLf)
        V = vbTab + vbTab + "<add key=""ConString"" value=""Persist Security Info=False;"
        ' With both user and password empty, Windows integrated security is used; otherwise a SQL
        ' login is written. In both cases the whole connection string goes through
        ' Globals.Encrypt_Constring before it becomes the value attribute.
        If txt_UserName.Text = "" And txt_Passwd.Text = "" Then
            V = V & "Integrated Security=SSPI;"
            V = V & "Server=" & txt_SQLServer.Text & ";Database=" & txt_Database.Text
            V = Globals.Encrypt_Constring(V) & """></add>"
        Else
            V = V & "Server=" & txt_SQLServer.Text & ";Database=" & txt_Database.Text & ";"
            V = V & "User ID=" & txt_UserName.Text & ";Password=" & txt_Passwd.Text
            V = Globals.Encrypt_Constring(V) & """></add>"
        End If

        xSB.Append(V + vbCrLf)
        For Each xKey As String In New String() {"Query_Passwd", "Query_Passwd_Trace"}
            ' Each query password is read from the currently loaded settings and XML-escaped. A
            ' missing key gives an empty value, because "" & Nothing is "".
            xSB.Append(vbTab + vbTab + "<add key=""" & xKey & """ value=""" & System.Security.SecurityElement.Escape("" & System.Configuration.ConfigurationManager.AppSettings(xKey)) & """></add>" + vbCrLf)
        Next
        xSB.Append(vbTab + "</appSettings>" + vbCrLf)
        xSB.Append("</configuration>" + vbCrLf)

        ' File.CreateText replaces any existing file of that name.
        xSW = System.IO.File.CreateText(xConfigPath & "\" & System.IO.Path.GetFileName(Reflection.Assembly.GetExecutingAssembly().Location) & ".config")
        xSW.Write(xSB.ToString)
        xSW.Close()
        System.Windows.Forms.MessageBox.Show("Επανεκκίνηση εφαρμογής για ενεργοποίηση νέων ρυθμίσεων.", "Επανεκκίνηση Εφαρμογής...")
        ' Application.Exit only asks the message loops to end, so the next line still runs and
        ' starts a fresh instance of the executable, which reads the new file at startup.
        Windows.Forms.Application.Exit()
        System.Diagnostics.Process.Start(Windows.Forms.Application.StartupPath & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(Reflection.Assembly.GetExecutingAssembly().Location))
    End Sub

End Class
