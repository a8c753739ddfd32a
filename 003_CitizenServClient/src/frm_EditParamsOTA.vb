Imports CitizenServ.DAL
Imports CitizenServ.Objects

Public Class frm_EditParamsOTA
    ''' <summary>
    ''' Receives the Ota_Params record read in the Load handler, replacing the empty instance
    ''' created here.
    ''' </summary>
    Dim OLD_o As New Ota_Params
    ''' <summary>
    ''' One ToolTip instance shared by the form; ubt_FilePath_Click clears it before each new tip,
    ''' so only the latest folder path is shown.
    ''' </summary>
    Dim Tp As New ToolTip

    Public Sub New()
        InitializeComponent()
        ' A form that would open maximized is switched to normal size and centred on its parent;
        ' Load repeats the same check.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form without saving anything; F1 opens the same "Config_App" help topic as
    ''' ubt_Help.
    ''' </summary>
    Private Sub frm_EditParamsOTA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("Config_App")
        End If
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Saves all three tabs in order: OTA identity, then email server settings, then the
    ''' notification flags. It returns early, writing nothing, when no OTA is selected in the
    ''' selector control.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim o As New Ota_Params
        If TorlafenSelectOtaDD1.OtaID Is Nothing Then
            MessageBox.Show("Πρέπει να δώσετε τιμή στο πεδίο 'ΟΤΑ'.")
            TorlafenSelectOtaDD1.Focus()
            Exit Sub
        End If
        o.Ota_DD_ID = TorlafenSelectOtaDD1.DDID
        o.Ota_ID = TorlafenSelectOtaDD1.OtaID
        o.Ota_IsDImos = Me.chkB_IsDimos.Checked
        o.Ota_Name = Me.txt_Onomastiki.Text
        o.Ota_Name_Gen = Me.txt_Geniki.Text
        o.Ota_Nomarxia = Me.txt_Nomarxia.Text
        o.Ota_Perifereia = Me.txt_Perifereia.Text
        o.Ota_Text = Me.txt_OTAPerigr.Text

        ' This call sits outside the Try, so an exception here is not caught by this handler and
        ' none of the later steps run.
        Provide_Data.UpdateSqlOta_Params(o)
        Try
            ' Single quotes in each text box are doubled, so O'Neil becomes O''Neil inside the SQL
            ' literal. The statement has no WHERE clause, so it writes these values to every row
            ' of Torlafen_Ota_Params.
            Dim Sql As String = "update Torlafen_Ota_Params set Email_Server='" & Replace(Me.txt_Smtp.Text, "'", "''") & "', Email_UserName='" & Replace(Me.txt_UserName.Text, "'", "''") & "', " & _
                                "Email_Passwd='" & Replace(Me.txt_Passwd.Text, "'", "''") & "', " & _
                                "Email_ServerOS_Linux=" & IIf(Me.chk_Linux.Checked = True, 1, 0)
            Globals.GetDataSet(Sql)
            ' The Globals fields are set only after the database write returns, so if GetDataSet
            ' throws, the running session keeps its old email settings.
            Globals.Email_Passwd = Me.txt_Passwd.Text
            Globals.Email_Server = Me.txt_Smtp.Text
            Globals.Email_UserName = Me.txt_UserName.Text
            Globals.Email_ServerOS_Linux = Me.chk_Linux.Checked

            ' Each flag is stored as 1 or 0 under App_ID and a fixed key. The Load handler reads
            ' the values back with the same keys, so a key renamed in one place must also be
            ' renamed in the other.
            DAL.Globals.SetDefaultValue(Globals.App_ID, "Get_MailUser", IIf(chk_Get_MailUser.Checked, 1, 0))
            DAL.Globals.SetDefaultValue(Globals.App_ID, "Get_SMSUser", IIf(chk_Get_SMSUser.Checked, 1, 0))
            DAL.Globals.SetDefaultValue(Globals.App_ID, "Get_MailResp", IIf(chk_Get_MailResp.Checked, 1, 0))
            DAL.Globals.SetDefaultValue(Globals.App_ID, "Compl_MailUser", IIf(chk_Compl_MailUser.Checked, 1, 0))
            DAL.Globals.SetDefaultValue(Globals.App_ID, "Compl_SMSUser", IIf(chk_Compl_SMSUser.Checked, 1, 0))
            DAL.Globals.SetDefaultValue(Globals.App_ID, "Decline_MailUser", IIf(chk_Decline_MailUser.Checked, 1, 0))
            DAL.Globals.SetDefaultValue(Globals.App_ID, "Mail_ChangeResp", IIf(chk_Mail_ChangeResp.Checked, 1, 0))
            DAL.Globals.SetDefaultValue(Globals.App_ID, "MailDimou", Me.txt_MailDimou.Text)

            ' The form confirms and closes only when every write succeeded. On an exception it
            ' stays open and shows the message, and the writes already made are kept.
            MessageBox.Show("Τα στοιχεία αποθηκεύτηκαν.", "Αποθήκευση...")
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub frm_EditParamsOTA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim s As New Ota_Params

        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
        ' Clearing and re-adding the pages fixes the tab set to these three pages, in this order.
        Me.TabControl1.TabPages.Clear()
        Me.TabControl1.TabPages.Add(TabPage1)
        Me.TabControl1.TabPages.Add(TabPage2)
        Me.TabControl1.TabPages.Add(TabPage3)

        s = Load_Data.LoadAll_OTA_Params()
        ' Nothing returned means no OTA parameters are stored yet. The form defaults to a
        ' municipality and exits, so the email fields and flags keep their designer values.
        If s Is Nothing Then
            Me.chkB_IsDimos.Checked = True
            Me.txt_OTAPerigr.Text = "ΔΗΜΟΣ"
            Exit Sub
        End If

        Me.txt_Onomastiki.Text = s.Ota_Name
        Me.txt_Geniki.Text = s.Ota_Name_Gen
        Me.txt_Nomarxia.Text = s.Ota_Nomarxia
        Me.txt_Perifereia.Text = s.Ota_Perifereia
        Me.txt_OTAPerigr.Text = s.Ota_Text

        ' Filling both the IDs and the display names lets Button1's OtaID check pass without the
        ' user choosing the OTA again.
        Me.TorlafenSelectOtaDD1.OtaName = s.OtaDescr
        Me.TorlafenSelectOtaDD1.OtaID = s.Ota_ID
        Me.TorlafenSelectOtaDD1.DDName = s.OtaDDDescr
        Me.TorlafenSelectOtaDD1.DDID = s.Ota_DD_ID
        Me.chkB_IsDimos.Checked = s.Ota_IsDImos

        Me.OLD_o = s

        Me.txt_Passwd.Text = Email_Passwd
        Me.txt_Smtp.Text = Email_Server
        Me.txt_UserName.Text = Email_UserName
        Me.chk_Linux.Checked = Email_ServerOS_Linux

        ' The hint matches ubt_Test_Click, which switches to Outlook when the SMTP box is empty.
        Me.Lbl_Info.Text = "Με κενά πεδία, η αποστολή E-Mail γίνεται μέσω Microsoft Outlook"

        Try
            Dim _DefValueCollection As DefaultValueCollection

            ' Each key is looked up on its own, and a value is used only when exactly one row
            ' matches. Zero or several matches leave the box unchecked, so saving afterwards
            ' writes 0 for that key. A stored 1 written by Button1 converts to a checked box.
            _DefValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "Get_MailUser", "", -1)
            If _DefValueCollection.Count = 1 Then
                chk_Get_MailUser.Checked = _DefValueCollection(0).DefValue
            Else
                Me.chk_Get_MailUser.Checked = False
            End If

            _DefValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "Get_SMSUser", "", -1)
            If _DefValueCollection.Count = 1 Then
                chk_Get_SMSUser.Checked = _DefValueCollection(0).DefValue
            Else
                Me.chk_Get_SMSUser.Checked = False
            End If

            _DefValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "Get_MailResp", "", -1)
            If _DefValueCollection.Count = 1 Then
                chk_Get_MailResp.Checked = _DefValueCollection(0).DefValue
            Else
                Me.chk_Get_MailResp.Checked = False
            End If

            _DefValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "Compl_MailUser", "", -1)
            If _DefValueCollection.Count = 1 Then
                chk_Compl_MailUser.Checked = _DefValueCollection(0).DefValue
            Else
                Me.chk_Compl_MailUser.Checked = False
            End If

            _DefValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "Compl_SMSUser", "", -1)
            If _DefValueCollection.Count = 1 Then
                chk_Compl_SMSUser.Checked = _DefValueCollection(0).DefValue
            Else
                Me.chk_Compl_SMSUser.Checked = False
            End If

            _DefValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "Decline_MailUser", "", -1)
            If _DefValueCollection.Count = 1 Then
                chk_Decline_MailUser.Checked = _DefValueCollection(0).DefValue
            Else
                Me.chk_Decline_MailUser.Checked = False
            End If

            _DefValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "Mail_ChangeResp", "", -1)
            If _DefValueCollection.Count = 1 Then
                chk_Mail_ChangeResp.Checked = _DefValueCollection(0).DefValue
            Else
                Me.chk_Mail_ChangeResp.Checked = False
            End If

            ' When MailDimou has no single stored value, the text box keeps whatever text it
            ' already had.
            _DefValueCollection = Load_Data.LoadAllDefaultValueFromDb("", Globals.App_ID, "MailDimou", "", -1)
            If _DefValueCollection.Count = 1 Then
                txt_MailDimou.Text = _DefValueCollection(0).DefValue
            Else
                txt_MailDimou.Text = txt_MailDimou.Text
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Saving is disabled after a read failure, because the flags may not reflect stored
            ' values and saving would overwrite them with 0.
            Me.Button1.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Sends a fixed test message using the settings currently typed in, even before they are
    ''' saved. An empty SMTP box routes it through Outlook. The body carries DAL.Globals.Dimos and
    ''' the machine name, and the result replaces the hint in Lbl_Info.
    ''' </summary>
    Private Sub ubt_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Test.Click
        Dim Sm As New SendMail

        If Me.txt_Smtp.Text = "" Then
            Sm.Outlook_Mail = True
        Else
            Sm.Outlook_Mail = False
        End If
        Sm.From = "citizenserv.test@sender.example"
        Sm.SendTo = "support@vendor.example"
        Sm.Subject = "CitizenServ E-Mail Test"
        Sm.Body = "Χρήση Εφαρμογής: " & DAL.Globals.Dimos & ControlChars.NewLine & "Όνομα Υπολογιστή: " & SystemInformation.ComputerName
        Try
            Sm.MailMessage()
            Me.Lbl_Info.Text = "Επιτυχής αποστολή..."
        Catch ex As Exception
            Me.Lbl_Info.Text = "Αδύνατη αποστολή..."
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Only a confirmed dialog changes the path. The tooltip repeats the full path, which may be
    ''' wider than the text box.
    ''' </summary>
    Private Sub ubt_FilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_FilePath.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Me.txt_FilePath_Default.Text = FolderBrowserDialog1.SelectedPath

            Me.Tp.RemoveAll()
            Me.Tp.SetToolTip(Me.txt_FilePath_Default, Me.txt_FilePath_Default.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens the same help topic as F1 in the KeyDown handler.
    ''' </summary>
    Private Sub ubt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Help.Click
        API.ShowHelp("Config_App")
    End Sub
End Class
