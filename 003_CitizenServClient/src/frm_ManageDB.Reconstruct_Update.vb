' Hosts the database-maintenance tab handlers of the management form: reconstruction, version
' upgrade, SQL connection test, F1 help and closing. Reconstruction and upgrade both go through
' Update_Scripts, which is called with a category tag, a query over the scripts table and a backup
' flag. The upgrade first confirms the login against Torlafen_User and compares Database_Ver with
' Update_MaxVer. Closing is blocked while a backup or restore thread runs, and the same version
' comparison can end the whole application.
Imports System.Threading
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports CitizenServ.DAL.Globals

Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form

#Region " Reconstruction "
    Private Sub ubt_Reconstr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Reconstr.Click
        ' Clears the previous run's message and progress so that only this run's outcome is shown.
        lbl_Reconst_Info.Text = ""
        ProgressBar2.Value = 0

        ' All six flags start False, so an unchecked category still reads False; the colouring
        ' below also tests the checkbox, so unchecked boxes stay black.
        Dim FK_Res As Boolean
        Dim IN_Res As Boolean
        Dim Co_Res As Boolean
        Dim Re_Res As Boolean
        Dim V_Res As Boolean
        Dim RV_Res As Boolean
        ' The categories run in a fixed order (FK, Ind, Cons, V, RV, Rep), each only when its box
        ' is checked. A False result or an exception in one category is recorded and the next
        ' category still runs.
        If chk_FK.Checked Then
            Try
                ' Selects this application's scripts whose category column is -1 and whose
                ' statement is neither empty nor Null. The backup checkbox is passed on only for
                ' FK, Ind and Rep; Cons, V and RV always pass False.
                If Update_Scripts("FK", "select * from scripts where S_FKs = -1 and S_App_ID = " & App_ID & " and S_Statement <> '' and S_Statement is not Null", IIf(chk_BackUp_ReCon.Checked, True, False)) = False Then
                    FK_Res = False
                Else
                    FK_Res = True
                End If
            Catch ex As Exception
                FK_Res = False
            End Try
        End If

        If chk_Ind.Checked Then
            Try
                If Update_Scripts("Ind", "select * from scripts where S_Indexes = -1 and S_App_ID = " & App_ID & " and S_Statement <> '' and S_Statement is not Null", IIf(chk_BackUp_ReCon.Checked, True, False)) = False Then
                    IN_Res = False
                Else
                    IN_Res = True
                End If
            Catch ex As Exception
                IN_Res = False
            End Try
        End If

        If chk_Cons.Checked Then
            Try
                If Update_Scripts("Cons", "select * from scripts where S_Cons = -1 and S_App_ID = " & App_ID & " and S_Statement <> '' and S_Statement is not Null", False) = False Then
                    Co_Res = False
                Else
                    Co_Res = True
                End If
            Catch ex As Exception
                Co_Res = False
            End Try
        End If

        If Chk_V.Checked Then
            Try
                If Update_Scripts("V", "select * from scripts where S_Views = -1 and S_App_ID = " & App_ID & " and S_Statement <> '' and S_Statement is not Null", False) = False Then
                    V_Res = False
                Else
                    V_Res = True
                End If
            Catch ex As Exception
                V_Res = False
            End Try
        End If

        If Chk_RV.Checked Then
            Try
                If Update_Scripts("RV", "select * from scripts where S_RefreshViews = -1 and S_App_ID = " & App_ID & " and S_Statement <> '' and S_Statement is not Null", False) = False Then
                    RV_Res = False
                Else
                    RV_Res = True
                End If
            Catch ex As Exception
                RV_Res = False
            End Try
        End If

        If Chk_Rep.Checked Then
            Try
                If Update_Scripts("Rep", "select * from scripts where S_Reports = -1 and S_App_ID = " & App_ID & " and S_Statement <> '' and S_Statement is not Null", IIf(chk_BackUp_ReCon.Checked, True, False)) = False Then
                    Re_Res = False
                Else
                    Re_Res = True
                End If
            Catch ex As Exception
                Re_Res = False
            End Try
        End If

        ' A checked category turns red when its run returned False or threw, and black otherwise.
        ' For example, with Ind checked and IN_Res False it turns red; with Ind unchecked it stays
        ' black whatever IN_Res holds.
        If FK_Res = False And chk_FK.Checked Then
            chk_FK.ForeColor = Color.Red
        Else
            chk_FK.ForeColor = Color.Black
        End If

        If IN_Res = False And chk_Ind.Checked Then
            chk_Ind.ForeColor = Color.Red
        Else
            chk_Ind.ForeColor = Color.Black
        End If
        If Co_Res = False And chk_Cons.Checked Then
            chk_Cons.ForeColor = Color.Red
        Else
            chk_Cons.ForeColor = Color.Black
        End If

        If V_Res = False And Chk_V.Checked Then
            Chk_V.ForeColor = Color.Red
        Else
            Chk_V.ForeColor = Color.Black
        End If

        If RV_Res = False And Chk_RV.Checked Then
            Chk_RV.ForeColor = Color.Red
        Else
            Chk_RV.ForeColor = Color.Black
        End If

        If Re_Res = False And Chk_Rep.Checked Then
            Chk_Rep.ForeColor = Color.Red
        Else
            Chk_Rep.ForeColor = Color.Black
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Confirms the login against Torlafen_User, then runs the upgrade only while Database_Ver is below
    ''' Update_MaxVer.
    ''' </summary>
    Private Sub ubt_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Update.Click
        ' The login is tried with the encrypted password first, then with the text exactly as
        ' typed.
        Dim tblForms As New DataSet
        Dim Enc_Pass As String = ""
        Dim User As String = ""

        'dws metatroph apo clear password se encrypted
        User = txt_User_Update.Text
        Enc_Pass = CitizenServ.DAL.Globals.EncryptText(txt_Passwd_Update.Text)

        Dim UserOk As Boolean
        tblForms = CitizenServ.DAL.Globals.GetDataSet("select * from Torlafen_User where UserName = '" & Replace(User, "'", "''") & "' and UserPass = '" & Replace(Enc_Pass, "'", "''") & "'")

        If tblForms.Tables.Count > 0 Then
            If tblForms.Tables(0).Rows.Count > 0 Then
                UserOk = True
                CitizenServ.DAL.Globals.User_ID = tblForms.Tables(0).Rows(0).Item("UserID")
            Else

                ' The encrypted query returned a table but no rows, so the typed text is tried
                ' next. A match here sets UserOk but leaves User_ID unchanged.
                tblForms = New DataSet
                tblForms = CitizenServ.DAL.Globals.GetDataSet("select * from Torlafen_User where UserName = '" & Replace(User, "'", "''") & "' and UserPass = '" & Replace(txt_Passwd_Update.Text, "'", "''") & "'")
                If tblForms.Tables.Count > 0 Then
                    If tblForms.Tables(0).Rows.Count > 0 Then
                        'an einai palio kanali mhn enimerwseis kati
                        UserOk = True
                    Else
                        UserOk = False
                    End If
                Else
                    UserOk = False
                End If
            End If
        Else
            ' No table came back at all. The typed-text retry here does set User_ID on a match,
            ' unlike the branch above.
            tblForms = New DataSet
            tblForms = CitizenServ.DAL.Globals.GetDataSet("select * from Torlafen_User where UserName = '" & Replace(User, "'", "''") & "' and UserPass = '" & Replace(txt_Passwd_Update.Text, "'", "''") & "'")
            If tblForms.Tables.Count > 0 Then
                If tblForms.Tables(0).Rows.Count > 0 Then
                    CitizenServ.DAL.Globals.User_ID = tblForms.Tables(0).Rows(0).Item("UserID")
                    UserOk = True
                Else
                    UserOk = False
                End If
            Else
                UserOk = False
            End If
        End If

        If UserOk = False Then
            MessageBox.Show("Αδύνατη επιβεβαίωση χρήστη", "Εκτέλεση...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Only a database version below Update_MaxVer goes on to the upgrade. Equal or higher
        ' versions leave without any message.
        If CitizenServ.DAL.Globals.Database_Ver = CitizenServ.DAL.Globals.Update_MaxVer Then
            Exit Sub
        ElseIf CitizenServ.DAL.Globals.Database_Ver > CitizenServ.DAL.Globals.Update_MaxVer Then
            Exit Sub
        Else


            Me.Cursor = Cursors.WaitCursor


            ' Empty tag and query are passed here, unlike the reconstruction calls. Only the
            ' backup flag comes from this tab.
            If Update_Scripts("", "", IIf(chk_BackUp_Update.Checked, True, False)) = True Then
                Me.Cursor = Cursors.Default

                Lbl_Info.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
                Lbl_Info.ForeColor = Color.Black
                Lbl_Info.Text = "Η αναβάθμιση ολοκληρώθηκε με επιτυχία"
                Label7.Text = ""

                ' Disabling the button prevents a second run in the same session once the upgrade
                ' has succeeded.
                ubt_Update.Enabled = False

                CitizenServ.DAL.Globals.AuditLog("Database Update", _
                                                 Nothing, "U_D", _
                                                 ds.Tables(0).Rows(0).Item(0) & " - " & CitizenServ.DAL.Globals.Database_Ver)

            Else
                Me.Cursor = Cursors.Default

                Lbl_Info.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Italic)
                Lbl_Info.ForeColor = Color.Red
                ' The failure text includes Curr_S_ID and j + 1, read from form-level state as it
                ' stands after Update_Scripts returns.
                Lbl_Info.Text = "Η αναβάθμιση απέτυχε. (Error #" & Curr_S_ID & " - " & j + 1 & ")"
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub ubt_Check_SQLConn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Check_SQLConn.Click
        Dim ConnString As String = ""
        ' The test is refused only when both server and database are empty; a server with no
        ' database still goes ahead.
        If (txt_Database.Text = "" And txt_SQLServer.Text = "") Then
            lbl_Status_SQL.Text = "Αδύνατη δημιουργία σύνδεσης."
        Else
            ConnString = "Persist Security Info=False;"
            ' Integrated security is chosen only when both user name and password are empty. With
            ' server S1 and database D1 this gives "Persist Security Info=False;Integrated
            ' Security=SSPI;Server=S1;Database=D1". If only one of the two is filled, SQL
            ' authentication is used with the other one empty.
            If (txt_UserName.Text = "" And txt_Passwd.Text = "") Then
                ConnString = ConnString & "Integrated Security=SSPI;"
                ConnString = ConnString & "Server=" & txt_SQLServer.Text & ";" & _
                             "Database=" & txt_Database.Text
            Else
                ConnString = ConnString & "Server=" & txt_SQLServer.Text & ";" & _
                             "Database=" & txt_Database.Text & ";"
                ConnString = ConnString & "User ID=" & txt_UserName.Text & ";" & _
                             "Password=" & txt_Passwd.Text
            End If

            Check_SQL_Conn(ConnString)
        End If
    End Sub
    Private Sub TabControl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TabControl1.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The help topic is chosen by the selected tab's visible caption, so renaming a tab
            ' leaves F1 silent there.
            Select Case TabControl1.SelectedTab.Text
                Case "Επανακαθορισμός"
                    API.ShowHelp("Define_Database")
                Case "Αναβάθμιση"
                    API.ShowHelp("update_database")
                Case "Ανακατασκευή"
                    API.ShowHelp("reconstruct_database")
            End Select
        End If
    End Sub
    Private Sub UiButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton2.Click
        Me.Close()
    End Sub
    Private Sub UiButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton1.Click
        Me.Close()
    End Sub
    Private Sub UiButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton3.Click
        Me.Close()
    End Sub
    Private Sub ubt_Update_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Update_Report.Click
        ' Shown modally, so the form is refreshed only after the report dialog closes.
        Dim r As New frm_Update_Report
        r.ShowDialog()
        Me.Refresh()
    End Sub
    Private Sub frm_ManageDB_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not BackUp_DB_Thread Is Nothing Then
            ' Only the exact Running state blocks closing. A thread in another state, such as
            ' WaitSleepJoin, does not stop the form from closing.
            If BackUp_DB_Thread.ThreadState = ThreadState.Running Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        If Not Restore_DB_Thread Is Nothing Then
            If Restore_DB_Thread.ThreadState = ThreadState.Running Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        'save correct path
        Try
            ' Any failure while saving the backup/restore folder is swallowed so that it never
            ' prevents closing.
            SetDefaultValue(App_ID, "Def_BackRestore_Folder", txt_SaveTo_Path.Text)
        Catch ex As Exception

        End Try


        ' While the database is still below Update_MaxVer, OK ends the whole application and
        ' Cancel keeps the form open.
        If Database_Ver < Update_MaxVer Then
            Dim Dr As DialogResult = MessageBox.Show("Η ενημέρωση της Βάσης Δεδομένων δεν ολοκληρώθηκε." & vbCrLf & _
                                                     "Η εφαρμογή θα τερματιστεί.", _
                                                     "Τερματισμός Εφαρμογής...", _
                                                     MessageBoxButtons.OKCancel, _
                                                     MessageBoxIcon.Exclamation)
            If Dr = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            Else
                Application.Exit()
            End If
        End If

        ' A form whose DialogResult is Retry is kept open by cancelling the close.
        If Me.DialogResult = Windows.Forms.DialogResult.Retry Then
            e.Cancel = True
        End If
    End Sub
End Class
