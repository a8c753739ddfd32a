' Hosts the client's main MDI window and runs startup. On load it sets the database connection
' string and temp folder, then calls LoginUser. If login succeeds, it may start a background
' version check whose callback can launch the QuaneMex updater. LoginUser does the startup work in
' order: it swaps in a newly downloaded updater, upgrades the database through frm_ManageDB when
' Update.lfw reports a higher version, and loads municipality and e-mail parameters into
' CitizenServ.DAL.Globals. It then shows frm_Login, enables admin menus by permission and probes
' the protocol connection. Menu handlers open child forms, using Form_Open to focus an existing
' child instead of creating a second one; logging off reruns LoginUser.
Imports System.IO
Imports CitizenServ.Objects

Public Class frm_Main

#Region "Variables & Objects Declaration"

    Private Delegate Sub Start_Banner()
    Private m_ChildFormNumber As Integer
    ''' <summary>
    ''' Matches the signature of CitizenServ.DAL.Check_Version.Check_App_Version so the check can
    ''' run through BeginInvoke on a thread-pool thread; Async_Check_Version later reads the Boolean
    ''' back with EndInvoke.
    ''' </summary>
    Private Delegate Function Check_Version(ByVal Server_Path As String, ByVal App_Path As String, ByVal App_Version As String, ByVal App_Name As String) As Boolean
    ''' <summary>
    ''' Matches Msg_Box so the background callback can marshal a message box onto the UI thread with
    ''' Me.Invoke and get the user's DialogResult back.
    ''' </summary>
    Private Delegate Function Custom_MsgBox(ByVal pMessage As String, ByVal pCaption As String, ByVal pButtons As MessageBoxButtons, ByVal pIcon As MessageBoxIcon) As DialogResult

#End Region

    Public Sub New()
        InitializeComponent()
        ' frm_Main_Load has no Handles clause, so this AddHandler is the only thing that makes it
        ' run when the form loads.
        AddHandler Me.Load, AddressOf frm_Main_Load
    End Sub

    ''' <summary>
    ''' Logs the user in before the window is used; the program ends when that fails.
    ''' </summary>
    Private Sub frm_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Must run before LoginUser, which queries the database through Globals. Prefixing with ""
        ' turns a missing setting into an empty string rather than Nothing before
        ' Decrypt_Constring sees it.
        CitizenServ.DAL.Globals.SetConString(CitizenServ.DAL.Globals.Decrypt_Constring("" & System.Configuration.ConfigurationManager.AppSettings("ConString")))
        ' Stores the temp path without its trailing separator, e.g. "C:\Temp\" becomes "C:\Temp".
        CitizenServ.DAL.Globals.WinTemp_Folder = Path.GetTempPath.TrimEnd(Path.DirectorySeparatorChar)
        ' A failed login ends the application, and Exit Sub keeps the update check below from
        ' starting on the way out.
        If Not LoginUser() Then
            Windows.Forms.Application.Exit()
            Exit Sub
        End If
        ' Background update check against the folder named by the Update_Path setting of the
        ' .exe.config (QuaneMex reads the same setting); only where updating is allowed.
        If mnu_AppUpdate.Enabled Then
            ' mnu_AppUpdate.Enabled was set by LoginUser just above: off without the User_Settings
            ' action or in demo mode.
            Dim chk As New Check_Version(AddressOf CitizenServ.DAL.Check_Version.Check_App_Version)
            ' Arguments in order are the update folder setting, the startup folder, this
            ' assembly's version string and the executable's file name. Load does not wait;
            ' Async_Check_Version receives the result, and no state object is passed.
            chk.BeginInvoke(System.Configuration.ConfigurationManager.AppSettings("Update_Path"), Windows.Forms.Application.StartupPath, My.Application.Info.Version.ToString, Path.GetFileName(Windows.Forms.Application.ExecutablePath), AddressOf Async_Check_Version, Nothing)
        End If
    End Sub

#Region "Close Click"

    Private Sub mnu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Exit.Click
        ' Closing raises FormClosing, where frm_Main_FormClosing releases the Globals resources.
        Me.Close()
    End Sub

