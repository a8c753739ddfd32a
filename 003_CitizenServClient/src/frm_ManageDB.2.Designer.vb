Partial Class frm_ManageDB
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ManageDB))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.UiButton2 = New Janus.Windows.EditControls.UIButton
        Me.lbl_Status_SQL = New System.Windows.Forms.Label
        Me.ubt_Check_SQLConn = New Janus.Windows.EditControls.UIButton
        Me.ubt_SQL_Save = New Janus.Windows.EditControls.UIButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_Passwd = New System.Windows.Forms.TextBox
        Me.txt_UserName = New System.Windows.Forms.TextBox
        Me.txt_Database = New System.Windows.Forms.TextBox
        Me.txt_SQLServer = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.chk_BackUp_Update = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ubt_Update_Report = New Janus.Windows.EditControls.UIButton
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton
        Me.ubt_Update = New Janus.Windows.EditControls.UIButton
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lbl_Curr_Ver = New System.Windows.Forms.Label
        Me.lbl_Updates_No = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Lbl_Info = New System.Windows.Forms.Label
        Me.Lbl_Comp = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt_User_Update = New System.Windows.Forms.TextBox
        Me.txt_Passwd_Update = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.UiButton3 = New Janus.Windows.EditControls.UIButton
        Me.ubt_Reconstr = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.chk_BackUp_ReCon = New System.Windows.Forms.CheckBox
        Me.lbl_App_Base = New System.Windows.Forms.Label
        Me.grpbox_chk = New Janus.Windows.EditControls.UIGroupBox
        Me.chk_FK = New System.Windows.Forms.CheckBox
        Me.chk_Ind = New System.Windows.Forms.CheckBox
        Me.chk_Cons = New System.Windows.Forms.CheckBox
        Me.Chk_V = New System.Windows.Forms.CheckBox
        Me.Chk_RV = New System.Windows.Forms.CheckBox
        Me.Chk_Rep = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.lbl_MDB_Base = New System.Windows.Forms.Label
        Me.lbl_Reconst_Info = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.ubt_Exec_Close = New Janus.Windows.EditControls.UIButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.PictureBox_Exec_Restore = New System.Windows.Forms.PictureBox
        Me.txt_Bak_Path = New System.Windows.Forms.TextBox
        Me.ubt_Bak_Path = New Janus.Windows.EditControls.UIButton
        Me.lbl_Exec_Restore = New System.Windows.Forms.Label
        Me.ubt_Exec_Restore = New Janus.Windows.EditControls.UIButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ubt_Exec_SaveTo = New Janus.Windows.EditControls.UIButton
        Me.txt_SaveTo_Path = New System.Windows.Forms.TextBox
        Me.PictureBox_Exec_BackUp = New System.Windows.Forms.PictureBox
        Me.lbl_Exec_BackUp = New System.Windows.Forms.Label
        Me.ubt_Exec_BackUp = New Janus.Windows.EditControls.UIButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.UiButton4 = New Janus.Windows.EditControls.UIButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_Dim_Passwd = New System.Windows.Forms.TextBox
        Me.txt_Dim_User = New System.Windows.Forms.TextBox
        Me.txt_Dim_Base = New System.Windows.Forms.TextBox
        Me.txt_Dim_Server = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ubt_DimConn_Save = New Janus.Windows.EditControls.UIButton
        Me.ubt_CheckConn = New Janus.Windows.EditControls.UIButton
        Me.lbl_Status_Dim = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.grpbox_chk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbox_chk.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox_Exec_Restore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox_Exec_BackUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(4, 5)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(488, 328)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.UiButton2)
        Me.TabPage1.Controls.Add(Me.lbl_Status_SQL)
        Me.TabPage1.Controls.Add(Me.ubt_Check_SQLConn)
        Me.TabPage1.Controls.Add(Me.ubt_SQL_Save)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 40)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(480, 284)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Επανακαθορισμός"
        '
        'UiButton2
        '
        Me.UiButton2.Location = New System.Drawing.Point(392, 252)
        Me.UiButton2.Name = "UiButton2"
        Me.UiButton2.Size = New System.Drawing.Size(80, 24)
        Me.UiButton2.TabIndex = 7
        Me.UiButton2.Text = "Κλείσιμο"
        '
        'lbl_Status_SQL
        '
        Me.lbl_Status_SQL.BackColor = System.Drawing.Color.Silver
        Me.lbl_Status_SQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Status_SQL.Location = New System.Drawing.Point(8, 224)
        Me.lbl_Status_SQL.Name = "lbl_Status_SQL"
        Me.lbl_Status_SQL.Size = New System.Drawing.Size(464, 20)
        Me.lbl_Status_SQL.TabIndex = 50
        Me.lbl_Status_SQL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ubt_Check_SQLConn
        '
        Me.ubt_Check_SQLConn.Location = New System.Drawing.Point(192, 252)
        Me.ubt_Check_SQLConn.Name = "ubt_Check_SQLConn"
        Me.ubt_Check_SQLConn.Size = New System.Drawing.Size(128, 24)
        Me.ubt_Check_SQLConn.TabIndex = 5
        Me.ubt_Check_SQLConn.Text = "Έλεγχος Σύνδεσης"
        '
        'ubt_SQL_Save
        '
        Me.ubt_SQL_Save.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ubt_SQL_Save.Location = New System.Drawing.Point(8, 252)
        Me.ubt_SQL_Save.Name = "ubt_SQL_Save"
        Me.ubt_SQL_Save.Size = New System.Drawing.Size(112, 24)
        Me.ubt_SQL_Save.TabIndex = 3
        Me.ubt_SQL_Save.Text = "Αποθήκευση"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.txt_Passwd)
        Me.GroupBox6.Controls.Add(Me.txt_UserName)
        Me.GroupBox6.Controls.Add(Me.txt_Database)
        Me.GroupBox6.Controls.Add(Me.txt_SQLServer)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(464, 212)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 24)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Κωδικός Πρόσβασης"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Passwd
        '
        Me.txt_Passwd.Location = New System.Drawing.Point(140, 124)
        Me.txt_Passwd.Name = "txt_Passwd"
        Me.txt_Passwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Passwd.Size = New System.Drawing.Size(156, 20)
        Me.txt_Passwd.TabIndex = 8
        '
        'txt_UserName
        '
        Me.txt_UserName.Location = New System.Drawing.Point(140, 92)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(156, 20)
        Me.txt_UserName.TabIndex = 6
        '
        'txt_Database
        '
        Me.txt_Database.Location = New System.Drawing.Point(140, 60)
        Me.txt_Database.Name = "txt_Database"
        Me.txt_Database.Size = New System.Drawing.Size(156, 20)
        Me.txt_Database.TabIndex = 4
        '
        'txt_SQLServer
        '
        Me.txt_SQLServer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txt_SQLServer.Location = New System.Drawing.Point(140, 28)
        Me.txt_SQLServer.Name = "txt_SQLServer"
        Me.txt_SQLServer.Size = New System.Drawing.Size(156, 20)
        Me.txt_SQLServer.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(28, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Όνομα Χρήστη"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(28, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Όνομα Βάσης"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(28, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Όνομα SQL Server"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.ubt_Update_Report)
        Me.TabPage2.Controls.Add(Me.UiButton1)
        Me.TabPage2.Controls.Add(Me.ubt_Update)
        Me.TabPage2.Controls.Add(Me.ProgressBar1)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(480, 286)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Αναβάθμιση"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chk_BackUp_Update)
        Me.GroupBox8.Location = New System.Drawing.Point(280, 76)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(192, 64)
        Me.GroupBox8.TabIndex = 15
        Me.GroupBox8.TabStop = False
        '
        'chk_BackUp_Update
        '
        Me.chk_BackUp_Update.Checked = True
        Me.chk_BackUp_Update.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_BackUp_Update.Location = New System.Drawing.Point(28, 16)
        Me.chk_BackUp_Update.Name = "chk_BackUp_Update"
        Me.chk_BackUp_Update.Size = New System.Drawing.Size(158, 40)
        Me.chk_BackUp_Update.TabIndex = 0
        Me.chk_BackUp_Update.Text = "Αντίγραφο  Ασφαλείας Βάσης  Δεδομένων"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(464, 32)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "ΠΡΟΣΟΧΗ:   Όλοι οι χρήστες της εφαρμογής πρέπει να αποσυνδεθούν, για να είναι επιτυχ" & _
            "ής η αναβάθμιση της βάσης."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ubt_Update_Report
        '
        Me.ubt_Update_Report.Location = New System.Drawing.Point(180, 252)
        Me.ubt_Update_Report.Name = "ubt_Update_Report"
        Me.ubt_Update_Report.Size = New System.Drawing.Size(160, 24)
        Me.ubt_Update_Report.TabIndex = 5
        Me.ubt_Update_Report.Text = "Αναφορά Αναβαθμίσεων"
        '
        'UiButton1
        '
        Me.UiButton1.Location = New System.Drawing.Point(392, 252)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(80, 24)
        Me.UiButton1.TabIndex = 3
        Me.UiButton1.Text = "Κλείσιμο"
        '
        'ubt_Update
        '
        Me.ubt_Update.Location = New System.Drawing.Point(8, 252)
        Me.ubt_Update.Name = "ubt_Update"
        Me.ubt_Update.Size = New System.Drawing.Size(112, 24)
        Me.ubt_Update.TabIndex = 1
        Me.ubt_Update.Text = "Εκτέλεση"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 228)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(464, 20)
        Me.ProgressBar1.TabIndex = 50
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lbl_Curr_Ver)
        Me.GroupBox4.Controls.Add(Me.lbl_Updates_No)
        Me.GroupBox4.Location = New System.Drawing.Point(60, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(412, 64)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Πληροφορίες"
        '
        'lbl_Curr_Ver
        '
        Me.lbl_Curr_Ver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Curr_Ver.Location = New System.Drawing.Point(26, 40)
        Me.lbl_Curr_Ver.Name = "lbl_Curr_Ver"
        Me.lbl_Curr_Ver.Size = New System.Drawing.Size(356, 16)
        Me.lbl_Curr_Ver.TabIndex = 11
        '
        'lbl_Updates_No
        '
        Me.lbl_Updates_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Updates_No.Location = New System.Drawing.Point(26, 20)
        Me.lbl_Updates_No.Name = "lbl_Updates_No"
        Me.lbl_Updates_No.Size = New System.Drawing.Size(356, 16)
        Me.lbl_Updates_No.TabIndex = 11
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Lbl_Info)
        Me.GroupBox5.Controls.Add(Me.Lbl_Comp)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 76)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(268, 64)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Κατάσταση"
        '
        'Lbl_Info
        '
        Me.Lbl_Info.Location = New System.Drawing.Point(13, 20)
        Me.Lbl_Info.Name = "Lbl_Info"
        Me.Lbl_Info.Size = New System.Drawing.Size(242, 16)
        Me.Lbl_Info.TabIndex = 10
        '
        'Lbl_Comp
        '
        Me.Lbl_Comp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Lbl_Comp.Location = New System.Drawing.Point(13, 40)
        Me.Lbl_Comp.Name = "Lbl_Comp"
        Me.Lbl_Comp.Size = New System.Drawing.Size(242, 16)
        Me.Lbl_Comp.TabIndex = 10
        Me.Lbl_Comp.Text = "Ολοκληρώθηκαν :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_User_Update)
        Me.GroupBox2.Controls.Add(Me.txt_Passwd_Update)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 44)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'txt_User_Update
        '
        Me.txt_User_Update.Location = New System.Drawing.Point(81, 16)
        Me.txt_User_Update.Name = "txt_User_Update"
        Me.txt_User_Update.Size = New System.Drawing.Size(137, 20)
        Me.txt_User_Update.TabIndex = 1
        '
        'txt_Passwd_Update
        '
        Me.txt_Passwd_Update.Location = New System.Drawing.Point(290, 16)
        Me.txt_Passwd_Update.Name = "txt_Passwd_Update"
        Me.txt_Passwd_Update.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Passwd_Update.Size = New System.Drawing.Size(140, 20)
        Me.txt_Passwd_Update.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.Location = New System.Drawing.Point(25, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 16)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Χρήστης"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label6.Location = New System.Drawing.Point(238, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Κωδικός"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.UiButton3)
        Me.TabPage3.Controls.Add(Me.ubt_Reconstr)
        Me.TabPage3.Controls.Add(Me.UiGroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(480, 286)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Ανακατασκευή"
        '
        'UiButton3
        '
        Me.UiButton3.Location = New System.Drawing.Point(392, 252)
        Me.UiButton3.Name = "UiButton3"
        Me.UiButton3.Size = New System.Drawing.Size(80, 24)
        Me.UiButton3.TabIndex = 6
        Me.UiButton3.Text = "Κλείσιμο"
        '
        'ubt_Reconstr
        '
        Me.ubt_Reconstr.Location = New System.Drawing.Point(8, 252)
        Me.ubt_Reconstr.Name = "ubt_Reconstr"
        Me.ubt_Reconstr.Size = New System.Drawing.Size(112, 24)
        Me.ubt_Reconstr.TabIndex = 5
        Me.ubt_Reconstr.Text = "Εκτέλεση"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.BorderColor = System.Drawing.Color.Black
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.lbl_App_Base)
        Me.UiGroupBox1.Controls.Add(Me.grpbox_chk)
        Me.UiGroupBox1.Controls.Add(Me.GroupBox1)
        Me.UiGroupBox1.Controls.Add(Me.ProgressBar2)
        Me.UiGroupBox1.Controls.Add(Me.lbl_MDB_Base)
        Me.UiGroupBox1.Controls.Add(Me.lbl_Reconst_Info)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(464, 240)
        Me.UiGroupBox1.TabIndex = 3
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.BorderColor = System.Drawing.Color.Black
        Me.UiGroupBox2.Controls.Add(Me.chk_BackUp_ReCon)
        Me.UiGroupBox2.Location = New System.Drawing.Point(180, 148)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(272, 44)
        Me.UiGroupBox2.TabIndex = 102
        '
        'chk_BackUp_ReCon
        '
        Me.chk_BackUp_ReCon.Location = New System.Drawing.Point(45, 8)
        Me.chk_BackUp_ReCon.Name = "chk_BackUp_ReCon"
        Me.chk_BackUp_ReCon.Size = New System.Drawing.Size(168, 35)
        Me.chk_BackUp_ReCon.TabIndex = 0
        Me.chk_BackUp_ReCon.Text = "Αντίγραφο  Ασφαλείας Βάσης  Δεδομένων"
        '
        'lbl_App_Base
        '
        Me.lbl_App_Base.Location = New System.Drawing.Point(180, 24)
        Me.lbl_App_Base.Name = "lbl_App_Base"
        Me.lbl_App_Base.Size = New System.Drawing.Size(243, 32)
        Me.lbl_App_Base.TabIndex = 40
        '
        'grpbox_chk
        '
        Me.grpbox_chk.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.grpbox_chk.Controls.Add(Me.chk_FK)
        Me.grpbox_chk.Controls.Add(Me.chk_Ind)
        Me.grpbox_chk.Controls.Add(Me.chk_Cons)
        Me.grpbox_chk.Controls.Add(Me.Chk_V)
        Me.grpbox_chk.Controls.Add(Me.Chk_RV)
        Me.grpbox_chk.Controls.Add(Me.Chk_Rep)
        Me.grpbox_chk.Location = New System.Drawing.Point(12, 12)
        Me.grpbox_chk.Name = "grpbox_chk"
        Me.grpbox_chk.Size = New System.Drawing.Size(160, 180)
        Me.grpbox_chk.TabIndex = 3
        '
        'chk_FK
        '
        Me.chk_FK.Enabled = False
        Me.chk_FK.Location = New System.Drawing.Point(16, 16)
        Me.chk_FK.Name = "chk_FK"
        Me.chk_FK.Size = New System.Drawing.Size(140, 18)
        Me.chk_FK.TabIndex = 2
        Me.chk_FK.Text = "Foreign Keys"
        '
        'chk_Ind
        '
        Me.chk_Ind.Location = New System.Drawing.Point(16, 40)
        Me.chk_Ind.Name = "chk_Ind"
        Me.chk_Ind.Size = New System.Drawing.Size(140, 16)
        Me.chk_Ind.TabIndex = 4
        Me.chk_Ind.Text = "Indexes"
        '
        'chk_Cons
        '
        Me.chk_Cons.Enabled = False
        Me.chk_Cons.Location = New System.Drawing.Point(16, 72)
        Me.chk_Cons.Name = "chk_Cons"
        Me.chk_Cons.Size = New System.Drawing.Size(140, 16)
        Me.chk_Cons.TabIndex = 6
        Me.chk_Cons.Text = "Constraints"
        '
        'Chk_V
        '
        Me.Chk_V.Location = New System.Drawing.Point(16, 100)
        Me.Chk_V.Name = "Chk_V"
        Me.Chk_V.Size = New System.Drawing.Size(140, 16)
        Me.Chk_V.TabIndex = 8
        Me.Chk_V.Text = "Views"
        '
        'Chk_RV
        '
        Me.Chk_RV.Location = New System.Drawing.Point(16, 117)
        Me.Chk_RV.Name = "Chk_RV"
        Me.Chk_RV.Size = New System.Drawing.Size(140, 26)
        Me.Chk_RV.TabIndex = 10
        Me.Chk_RV.Text = "Ανανέωση των Views"
        '
        'Chk_Rep
        '
        Me.Chk_Rep.Location = New System.Drawing.Point(16, 151)
        Me.Chk_Rep.Name = "Chk_Rep"
        Me.Chk_Rep.Size = New System.Drawing.Size(140, 23)
        Me.Chk_Rep.TabIndex = 12
        Me.Chk_Rep.Text = "Reports"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(4, 202)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(454, 3)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(10, 212)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(442, 20)
        Me.ProgressBar2.TabIndex = 40
        '
        'lbl_MDB_Base
        '
        Me.lbl_MDB_Base.Location = New System.Drawing.Point(180, 68)
        Me.lbl_MDB_Base.Name = "lbl_MDB_Base"
        Me.lbl_MDB_Base.Size = New System.Drawing.Size(268, 44)
        Me.lbl_MDB_Base.TabIndex = 40
        '
        'lbl_Reconst_Info
        '
        Me.lbl_Reconst_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Reconst_Info.Location = New System.Drawing.Point(180, 120)
        Me.lbl_Reconst_Info.Name = "lbl_Reconst_Info"
        Me.lbl_Reconst_Info.Size = New System.Drawing.Size(156, 28)
        Me.lbl_Reconst_Info.TabIndex = 40
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.ubt_Exec_Close)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(480, 286)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Αντίγραφο Ασφαλείας - Επαναφορά"
        '
        'ubt_Exec_Close
        '
        Me.ubt_Exec_Close.Location = New System.Drawing.Point(392, 252)
        Me.ubt_Exec_Close.Name = "ubt_Exec_Close"
        Me.ubt_Exec_Close.Size = New System.Drawing.Size(80, 24)
        Me.ubt_Exec_Close.TabIndex = 8
        Me.ubt_Exec_Close.Text = "Κλείσιμο"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PictureBox_Exec_Restore)
        Me.GroupBox7.Controls.Add(Me.txt_Bak_Path)
        Me.GroupBox7.Controls.Add(Me.ubt_Bak_Path)
        Me.GroupBox7.Controls.Add(Me.lbl_Exec_Restore)
        Me.GroupBox7.Controls.Add(Me.ubt_Exec_Restore)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 132)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(460, 116)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Επαναφορά Βάσης Δεδομένων"
        '
        'PictureBox_Exec_Restore
        '
        Me.PictureBox_Exec_Restore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Exec_Restore.Image = CType(resources.GetObject("PictureBox_Exec_Restore.Image"), System.Drawing.Image)
        Me.PictureBox_Exec_Restore.Location = New System.Drawing.Point(388, 24)
        Me.PictureBox_Exec_Restore.Name = "PictureBox_Exec_Restore"
        Me.PictureBox_Exec_Restore.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox_Exec_Restore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Exec_Restore.TabIndex = 4
        Me.PictureBox_Exec_Restore.TabStop = False
        Me.PictureBox_Exec_Restore.Visible = False
        '
        'txt_Bak_Path
        '
        Me.txt_Bak_Path.Location = New System.Drawing.Point(152, 24)
        Me.txt_Bak_Path.Name = "txt_Bak_Path"
        Me.txt_Bak_Path.Size = New System.Drawing.Size(224, 20)
        Me.txt_Bak_Path.TabIndex = 4
        '
        'ubt_Bak_Path
        '
        Me.ubt_Bak_Path.Location = New System.Drawing.Point(12, 20)
        Me.ubt_Bak_Path.Name = "ubt_Bak_Path"
        Me.ubt_Bak_Path.Size = New System.Drawing.Size(136, 24)
        Me.ubt_Bak_Path.TabIndex = 3
        Me.ubt_Bak_Path.Text = "Αντίγραφο Ασφαλείας"
        '
        'lbl_Exec_Restore
        '
        Me.lbl_Exec_Restore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Exec_Restore.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Exec_Restore.Location = New System.Drawing.Point(12, 52)
        Me.lbl_Exec_Restore.Name = "lbl_Exec_Restore"
        Me.lbl_Exec_Restore.Size = New System.Drawing.Size(364, 24)
        Me.lbl_Exec_Restore.TabIndex = 1
        '
        'ubt_Exec_Restore
        '
        Me.ubt_Exec_Restore.Location = New System.Drawing.Point(12, 84)
        Me.ubt_Exec_Restore.Name = "ubt_Exec_Restore"
        Me.ubt_Exec_Restore.Size = New System.Drawing.Size(104, 24)
        Me.ubt_Exec_Restore.TabIndex = 5
        Me.ubt_Exec_Restore.Text = "Επαναφορά"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ubt_Exec_SaveTo)
        Me.GroupBox3.Controls.Add(Me.txt_SaveTo_Path)
        Me.GroupBox3.Controls.Add(Me.PictureBox_Exec_BackUp)
        Me.GroupBox3.Controls.Add(Me.lbl_Exec_BackUp)
        Me.GroupBox3.Controls.Add(Me.ubt_Exec_BackUp)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(460, 116)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Δημιουργία Αντίγραφου Ασφαλείας Βάσης Δεδομένων"
        '
        'ubt_Exec_SaveTo
        '
        Me.ubt_Exec_SaveTo.Location = New System.Drawing.Point(12, 20)
        Me.ubt_Exec_SaveTo.Name = "ubt_Exec_SaveTo"
        Me.ubt_Exec_SaveTo.Size = New System.Drawing.Size(136, 24)
        Me.ubt_Exec_SaveTo.TabIndex = 3
        Me.ubt_Exec_SaveTo.Text = "Αποθήκευση σε ..."
        '
        'txt_SaveTo_Path
        '
        Me.txt_SaveTo_Path.Location = New System.Drawing.Point(152, 24)
        Me.txt_SaveTo_Path.Name = "txt_SaveTo_Path"
        Me.txt_SaveTo_Path.Size = New System.Drawing.Size(224, 20)
        Me.txt_SaveTo_Path.TabIndex = 4
        '
        'PictureBox_Exec_BackUp
        '
        Me.PictureBox_Exec_BackUp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Exec_BackUp.Image = CType(resources.GetObject("PictureBox_Exec_BackUp.Image"), System.Drawing.Image)
        Me.PictureBox_Exec_BackUp.Location = New System.Drawing.Point(388, 24)
        Me.PictureBox_Exec_BackUp.Name = "PictureBox_Exec_BackUp"
        Me.PictureBox_Exec_BackUp.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox_Exec_BackUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Exec_BackUp.TabIndex = 2
        Me.PictureBox_Exec_BackUp.TabStop = False
        Me.PictureBox_Exec_BackUp.Visible = False
        '
        'lbl_Exec_BackUp
        '
        Me.lbl_Exec_BackUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Exec_BackUp.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Exec_BackUp.Location = New System.Drawing.Point(12, 52)
        Me.lbl_Exec_BackUp.Name = "lbl_Exec_BackUp"
        Me.lbl_Exec_BackUp.Size = New System.Drawing.Size(364, 24)
        Me.lbl_Exec_BackUp.TabIndex = 1
        '
        'ubt_Exec_BackUp
        '
        Me.ubt_Exec_BackUp.Location = New System.Drawing.Point(12, 84)
        Me.ubt_Exec_BackUp.Name = "ubt_Exec_BackUp"
        Me.ubt_Exec_BackUp.Size = New System.Drawing.Size(104, 24)
        Me.ubt_Exec_BackUp.TabIndex = 5
        Me.ubt_Exec_BackUp.Text = "Δημιουργία"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.UiButton4)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Controls.Add(Me.ubt_DimConn_Save)
        Me.TabPage5.Controls.Add(Me.ubt_CheckConn)
        Me.TabPage5.Controls.Add(Me.lbl_Status_Dim)
        Me.TabPage5.Location = New System.Drawing.Point(4, 40)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(480, 284)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Σύνδεση με Βάση Πρωτοκόλλου"
        '
        'UiButton4
        '
        Me.UiButton4.Location = New System.Drawing.Point(392, 252)
        Me.UiButton4.Name = "UiButton4"
        Me.UiButton4.Size = New System.Drawing.Size(80, 24)
        Me.UiButton4.TabIndex = 44
        Me.UiButton4.Text = "Κλείσιμο"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.txt_Dim_Passwd)
        Me.GroupBox9.Controls.Add(Me.txt_Dim_User)
        Me.GroupBox9.Controls.Add(Me.txt_Dim_Base)
        Me.GroupBox9.Controls.Add(Me.txt_Dim_Server)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(464, 205)
        Me.GroupBox9.TabIndex = 41
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Στοιχεία εξωτερικής βάσης Πρωτοκόλλου"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(28, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 24)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Κωδικός Πρόσβασης"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Dim_Passwd
        '
        Me.txt_Dim_Passwd.Location = New System.Drawing.Point(148, 119)
        Me.txt_Dim_Passwd.Name = "txt_Dim_Passwd"
        Me.txt_Dim_Passwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Dim_Passwd.Size = New System.Drawing.Size(176, 20)
        Me.txt_Dim_Passwd.TabIndex = 8
        '
        'txt_Dim_User
        '
        Me.txt_Dim_User.Location = New System.Drawing.Point(148, 91)
        Me.txt_Dim_User.Name = "txt_Dim_User"
        Me.txt_Dim_User.Size = New System.Drawing.Size(176, 20)
        Me.txt_Dim_User.TabIndex = 6
        '
        'txt_Dim_Base
        '
        Me.txt_Dim_Base.Location = New System.Drawing.Point(148, 63)
        Me.txt_Dim_Base.Name = "txt_Dim_Base"
        Me.txt_Dim_Base.Size = New System.Drawing.Size(176, 20)
        Me.txt_Dim_Base.TabIndex = 4
        '
        'txt_Dim_Server
        '
        Me.txt_Dim_Server.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txt_Dim_Server.Location = New System.Drawing.Point(148, 35)
        Me.txt_Dim_Server.Name = "txt_Dim_Server"
        Me.txt_Dim_Server.Size = New System.Drawing.Size(176, 20)
        Me.txt_Dim_Server.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(36, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 24)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Όνομα Χρήστη"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(36, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 24)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Όνομα Βάσης"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(36, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 24)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Όνομα SQL Server"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ubt_DimConn_Save
        '
        Me.ubt_DimConn_Save.Location = New System.Drawing.Point(8, 252)
        Me.ubt_DimConn_Save.Name = "ubt_DimConn_Save"
        Me.ubt_DimConn_Save.Size = New System.Drawing.Size(112, 24)
        Me.ubt_DimConn_Save.TabIndex = 42
        Me.ubt_DimConn_Save.Text = "Αποθήκευση"
        '
        'ubt_CheckConn
        '
        Me.ubt_CheckConn.Location = New System.Drawing.Point(196, 252)
        Me.ubt_CheckConn.Name = "ubt_CheckConn"
        Me.ubt_CheckConn.Size = New System.Drawing.Size(128, 24)
        Me.ubt_CheckConn.TabIndex = 43
        Me.ubt_CheckConn.Text = "Έλεγχος Σύνδεσης"
        '
        'lbl_Status_Dim
        '
        Me.lbl_Status_Dim.BackColor = System.Drawing.Color.Silver
        Me.lbl_Status_Dim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Status_Dim.Location = New System.Drawing.Point(8, 224)
        Me.lbl_Status_Dim.Name = "lbl_Status_Dim"
        Me.lbl_Status_Dim.Size = New System.Drawing.Size(464, 20)
        Me.lbl_Status_Dim.TabIndex = 45
        Me.lbl_Status_Dim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_ManageDB
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(495, 337)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ManageDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Διαχείριση ΒΔ"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.grpbox_chk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbox_chk.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox_Exec_Restore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox_Exec_BackUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
