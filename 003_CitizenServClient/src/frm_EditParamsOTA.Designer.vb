<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditParamsOTA
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TorlafenSelectOtaDD1 As CitizenServ.Client.TorlafenSelectOtaDD
    Friend WithEvents txt_Perifereia As System.Windows.Forms.TextBox
    Friend WithEvents txt_Nomarxia As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkB_IsDimos As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Geniki As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Onomastiki As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_OTAPerigr As System.Windows.Forms.TextBox
    Friend WithEvents ubt_Test As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_Smtp As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents txt_Passwd As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Info As System.Windows.Forms.Label
    Friend WithEvents chk_Linux As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ubt_FilePath As Janus.Windows.EditControls.UIButton
    Friend WithEvents txt_FilePath_Default As System.Windows.Forms.TextBox
    Friend WithEvents chk_File_Save As System.Windows.Forms.RadioButton
    Friend WithEvents chk_FilePath_Save As System.Windows.Forms.RadioButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chk_Get_SMSUser As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chk_Get_MailResp As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chk_Get_MailUser As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chk_Compl_SMSUser As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chk_Compl_MailUser As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chk_Decline_MailUser As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox5 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chk_Mail_ChangeResp As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_MailDimou As System.Windows.Forms.TextBox
    Friend WithEvents ubt_Help As Janus.Windows.EditControls.UIButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EditParamsOTA))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TorlafenSelectOtaDD1 = New CitizenServ.Client.TorlafenSelectOtaDD
        Me.txt_Perifereia = New System.Windows.Forms.TextBox
        Me.txt_Nomarxia = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkB_IsDimos = New System.Windows.Forms.CheckBox
        Me.txt_Geniki = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_Onomastiki = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_OTAPerigr = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_MailDimou = New System.Windows.Forms.TextBox
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox
        Me.chk_Mail_ChangeResp = New Janus.Windows.EditControls.UICheckBox
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox
        Me.chk_Decline_MailUser = New Janus.Windows.EditControls.UICheckBox
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.chk_Compl_SMSUser = New Janus.Windows.EditControls.UICheckBox
        Me.chk_Compl_MailUser = New Janus.Windows.EditControls.UICheckBox
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.chk_Get_SMSUser = New Janus.Windows.EditControls.UICheckBox
        Me.chk_Get_MailResp = New Janus.Windows.EditControls.UICheckBox
        Me.chk_Get_MailUser = New Janus.Windows.EditControls.UICheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ubt_FilePath = New Janus.Windows.EditControls.UIButton
        Me.txt_FilePath_Default = New System.Windows.Forms.TextBox
        Me.chk_File_Save = New System.Windows.Forms.RadioButton
        Me.chk_FilePath_Save = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.chk_Linux = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_Smtp = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_UserName = New System.Windows.Forms.TextBox
        Me.txt_Passwd = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ubt_Test = New Janus.Windows.EditControls.UIButton
        Me.Lbl_Info = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ubt_Help = New Janus.Windows.EditControls.UIButton
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button1.Location = New System.Drawing.Point(8, 217)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Αποθήκευση"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button2.Location = New System.Drawing.Point(542, 217)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 24)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Ακύρωση"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(622, 203)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TorlafenSelectOtaDD1)
        Me.TabPage1.Controls.Add(Me.txt_Perifereia)
        Me.TabPage1.Controls.Add(Me.txt_Nomarxia)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.chkB_IsDimos)
        Me.TabPage1.Controls.Add(Me.txt_Geniki)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txt_Onomastiki)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txt_OTAPerigr)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(614, 177)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ΟΤΑ"
        '
        'TorlafenSelectOtaDD1
        '
        Me.TorlafenSelectOtaDD1.DDID = Nothing
        Me.TorlafenSelectOtaDD1.DDName = ""
        Me.TorlafenSelectOtaDD1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TorlafenSelectOtaDD1.Location = New System.Drawing.Point(423, 83)
        Me.TorlafenSelectOtaDD1.Name = "TorlafenSelectOtaDD1"
        Me.TorlafenSelectOtaDD1.NomosDescr = ""
        Me.TorlafenSelectOtaDD1.OtaID = Nothing
        Me.TorlafenSelectOtaDD1.OtaName = ""
        Me.TorlafenSelectOtaDD1.ReadOnly = False
        Me.TorlafenSelectOtaDD1.Size = New System.Drawing.Size(182, 44)
        Me.TorlafenSelectOtaDD1.TabIndex = 40
        '
        'txt_Perifereia
        '
        Me.txt_Perifereia.Location = New System.Drawing.Point(87, 108)
        Me.txt_Perifereia.Name = "txt_Perifereia"
        Me.txt_Perifereia.Size = New System.Drawing.Size(207, 20)
        Me.txt_Perifereia.TabIndex = 31
        '
        'txt_Nomarxia
        '
        Me.txt_Nomarxia.Location = New System.Drawing.Point(87, 86)
        Me.txt_Nomarxia.Name = "txt_Nomarxia"
        Me.txt_Nomarxia.Size = New System.Drawing.Size(207, 20)
        Me.txt_Nomarxia.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(15, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 16)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Περιφέρεια"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 20)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Β' Βαθμός Τ.Α."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(385, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Τ.Δ."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(385, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "ΟΤΑ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(22, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Περιγραφή"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(33, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 23)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Τύπος"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkB_IsDimos
        '
        Me.chkB_IsDimos.Location = New System.Drawing.Point(87, 21)
        Me.chkB_IsDimos.Name = "chkB_IsDimos"
        Me.chkB_IsDimos.Size = New System.Drawing.Size(72, 24)
        Me.chkB_IsDimos.TabIndex = 26
        Me.chkB_IsDimos.Text = "Δήμος"
        '
        'txt_Geniki
        '
        Me.txt_Geniki.Location = New System.Drawing.Point(423, 45)
        Me.txt_Geniki.Name = "txt_Geniki"
        Me.txt_Geniki.Size = New System.Drawing.Size(182, 20)
        Me.txt_Geniki.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(289, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 23)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Ονομασία (Ονομαστική)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Onomastiki
        '
        Me.txt_Onomastiki.Location = New System.Drawing.Point(423, 21)
        Me.txt_Onomastiki.Name = "txt_Onomastiki"
        Me.txt_Onomastiki.Size = New System.Drawing.Size(182, 20)
        Me.txt_Onomastiki.TabIndex = 28
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(313, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 23)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Ονομασία (Γενική)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_OTAPerigr
        '
        Me.txt_OTAPerigr.Location = New System.Drawing.Point(87, 45)
        Me.txt_OTAPerigr.Name = "txt_OTAPerigr"
        Me.txt_OTAPerigr.Size = New System.Drawing.Size(179, 20)
        Me.txt_OTAPerigr.TabIndex = 27
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.UiGroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(614, 177)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Εφαρμογής"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.Label13)
        Me.UiGroupBox1.Controls.Add(Me.txt_MailDimou)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox5)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox4)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(597, 163)
        Me.UiGroupBox1.TabIndex = 3
        Me.UiGroupBox1.Text = "Ενημέρωση Χρήστη - Υπεύθυνου"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(42, 139)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Email Δήμου"
        '
        'txt_MailDimou
        '
        Me.txt_MailDimou.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_MailDimou.Location = New System.Drawing.Point(114, 136)
        Me.txt_MailDimou.Name = "txt_MailDimou"
        Me.txt_MailDimou.Size = New System.Drawing.Size(266, 20)
        Me.txt_MailDimou.TabIndex = 2
        Me.txt_MailDimou.Text = "info@municipality.example"
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.Controls.Add(Me.chk_Mail_ChangeResp)
        Me.UiGroupBox5.Location = New System.Drawing.Point(407, 78)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(147, 49)
        Me.UiGroupBox5.TabIndex = 1
        Me.UiGroupBox5.Text = "Αλλαγή Υπεύθυνου"
        '
        'chk_Mail_ChangeResp
        '
        Me.chk_Mail_ChangeResp.Location = New System.Drawing.Point(14, 20)
        Me.chk_Mail_ChangeResp.Name = "chk_Mail_ChangeResp"
        Me.chk_Mail_ChangeResp.Size = New System.Drawing.Size(126, 19)
        Me.chk_Mail_ChangeResp.TabIndex = 0
        Me.chk_Mail_ChangeResp.Text = "Email σε Υπεύθυνο"
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Controls.Add(Me.chk_Decline_MailUser)
        Me.UiGroupBox4.Location = New System.Drawing.Point(407, 21)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(147, 49)
        Me.UiGroupBox4.TabIndex = 0
        Me.UiGroupBox4.Text = "Απόρριψη"
        '
        'chk_Decline_MailUser
        '
        Me.chk_Decline_MailUser.Location = New System.Drawing.Point(14, 20)
        Me.chk_Decline_MailUser.Name = "chk_Decline_MailUser"
        Me.chk_Decline_MailUser.Size = New System.Drawing.Size(115, 19)
        Me.chk_Decline_MailUser.TabIndex = 0
        Me.chk_Decline_MailUser.Text = "Email σε Χρήστη"
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.chk_Compl_SMSUser)
        Me.UiGroupBox3.Controls.Add(Me.chk_Compl_MailUser)
        Me.UiGroupBox3.Location = New System.Drawing.Point(226, 20)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(154, 107)
        Me.UiGroupBox3.TabIndex = 0
        Me.UiGroupBox3.Text = "Ολοκλήρωση"
        '
        'chk_Compl_SMSUser
        '
        Me.chk_Compl_SMSUser.Enabled = False
        Me.chk_Compl_SMSUser.Location = New System.Drawing.Point(14, 45)
        Me.chk_Compl_SMSUser.Name = "chk_Compl_SMSUser"
        Me.chk_Compl_SMSUser.Size = New System.Drawing.Size(129, 19)
        Me.chk_Compl_SMSUser.TabIndex = 0
        Me.chk_Compl_SMSUser.Text = "SMS σε Χρήστη"
        '
        'chk_Compl_MailUser
        '
        Me.chk_Compl_MailUser.Location = New System.Drawing.Point(14, 21)
        Me.chk_Compl_MailUser.Name = "chk_Compl_MailUser"
        Me.chk_Compl_MailUser.Size = New System.Drawing.Size(129, 19)
        Me.chk_Compl_MailUser.TabIndex = 0
        Me.chk_Compl_MailUser.Text = "Email σε Χρήστη"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.chk_Get_SMSUser)
        Me.UiGroupBox2.Controls.Add(Me.chk_Get_MailResp)
        Me.UiGroupBox2.Controls.Add(Me.chk_Get_MailUser)
        Me.UiGroupBox2.Location = New System.Drawing.Point(45, 20)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(154, 107)
        Me.UiGroupBox2.TabIndex = 0
        Me.UiGroupBox2.Text = "Παραλαβή"
        '
        'chk_Get_SMSUser
        '
        Me.chk_Get_SMSUser.Enabled = False
        Me.chk_Get_SMSUser.Location = New System.Drawing.Point(14, 45)
        Me.chk_Get_SMSUser.Name = "chk_Get_SMSUser"
        Me.chk_Get_SMSUser.Size = New System.Drawing.Size(129, 19)
        Me.chk_Get_SMSUser.TabIndex = 0
        Me.chk_Get_SMSUser.Text = "SMS σε Χρήστη"
        '
        'chk_Get_MailResp
        '
        Me.chk_Get_MailResp.Location = New System.Drawing.Point(14, 78)
        Me.chk_Get_MailResp.Name = "chk_Get_MailResp"
        Me.chk_Get_MailResp.Size = New System.Drawing.Size(129, 19)
        Me.chk_Get_MailResp.TabIndex = 0
        Me.chk_Get_MailResp.Text = "Email σε Υπεύθυνο"
        '
        'chk_Get_MailUser
        '
        Me.chk_Get_MailUser.Location = New System.Drawing.Point(14, 21)
        Me.chk_Get_MailUser.Name = "chk_Get_MailUser"
        Me.chk_Get_MailUser.Size = New System.Drawing.Size(129, 19)
        Me.chk_Get_MailUser.TabIndex = 0
        Me.chk_Get_MailUser.Text = "Email σε Χρήστη"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.ubt_FilePath)
        Me.GroupBox2.Controls.Add(Me.txt_FilePath_Default)
        Me.GroupBox2.Controls.Add(Me.chk_File_Save)
        Me.GroupBox2.Controls.Add(Me.chk_FilePath_Save)
        Me.GroupBox2.Location = New System.Drawing.Point(71, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(540, 72)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ηλεκτρονικά Αρχεία"
        Me.GroupBox2.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(260, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(192, 20)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Προεπιλεγμένος Κατάλογος"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ubt_FilePath
        '
        Me.ubt_FilePath.Location = New System.Drawing.Point(472, 44)
        Me.ubt_FilePath.Name = "ubt_FilePath"
        Me.ubt_FilePath.Size = New System.Drawing.Size(32, 20)
        Me.ubt_FilePath.TabIndex = 2
        Me.ubt_FilePath.Text = "..."
        Me.ubt_FilePath.ToolTipText = "Προεπιλεγμένη Διαδρομή Αρχείου"
        '
        'txt_FilePath_Default
        '
        Me.txt_FilePath_Default.Location = New System.Drawing.Point(260, 44)
        Me.txt_FilePath_Default.Name = "txt_FilePath_Default"
        Me.txt_FilePath_Default.Size = New System.Drawing.Size(208, 20)
        Me.txt_FilePath_Default.TabIndex = 1
        '
        'chk_File_Save
        '
        Me.chk_File_Save.Checked = True
        Me.chk_File_Save.Location = New System.Drawing.Point(12, 20)
        Me.chk_File_Save.Name = "chk_File_Save"
        Me.chk_File_Save.Size = New System.Drawing.Size(164, 24)
        Me.chk_File_Save.TabIndex = 0
        Me.chk_File_Save.TabStop = True
        Me.chk_File_Save.Text = "Αποθήκευση Αρχείου σε ΒΔ"
        '
        'chk_FilePath_Save
        '
        Me.chk_FilePath_Save.Location = New System.Drawing.Point(12, 44)
        Me.chk_FilePath_Save.Name = "chk_FilePath_Save"
        Me.chk_FilePath_Save.Size = New System.Drawing.Size(228, 24)
        Me.chk_FilePath_Save.TabIndex = 0
        Me.chk_FilePath_Save.Text = "Αποθήκευση Διαδρομής Αρχείου σε ΒΔ"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.chk_Linux)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.txt_Smtp)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.txt_UserName)
        Me.TabPage3.Controls.Add(Me.txt_Passwd)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.ubt_Test)
        Me.TabPage3.Controls.Add(Me.Lbl_Info)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(614, 177)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "E-Mail Server"
        '
        'chk_Linux
        '
        Me.chk_Linux.Location = New System.Drawing.Point(352, 28)
        Me.chk_Linux.Name = "chk_Linux"
        Me.chk_Linux.Size = New System.Drawing.Size(204, 24)
        Me.chk_Linux.TabIndex = 17
        Me.chk_Linux.Text = "Linux Λειτουργικό Διακoμιστή"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(28, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 16)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Διακομιστής SMTP"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Smtp
        '
        Me.txt_Smtp.Location = New System.Drawing.Point(140, 28)
        Me.txt_Smtp.Name = "txt_Smtp"
        Me.txt_Smtp.Size = New System.Drawing.Size(192, 20)
        Me.txt_Smtp.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(48, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 16)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Όνομα Χρήστη"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserName
        '
        Me.txt_UserName.Location = New System.Drawing.Point(140, 60)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(192, 20)
        Me.txt_UserName.TabIndex = 18
        '
        'txt_Passwd
        '
        Me.txt_Passwd.Location = New System.Drawing.Point(440, 60)
        Me.txt_Passwd.Name = "txt_Passwd"
        Me.txt_Passwd.PasswordChar = "*"c
        Me.txt_Passwd.Size = New System.Drawing.Size(135, 20)
        Me.txt_Passwd.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(340, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Κωδικός Χρήστη"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ubt_Test
        '
        Me.ubt_Test.BackColor = System.Drawing.Color.Gainsboro
        Me.ubt_Test.Location = New System.Drawing.Point(383, 107)
        Me.ubt_Test.Name = "ubt_Test"
        Me.ubt_Test.Size = New System.Drawing.Size(192, 24)
        Me.ubt_Test.TabIndex = 23
        Me.ubt_Test.Text = "Αποστολή Δοκιμαστικού E-Mail"
        '
        'Lbl_Info
        '
        Me.Lbl_Info.BackColor = System.Drawing.Color.Silver
        Me.Lbl_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Info.Location = New System.Drawing.Point(35, 107)
        Me.Lbl_Info.Name = "Lbl_Info"
        Me.Lbl_Info.Size = New System.Drawing.Size(344, 24)
        Me.Lbl_Info.TabIndex = 20
        Me.Lbl_Info.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ubt_Help
        '
        Me.ubt_Help.Icon = CType(resources.GetObject("ubt_Help.Icon"), System.Drawing.Icon)
        Me.ubt_Help.Location = New System.Drawing.Point(605, 2)
        Me.ubt_Help.Name = "ubt_Help"
        Me.ubt_Help.Size = New System.Drawing.Size(23, 23)
        Me.ubt_Help.TabIndex = 11
        Me.ubt_Help.ToolTipText = "Βοήθεια"
        '
        'frm_EditParamsOTA
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(636, 249)
        Me.Controls.Add(Me.ubt_Help)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditParamsOTA"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Παράμετροι"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