#End Region

#Region "Cut Click"
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "Copy Click"
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "Paste Click"
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "Windows Layout"

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    ''' <summary>
    ''' Closes each MDI child in turn; a child that cancels its own close stays open. LoginUser
    ''' calls this with Nothing for both arguments, so it must not depend on sender or e.
    ''' </summary>
    Private Sub mnu_CloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CloseAll.Click
        Dim ChildForm As Form
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next ChildForm
    End Sub

    ''' <summary>
    ''' Returns True and focuses the first MDI child whose Name equals pName; otherwise returns
    ''' False and the caller creates the form. Only MDI children are searched, so forms shown with
    ''' ShowDialog or without MdiParent are never found.
    ''' </summary>
    Public Function Form_Open(ByVal pName As String) As Boolean
        Dim j As Integer
        For j = 0 To Me.MdiChildren.Length - 1
            If Me.MdiChildren(j).Name = pName Then
                Me.MdiChildren(j).Focus()
                Return True
            End If
        Next j
        Return False
    End Function

#End Region

#Region "Main Form Load"

    Private Sub frm_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including the menu Exit and Application.Exit after a failed
        ' log-off.
        CitizenServ.DAL.Globals.Clear_Resources()
    End Sub

    Private Sub frm_Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens the introduction help page only when no child form is open. Ctrl+Alt+Insert
        ' instead leads to the query tool, behind a password dialog.
        If e.KeyCode = Keys.F1 AndAlso Me.MdiChildren.Length = 0 Then
            API.ShowHelp("Introduction")
        ElseIf e.Alt AndAlso e.Control AndAlso e.KeyCode = Keys.Insert Then
            Me.Refresh()
            Dim fQueryPass As New frm_QueryPasswd
            fQueryPass.ShowDialog()

            ' Only an OK result from the password dialog opens frm_Query; it is shown modeless and
            ' not as an MDI child.
            If fQueryPass.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim f As New frm_Query
                f.Show()
                Me.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Target of the Custom_MsgBox delegate; when reached through Me.Invoke it runs on the UI
    ''' thread, which owns the window.
    ''' </summary>
    Private Function Msg_Box(ByVal pMessage As String, ByVal pCaption As String, ByVal pButtons As MessageBoxButtons, ByVal pIcon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(pMessage, pCaption, pButtons, pIcon)
    End Function


#Region "Async Call For Version Update"

    ''' <summary>
    ''' Completion callback for the background version check, so it runs on the worker thread, not
    ''' the UI thread. Every UI call in it goes through Me.Invoke.
    ''' </summary>
    Private Sub Async_Check_Version(ByVal ar As System.IAsyncResult)

        Try

            ' The IAsyncResult from a delegate's BeginInvoke is a Remoting AsyncResult, and its
            ' AsyncDelegate gives back the original Check_Version instance needed for EndInvoke.
            Dim result As Runtime.Remoting.Messaging.AsyncResult = ar
            Dim caller As Check_Version = result.AsyncDelegate
            Dim Update_Msg As New Custom_MsgBox(AddressOf Msg_Box)
            ' EndInvoke returns the check's result and rethrows any exception it raised. The outer
            ' empty Catch absorbs that, so a failed check shows nothing.
            Dim RetVal As Boolean = caller.EndInvoke(ar)
            If RetVal Then
                ' Me.Invoke returns the Object produced by Msg_Box, which is compared to Yes; any
                ' other answer leaves the application running as is.
                If Me.Invoke(Update_Msg, "Υπάρχει μια Νέα Έκδοση για την Εφαρμογή." & vbCrLf & "Θέλετε να γίνει τώρα η Αναβάθμιση;", "Νέα Έκδοση...", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                    Try
                        Dim par As String = Windows.Forms.Application.StartupPath & "\QuaneMex.exe"
                        Dim parameter As String = "| " & System.Reflection.Assembly.GetExecutingAssembly.CodeBase.Split("/"c)(System.Reflection.Assembly.GetExecutingAssembly.CodeBase.Split("/"c).GetUpperBound(0))
                        System.Diagnostics.Process.Start(par, parameter)
                    Catch ex As Exception
                        ' Reached when Process.Start fails, for example when QuaneMex.exe is not
                        ' in the startup folder; the notice is marshalled to the UI thread like
                        ' the question above.
                        Me.Invoke(Update_Msg, "Δεν υπάρχει το αρχείο για την εκτέλεση του ελέγχου αναβαθμίσεων.", "Αναβάθμιση εφαρμογής...", MessageBoxButtons.OK, MessageBoxIcon.None)
                    End Try
                End If

            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs the full sign-in sequence at load and again on log-off. It returns False when the
    ''' database upgrade is left unfinished, the login dialog reports reconnect or no user, or any
    ''' step inside the main Try throws. It returns True only after menus, protocol connection and
    ''' demo state are set.
    ''' </summary>
    Private Function LoginUser() As Boolean
        Dim FolderName As String
        FolderName = Windows.Forms.Application.StartupPath
        Dim i As Integer, Icons_Path As String
        ' Created up front even when its dialog is never shown, because the user and password
        ' boxes on its update tab later prefill frm_Login. Whatever was typed during a database
        ' upgrade therefore carries over to the login.
        Dim fManageDb As New frm_ManageDB

        FolderName = FolderName & "\"
        Dim APP_Settings As DefaultValueCollection

        Dim allProcesses() As Process
        Try
            ' Any running QuaneMex is asked to close so its executable can be swapped below.
            ' ProcessName is compared case-insensitively through UCase, and errors while
            ' enumerating processes are ignored.
            allProcesses = System.Diagnostics.Process.GetProcesses
            If allProcesses.Length > 0 Then
                For x As Integer = 0 To allProcesses.Length - 1
                    If UCase(allProcesses(x).ProcessName) = UCase("QuaneMex") Then
                        ' CloseMainWindow only asks the window to close, so the process is given
                        ' time to end before its file is replaced below.
                        If allProcesses(x).CloseMainWindow() Then allProcesses(x).WaitForExit(10000)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

        ' Replaces the updater with a newly delivered copy by deleting the old file and renaming
        ' the new one. This step sits outside the Try below, so an IO error here leaves LoginUser
        ' by exception rather than through the database reset prompt.
        If File.Exists(FolderName & "QuaneMex_NewUpdated.exe") = True Then
            If File.Exists(FolderName & "QuaneMex.exe") = True Then File.Delete(FolderName & "QuaneMex.exe")
            File.Move(FolderName & "QuaneMex_NewUpdated.exe", FolderName & "QuaneMex.exe")
        End If

        Try
            ' Dir$ returns an empty string when Update.lfw is absent, which leads to the
            ' informational message instead of a version check.
            If Dir$(FolderName & "Update.lfw") <> "" Then
                CitizenServ.DAL.Globals.Update_ConString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                          "Data Source=" & FolderName & "Update.lfw;" & _
                                          "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

                Dim ds As DataSet = CitizenServ.DAL.Globals.GetDataSet("select Serial_No, Version_No from Torlafen_db_Version")
                ' A Version_No containing a dot gives Database_Ver 0; otherwise the stored value
                ' is used. For example, "12" gives 12, while "1.2" gives 0, so any update version
                ' above zero triggers the upgrade dialog.
                CitizenServ.DAL.Globals.Database_Ver = IIf(InStr(ds.Tables(0).Rows(0)(1), ".") > 0, 0, ds.Tables(0).Rows(0)(1))
                CitizenServ.DAL.Globals.Update_MaxVer = CitizenServ.DAL.Globals.MaxUpdateVersion(FolderName)
                ' When the database is behind, frm_ManageDB is shown modally with only TabPage2,
                ' its first page selected, and focus in the user box.
                If CitizenServ.DAL.Globals.Database_Ver < CitizenServ.DAL.Globals.Update_MaxVer Then
                    Me.Refresh()
                    fManageDb.TabControl1.TabPages.Clear()
                    fManageDb.TabControl1.TabPages.Add(fManageDb.TabPage2)
                    fManageDb.TabControl1.SelectedIndex = 0
                    fManageDb.txt_User_Update.Select()
                    fManageDb.ShowDialog(Me)

                    Me.Refresh()
                    ' Success is judged by the dialog's progress bar after it closes. With Maximum
                    ' 10 and Value 7 the upgrade counts as unfinished, so LoginUser returns False
                    ' and the load path exits the application.
                    If fManageDb.ProgressBar1.Maximum > fManageDb.ProgressBar1.Value Then Return False
                End If
            Else
                ' A missing Update.lfw only informs the user; login continues without a database
                ' version check.
                MessageBox.Show("Αδύνατος έλεγχος για ύπαρξη αναβαθμίσεων Βάσης Δεδομένων." & vbCrLf & _
                                "Το αρχείο 'Update.lfw' δεν βρέθηκε στον φάκελο εκτέλεσης του προγράμματος.", "Προσοχή...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


            Dim OtaParams As Ota_Params = CitizenServ.DAL.Load_Data.LoadAll_OTA_Params
            ' Children opened by the previous session are closed before the new user signs in.
            Call mnu_CloseAll_Click(Nothing, Nothing)
            ' Keeps the title up to its first double space so repeated logins don't stack
            ' suffixes. For example, "CitizenServ  -  A B" has "  " at position 12, leaving
            ' "CitizenServ" before the new suffix. A title without a double space gives i = Len +
            ' 1, so the whole text is kept. The demo suffix comes after that double space, so it
            ' is cut too.
            i = InStr(Me.Text, "  ")
            If i = 0 Then i = Len(Me.Text) + 1
            Me.Text = Mid$(Me.Text, 1, i - 1) & "  -  " & OtaParams.Ota_Text & " " & OtaParams.Ota_Name_Gen
            CitizenServ.DAL.Globals.Dimos = OtaParams.Ota_Text & " " & OtaParams.Ota_Name_Gen
            ' The e-mail settings that frm_EditParamsOTA stores, and the query tool's trace flag.
            Dim EmailParams As DataRow = CitizenServ.DAL.Globals.GetDataSet("select Email_Server, Email_UserName, Email_Passwd, Email_ServerOS_Linux from Torlafen_Ota_Params").Tables(0).Rows(0)
            ' Prefixing with "" makes a null column an empty string. Only the first row is read,
            ' so an empty table throws and ends in the reset prompt below.
            CitizenServ.DAL.Globals.Email_Server = "" & EmailParams("Email_Server")
            CitizenServ.DAL.Globals.Email_UserName = "" & EmailParams("Email_UserName")
            CitizenServ.DAL.Globals.Email_Passwd = "" & EmailParams("Email_Passwd")
            ' Equals(True) gives False for a null or any non-True value instead of raising a cast
            ' error.
            CitizenServ.DAL.Globals.Email_ServerOS_Linux = EmailParams("Email_ServerOS_Linux").Equals(True)
            CitizenServ.DAL.Globals.Check_Trace_State()


            Dim fLogin As New frm_Login
            ' Prefilled from the upgrade dialog's boxes, which are only filled in when the
            ' database upgrade ran.
            fLogin.txt_UserName.Text = fManageDb.txt_User_Update.Text
            fLogin.txt_Password.Text = fManageDb.txt_Passwd_Update.Text

            fLogin.ShowDialog(Me)
            ' DBError in either branch throws "No Database Selected", which the Catch turns into
            ' the database reset prompt. A non-OK result with UserID other than -1 and no Recon
            ' falls through and continues as logged in. On OK, only Recon stops the login.
            If fLogin.DialogResult <> Windows.Forms.DialogResult.OK Then
                If fLogin.DBError = True Then Throw New Exception("No Database Selected")
                If API.UserID = -1 Or fLogin.Recon = True Then
                    Return False
                End If
            Else
                If fLogin.DBError = True Then Throw New Exception("No Database Selected")
                If fLogin.Recon = True Then
                    Return False
                End If
            End If

            Me.mnu_LogOff.Text = "Αποσύνδεση Χρήστη " & CitizenServ.DAL.Globals.UserName & "..."
        Catch ex As Exception
            ' Any failure in the block above, including missing rows, ends here. Whether or not
            ' the user chooses to reset the database, False is returned, so both the load path and
            ' log-off close the application.
            Dim answr As DialogResult = MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την είσοδο. Επανακαθορισμός βάσης;" & vbCrLf & "[" & ex.Message & "]", "Πρόβλημα εισόδου", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If answr = Windows.Forms.DialogResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Dim fManageDb0 As New frm_ManageDB
                fManageDb0.TabControl1.TabPages.Clear()
                ' The reset dialog shows only TabPage1, unlike the upgrade path above, which shows
                ' only TabPage2.
                fManageDb0.TabControl1.TabPages.Add(fManageDb0.TabPage1)
                fManageDb0.txt_User_Update.Select()
                fManageDb0.Refresh()
                Me.Cursor = Cursors.Default
                fManageDb0.ShowDialog(Me)
                Return False
            Else
                Return False
            End If
        End Try


        ' The User_Settings action enables the admin, update and mnu_ menus together. Because
        ' frm_Main_Load reads mnu_AppUpdate.Enabled after this, the same permission also decides
        ' whether the background update check starts.
        If API.HasAction(Citizen_Actions.User_Settings) = True Then
            mnu_GeneralAdmin.Enabled = True
            mnu_AppUpdate.Enabled = True
            mnu_.Enabled = True
        Else
            mnu_GeneralAdmin.Enabled = False
            mnu_AppUpdate.Enabled = False
            mnu_.Enabled = False
        End If

        Icons_Path = FolderName & "Reports\Icon_Dimou.JPG"
        CitizenServ.DAL.Globals.Icon_Dimou(Icons_Path)

        ' Only the Prot_ConString entry is acted on; every other default value is skipped. If
        ' several entries share that name, the last non-null one decides the stored string and
        ' Prot_Connected.
        APP_Settings = CitizenServ.DAL.Load_Data.LoadAllDefaultValueFromDb("", CitizenServ.DAL.Globals.App_ID, "", "", -1)
        For i = 0 To APP_Settings.Count - 1
            Select Case APP_Settings(i).DefValueName
                Case "Prot_ConString"
                    If Not IsDBNull(APP_Settings(i).DefValue) Then
                        CitizenServ.DAL.Globals.Prot_ConString = APP_Settings(i).DefValue
                        ' The connection is opened only as a probe: Prot_Connected records whether
                        ' Open succeeded, and Finally closes and disposes it either way. The wait
                        ' cursor covers the time Open may block until its timeout.
                        Dim prot_Cnt As New SqlClient.SqlConnection(CitizenServ.DAL.Globals.Prot_ConString)
                        Try
                            Me.Cursor = Cursors.WaitCursor
                            prot_Cnt.Open()
                            CitizenServ.DAL.Globals.Prot_Connected = True
                        Catch ex As Exception
                            CitizenServ.DAL.Globals.Prot_Connected = False
                        Finally
                            prot_Cnt.Close()
                            prot_Cnt.Dispose()
                            Me.Cursor = Cursors.Default
                        End Try
                    End If
            End Select
        Next

        ' Checked after the permission block, so demo mode disables updating even for users with
        ' User_Settings.
        If CitizenServ.DAL.Globals.Mode_Demo = True Then
            Me.Text &= " - (Περιορισμένη Λειτουργικότητα - Demo Version)"
            mnu_AppUpdate.Enabled = False
        End If

        Return True
    End Function

    Private Sub mnu_LogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_LogOff.Click
        ' Log-off is a full LoginUser run, which also closes open children; any failure or
        ' cancelled sign-in ends the application.
        If Not Me.LoginUser Then
            Windows.Forms.Application.Exit()
        End If
    End Sub

    Private Sub mnu_ConnectionInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ConnectionInfo.Click
        ' Shared pattern of the menu handlers below: a wait cursor, then Refresh to repaint before
        ' the form is built. MdiParent makes the new form a child, so Form_Open finds and focuses
        ' it on the next click.
        If Not Form_Open("frm_ConnectionInfo") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fConInfo As New frm_ConnectionInfo
            fConInfo.MdiParent = Me
            fConInfo.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub mnu_ManageDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ManageDB.Click
        If Not Form_Open("frm_ManageDB") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fManageDb As New frm_ManageDB
            ' Shown modally and not as an MDI child, so Form_Open never finds it; the modal dialog
            ' itself blocks a second copy.
            fManageDb.ShowDialog()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub mnu_AppUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AppUpdate.Click
        Dim ServerPath As String = ""
        If MessageBox.Show("Εάν βρεθούν ενημερώσεις, για να γίνει η αναβάθμιση, η εφαρμογή " & vbCrLf & _
                           "θα κλείσει. Προτείνεται να κλείσετε όλες τις ανοιχτές φόρμες." & vbCrLf & vbCrLf & _
                           "Συνέχεια;", "Έλεγχος για Αναβαθμίσεις...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Try

                ' A non-empty result means the .NET Framework must be upgraded before the
                ' application update; an empty result goes straight to the updater.
                ServerPath = CitizenServ.DAL.Check_Version.Check_Framework_Version("v2.0")


                If ServerPath <> "" Then

                    If MessageBox.Show("Για να συνεχιστεί η αναβάθμιση θα πρέπει να αναβαθμίσετε την έκδοση της πλατφόρμας." & vbCrLf & vbCrLf & _
                                       "Πατήστε 'ΟΚ' για να κατεβάσετε και να εκτελέσετε την νέα έκδοση.", _
                                        "Αναβάθμιση...", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then

                        ' Drops everything before the first "http" so only the download address is
                        ' opened by the shell. If "http" is absent, InStr returns 0 and Mid$
                        ' throws, which lands in the Catch message.
                        ServerPath = Mid$(ServerPath, InStr(ServerPath, "http"))
                        Process.Start(ServerPath)

                    End If
                Else
                    Dim filePath As String = Windows.Forms.Application.StartupPath & "\QuaneMex.exe"
                    Dim parameters As String = "| " & "CitizenServ.Client.exe"
                    ' Runs QuaneMex with the same "| " plus executable name argument the
                    ' background check builds.
                    Process.Start(filePath, parameters)

                End If
            Catch ex As Exception
                ' Any exception, whether from the framework check or from starting a process,
                ' produces this missing-file notice.
                MessageBox.Show("Δεν υπάρχει το αρχείο για την εκτέλεση του ελέγχου αναβαθμίσεων.", "Αναβάθμιση εφαρμογής...")
            End Try
        End If
    End Sub

    Private Sub mnu_Manage_DigitalFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Manage_DigitalFiles.Click
        If Not Form_Open("frm_Manage_DigitalFiles") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim f As New frm_Manage_DigitalFiles
            f.MdiParent = Me
            f.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub mnu_App_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_App_Info.Click

        If Not Form_Open("frm_About") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fAbout As New frm_About
            fAbout.MdiParent = Me
            fAbout.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub
    Private Sub mnu_Torlafen_Signatures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Torlafen_Signatures.Click
        If Not Form_Open("frm_SearchTorlafen_Signatures") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchTorlafen_Signatures
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub mnu_ManageReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ManageReports.Click
        If Not Form_Open("frm_SearchReports") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchReports
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub


    Private Sub mnu_DefValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_DefValues.Click
        If Not Form_Open("frm_EditParamsOTA") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_EditParamsOTA
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If
    End Sub


    Private Sub mnu_Roles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Roles.Click
        If Not Form_Open("frm_SearchRoles") Then
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchRoles
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub mnu_Actions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Actions.Click
        If Not Form_Open("frm_SearchActions") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchActions
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub mnu_Users_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Users.Click
        If Not Form_Open("frm_SearchUsers") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchUsers
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub frm_Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Pushes the first status strip item toward the right edge by setting its left margin to
        ' the window width minus 90. For example, a 1024-pixel-wide window gives a left margin of
        ' 934.
        Me.StatusStrip.Items(0).Margin = New System.Windows.Forms.Padding(Me.Width - 90, 3, 0, 2)
    End Sub


    Private Sub mnu_Torlafen_Argies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Torlafen_Argies.Click
        If Not Form_Open("frm_SearchTorlafen_Argies") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchTorlafen_Argies
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub mnu_Reports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Reports.Click
        If Not Form_Open("frm_SearchReport") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            Dim fQ As New frm_SelectReport
            ' The report selector opens as a modal dialog with no owner; the wait cursor is reset
            ' only after it closes.
            fQ.ShowDialog()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub SignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Form_Open("frm_SearchTorlafen_Signatures") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchTorlafen_Signatures
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub mnu_Folders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Folders.Click
        If Not Form_Open("frm_SearchProt_Folder") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchProt_Folder
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub mnu_SubFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SubFolders.Click
        If Not Form_Open("frm_SearchSubFolder") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchSubFolder
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub mnu_Pistop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Pistop.Click
        If Not Form_Open("frm_Search_Aitisi") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_Search_Aitisi
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub mnu_Aitisi_Categ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Aitisi_Categ.Click
        If Not Form_Open("frm_SearchAitisi_Categ") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchAitisi_Categ
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If
    End Sub


    Private Sub mnu_WorkType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_WorkType.Click
        If Not Form_Open("frm_SearchWorkType") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchWorkType
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub mnu_WorkSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_WorkSource.Click
        If Not Form_Open("frm_SearchWorkSource") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchWorkSource
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub mnu_Aitisi_Eidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Aitisi_Eidos.Click
        If Not Form_Open("frm_SearchAitisi_Eidos") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchAitisi_Eidos
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub mnu_Aitisi_Paralavi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Aitisi_Paralavi.Click
        If Not Form_Open("frm_SearchAitisi_Paralavi") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchAitisi_Paralavi
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub mnu_WDept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_WDept.Click
        If Not Form_Open("frm_SearchWDept") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchWDept
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If


    End Sub

    Private Sub mnu_WResponsible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_WResponsible.Click
        If Not Form_Open("frm_SearchWResponsible") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchWResponsible
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub mnu_Aitiseis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Aitiseis.Click
        If Not Form_Open("frm_SearchWorkRequest") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_SearchWorkRequest
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If


    End Sub

    Private Sub mnu_Default_Settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Default_Settings.Click
        If Not Form_Open("frm_Default_Settings") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_Default_Settings
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub mnu_MapPortalMembers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_MapPortalMembers.Click
        If Not Form_Open("frm_Map_PortalMembers") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_Map_PortalMembers
            ' Modal with this window as owner; the members menu is re-evaluated only after the
            ' mapping dialog closes.
            fSearchObj.ShowDialog(Me)
            Me.Refresh()

            Try
                ' Manage_PortalMembers decides whether the members menu is enabled. If it throws,
                ' the error is shown and the menu keeps its previous state.
                If CitizenServ.BLL.BR_PortalMembers.Manage_PortalMembers Then
                    mnu_PortalMembers.Enabled = True
                Else
                    mnu_PortalMembers.Enabled = False
                End If
            Catch ex As Exception
                MessageBox.Show("Έλεγχος ρυθμίσεων πίνακα 'Μέλη'." & vbCrLf & _
                                "[" & ex.Message & "]", "Σφάλμα...", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub mnu_PortalMembers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_PortalMembers.Click
        If Not Form_Open("frm_Search_PortalMembers") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Dim fSearchObj As New frm_Search_PortalMembers
            fSearchObj.MdiParent = Me
            fSearchObj.Show()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub mnu_Print_GMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Print_GMap.Click
        If Not Form_Open("frm_Print_GMap") Then

            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            Dim fQ As New frm_Print_GMap
            ' Unlike most entries, the map printing form opens as a modal dialog owned by this
            ' window, not as an MDI child.
            fQ.ShowDialog(Me)
            Me.Refresh()
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub mnu_Contents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Contents.Click
        ' Opens the help index; unlike F1 it works whether or not child forms are open.
        API.ShowHelp("index")
    End Sub

#End Region

End Class
