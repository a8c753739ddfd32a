<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Map_PortalMembers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Map_PortalMembers))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.ubt_CreateLogIn = New Janus.Windows.EditControls.UIButton
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ubt_Create = New Janus.Windows.EditControls.UIButton
        Me.txt_Log_RemotePassword = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_Log_RemoteUser = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_Log_LocalUser = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_Log_ServName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_ServerName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmb_Provider = New Janus.Windows.EditControls.UIComboBox
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.ubt_CreateView = New Janus.Windows.EditControls.UIButton
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_LinkServer = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_DBName = New System.Windows.Forms.TextBox
        Me.txt_TableName = New System.Windows.Forms.TextBox
        Me.txt_WRequest = New System.Windows.Forms.TextBox
        Me.txt_isCitizen = New System.Windows.Forms.TextBox
        Me.txt_Melos = New System.Windows.Forms.TextBox
        Me.txt_Merida = New System.Windows.Forms.TextBox
        Me.txt_Last = New System.Windows.Forms.TextBox
        Me.txt_First = New System.Windows.Forms.TextBox
        Me.txt_DateIn = New System.Windows.Forms.TextBox
        Me.txt_Mail = New System.Windows.Forms.TextBox
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.UiButton2 = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.rdb_OutofDB = New Janus.Windows.EditControls.UIRadioButton
        Me.rdb_InDB = New Janus.Windows.EditControls.UIRadioButton
        Me.ubt_Help = New Janus.Windows.EditControls.UIButton
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.ubt_CreateLogIn)
        Me.UiGroupBox1.Controls.Add(Me.TextBox1)
        Me.UiGroupBox1.Controls.Add(Me.ubt_Create)
        Me.UiGroupBox1.Controls.Add(Me.txt_Log_RemotePassword)
        Me.UiGroupBox1.Controls.Add(Me.Label6)
        Me.UiGroupBox1.Controls.Add(Me.txt_Log_RemoteUser)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Controls.Add(Me.txt_Log_LocalUser)
        Me.UiGroupBox1.Controls.Add(Me.Label4)
        Me.UiGroupBox1.Controls.Add(Me.txt_Log_ServName)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.txt_ServerName)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.cmb_Provider)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 117)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(330, 309)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Δημιουργία Link Server"
        '
        'ubt_CreateLogIn
        '
        Me.ubt_CreateLogIn.Enabled = False
        Me.ubt_CreateLogIn.Location = New System.Drawing.Point(177, 265)
        Me.ubt_CreateLogIn.Name = "ubt_CreateLogIn"
        Me.ubt_CreateLogIn.Size = New System.Drawing.Size(139, 30)
        Me.ubt_CreateLogIn.TabIndex = 12
        Me.ubt_CreateLogIn.Text = "Δημιουργία Log In"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Silver
        Me.TextBox1.Location = New System.Drawing.Point(4, 128)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(320, 2)
        Me.TextBox1.TabIndex = 4
        '
        'ubt_Create
        '
        Me.ubt_Create.Location = New System.Drawing.Point(176, 85)
        Me.ubt_Create.Name = "ubt_Create"
        Me.ubt_Create.Size = New System.Drawing.Size(140, 30)
        Me.ubt_Create.TabIndex = 3
        Me.ubt_Create.Text = "Δημιουργία Server"
        '
        'txt_Log_RemotePassword
        '
        Me.txt_Log_RemotePassword.Enabled = False
        Me.txt_Log_RemotePassword.Location = New System.Drawing.Point(142, 237)
        Me.txt_Log_RemotePassword.Name = "txt_Log_RemotePassword"
        Me.txt_Log_RemotePassword.Size = New System.Drawing.Size(174, 20)
        Me.txt_Log_RemotePassword.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 231)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 31)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Password Απομακρυσμένου Server"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Log_RemoteUser
        '
        Me.txt_Log_RemoteUser.Enabled = False
        Me.txt_Log_RemoteUser.Location = New System.Drawing.Point(142, 204)
        Me.txt_Log_RemoteUser.Name = "txt_Log_RemoteUser"
        Me.txt_Log_RemoteUser.Size = New System.Drawing.Size(174, 20)
        Me.txt_Log_RemoteUser.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 31)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "User Name Απομακρυσμένου Server"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Log_LocalUser
        '
        Me.txt_Log_LocalUser.Enabled = False
        Me.txt_Log_LocalUser.Location = New System.Drawing.Point(142, 173)
        Me.txt_Log_LocalUser.Name = "txt_Log_LocalUser"
        Me.txt_Log_LocalUser.Size = New System.Drawing.Size(174, 20)
        Me.txt_Log_LocalUser.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(53, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 30)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "User Name Τοπικού Server"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Log_ServName
        '
        Me.txt_Log_ServName.Enabled = False
        Me.txt_Log_ServName.Location = New System.Drawing.Point(142, 139)
        Me.txt_Log_ServName.Name = "txt_Log_ServName"
        Me.txt_Log_ServName.Size = New System.Drawing.Size(174, 20)
        Me.txt_Log_ServName.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(98, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Server"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_ServerName
        '
        Me.txt_ServerName.Location = New System.Drawing.Point(85, 54)
        Me.txt_ServerName.Name = "txt_ServerName"
        Me.txt_ServerName.Size = New System.Drawing.Size(231, 20)
        Me.txt_ServerName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Server"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Provider"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_Provider
        '
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.Text = "Microsoft OLE DB Provider for SQL Server"
        UIComboBoxItem1.Value = "SQL Server"
        Me.cmb_Provider.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1})
        Me.cmb_Provider.Location = New System.Drawing.Point(85, 24)
        Me.cmb_Provider.Name = "cmb_Provider"
        Me.cmb_Provider.Size = New System.Drawing.Size(231, 20)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Provider.StringFormat = StringFormat1
        Me.cmb_Provider.TabIndex = 0
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.ubt_CreateView)
        Me.UiGroupBox2.Controls.Add(Me.TextBox2)
        Me.UiGroupBox2.Controls.Add(Me.Label17)
        Me.UiGroupBox2.Controls.Add(Me.Label16)
        Me.UiGroupBox2.Controls.Add(Me.Label15)
        Me.UiGroupBox2.Controls.Add(Me.Label14)
        Me.UiGroupBox2.Controls.Add(Me.Label13)
        Me.UiGroupBox2.Controls.Add(Me.Label12)
        Me.UiGroupBox2.Controls.Add(Me.Label11)
        Me.UiGroupBox2.Controls.Add(Me.Label10)
        Me.UiGroupBox2.Controls.Add(Me.txt_LinkServer)
        Me.UiGroupBox2.Controls.Add(Me.Label18)
        Me.UiGroupBox2.Controls.Add(Me.Label9)
        Me.UiGroupBox2.Controls.Add(Me.Label8)
        Me.UiGroupBox2.Controls.Add(Me.Label7)
        Me.UiGroupBox2.Controls.Add(Me.txt_DBName)
        Me.UiGroupBox2.Controls.Add(Me.txt_TableName)
        Me.UiGroupBox2.Controls.Add(Me.txt_WRequest)
        Me.UiGroupBox2.Controls.Add(Me.txt_isCitizen)
        Me.UiGroupBox2.Controls.Add(Me.txt_Melos)
        Me.UiGroupBox2.Controls.Add(Me.txt_Merida)
        Me.UiGroupBox2.Controls.Add(Me.txt_Last)
        Me.UiGroupBox2.Controls.Add(Me.txt_First)
        Me.UiGroupBox2.Controls.Add(Me.txt_DateIn)
        Me.UiGroupBox2.Controls.Add(Me.txt_Mail)
        Me.UiGroupBox2.Controls.Add(Me.txt_ID)
        Me.UiGroupBox2.Location = New System.Drawing.Point(352, 12)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(275, 414)
        Me.UiGroupBox2.TabIndex = 1
        Me.UiGroupBox2.Text = "Απεικόνιση Πεδίων"
        '
        'ubt_CreateView
        '
        Me.ubt_CreateView.Location = New System.Drawing.Point(140, 373)
        Me.ubt_CreateView.Name = "ubt_CreateView"
        Me.ubt_CreateView.Size = New System.Drawing.Size(120, 30)
        Me.ubt_CreateView.TabIndex = 80
        Me.ubt_CreateView.Text = "Δημιουργία View"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Silver
        Me.TextBox2.Location = New System.Drawing.Point(5, 278)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(265, 2)
        Me.TextBox2.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 292)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 19)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Όνομα Βάσης"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(10, 315)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 19)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Όνομα Πίνακα"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10, 245)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 32)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Πρόσβαση σε Ηλ. Υπηρεσίες"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 223)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Είναι Δημότης"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(61, 195)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Μέλος"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(56, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Μερίδα"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(48, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Επώνυμο"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(58, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Όνομα"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_LinkServer
        '
        Me.txt_LinkServer.Location = New System.Drawing.Point(105, 342)
        Me.txt_LinkServer.Name = "txt_LinkServer"
        Me.txt_LinkServer.Size = New System.Drawing.Size(155, 20)
        Me.txt_LinkServer.TabIndex = 70
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(26, 345)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Linked Server"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Ημ/νία Εγγραφής"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(63, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "E-Mail"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(52, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Κωδικός"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_DBName
        '
        Me.txt_DBName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_DBName.Location = New System.Drawing.Point(105, 289)
        Me.txt_DBName.Name = "txt_DBName"
        Me.txt_DBName.Size = New System.Drawing.Size(155, 20)
        Me.txt_DBName.TabIndex = 50
        Me.txt_DBName.Text = "CitizenServ"
        '
        'txt_TableName
        '
        Me.txt_TableName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_TableName.Location = New System.Drawing.Point(105, 312)
        Me.txt_TableName.Name = "txt_TableName"
        Me.txt_TableName.Size = New System.Drawing.Size(155, 20)
        Me.txt_TableName.TabIndex = 60
        Me.txt_TableName.Text = "PortalMembers"
        '
        'txt_WRequest
        '
        Me.txt_WRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_WRequest.Location = New System.Drawing.Point(105, 248)
        Me.txt_WRequest.Name = "txt_WRequest"
        Me.txt_WRequest.Size = New System.Drawing.Size(155, 20)
        Me.txt_WRequest.TabIndex = 16
        Me.txt_WRequest.Text = "U_bWRequest"
        '
        'txt_isCitizen
        '
        Me.txt_isCitizen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_isCitizen.Location = New System.Drawing.Point(105, 220)
        Me.txt_isCitizen.Name = "txt_isCitizen"
        Me.txt_isCitizen.Size = New System.Drawing.Size(155, 20)
        Me.txt_isCitizen.TabIndex = 14
        Me.txt_isCitizen.Text = "U_isCitizen"
        '
        'txt_Melos
        '
        Me.txt_Melos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_Melos.Location = New System.Drawing.Point(105, 192)
        Me.txt_Melos.Name = "txt_Melos"
        Me.txt_Melos.Size = New System.Drawing.Size(155, 20)
        Me.txt_Melos.TabIndex = 12
        Me.txt_Melos.Text = "Dim_AA"
        '
        'txt_Merida
        '
        Me.txt_Merida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_Merida.Location = New System.Drawing.Point(105, 164)
        Me.txt_Merida.Name = "txt_Merida"
        Me.txt_Merida.Size = New System.Drawing.Size(155, 20)
        Me.txt_Merida.TabIndex = 10
        Me.txt_Merida.Text = "Dim_Merida"
        '
        'txt_Last
        '
        Me.txt_Last.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_Last.Location = New System.Drawing.Point(105, 136)
        Me.txt_Last.Name = "txt_Last"
        Me.txt_Last.Size = New System.Drawing.Size(155, 20)
        Me.txt_Last.TabIndex = 8
        Me.txt_Last.Text = "U_LastName"
        '
        'txt_First
        '
        Me.txt_First.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_First.Location = New System.Drawing.Point(105, 108)
        Me.txt_First.Name = "txt_First"
        Me.txt_First.Size = New System.Drawing.Size(155, 20)
        Me.txt_First.TabIndex = 6
        Me.txt_First.Text = "U_FirstName"
        '
        'txt_DateIn
        '
        Me.txt_DateIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_DateIn.Location = New System.Drawing.Point(105, 80)
        Me.txt_DateIn.Name = "txt_DateIn"
        Me.txt_DateIn.Size = New System.Drawing.Size(155, 20)
        Me.txt_DateIn.TabIndex = 4
        Me.txt_DateIn.Text = "U_DateIn"
        '
        'txt_Mail
        '
        Me.txt_Mail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_Mail.Location = New System.Drawing.Point(105, 52)
        Me.txt_Mail.Name = "txt_Mail"
        Me.txt_Mail.Size = New System.Drawing.Size(155, 20)
        Me.txt_Mail.TabIndex = 2
        Me.txt_Mail.Text = "U_Email"
        '
        'txt_ID
        '
        Me.txt_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ID.Location = New System.Drawing.Point(105, 24)
        Me.txt_ID.Name = "txt_ID"
        Me.txt_ID.Size = New System.Drawing.Size(155, 20)
        Me.txt_ID.TabIndex = 0
        Me.txt_ID.Text = "EDUserID"
        '
        'UiButton2
        '
        Me.UiButton2.Location = New System.Drawing.Point(516, 433)
        Me.UiButton2.Name = "UiButton2"
        Me.UiButton2.Size = New System.Drawing.Size(111, 30)
        Me.UiButton2.TabIndex = 2
        Me.UiButton2.Text = "Κλείσιμο"
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.rdb_OutofDB)
        Me.UiGroupBox3.Controls.Add(Me.rdb_InDB)
        Me.UiGroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(330, 86)
        Me.UiGroupBox3.TabIndex = 0
        '
        'rdb_OutofDB
        '
        Me.rdb_OutofDB.Location = New System.Drawing.Point(25, 51)
        Me.rdb_OutofDB.Name = "rdb_OutofDB"
        Me.rdb_OutofDB.Size = New System.Drawing.Size(291, 20)
        Me.rdb_OutofDB.TabIndex = 2
        Me.rdb_OutofDB.Text = "Αιτούντες σε Βάση εκτός Εφαρμογής"
        '
        'rdb_InDB
        '
        Me.rdb_InDB.Location = New System.Drawing.Point(25, 22)
        Me.rdb_InDB.Name = "rdb_InDB"
        Me.rdb_InDB.Size = New System.Drawing.Size(291, 20)
        Me.rdb_InDB.TabIndex = 0
        Me.rdb_InDB.Text = "Αιτούντες σε Βάση Εφαρμογής"
        '
        'ubt_Help
        '
        Me.ubt_Help.Icon = CType(resources.GetObject("ubt_Help.Icon"), System.Drawing.Icon)
        Me.ubt_Help.Location = New System.Drawing.Point(12, 433)
        Me.ubt_Help.Name = "ubt_Help"
        Me.ubt_Help.Size = New System.Drawing.Size(99, 30)
        Me.ubt_Help.TabIndex = 3
        Me.ubt_Help.Text = "Βοήθεια"
        '
        'frm_Map_PortalMembers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 472)
        Me.Controls.Add(Me.ubt_Help)
        Me.Controls.Add(Me.UiGroupBox3)
        Me.Controls.Add(Me.UiButton2)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Map_PortalMembers"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Απεικόνιση πίνακα Χρηστών"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Provider As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents txt_ServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ubt_Create As Janus.Windows.EditControls.UIButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Log_ServName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Log_RemotePassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_Log_RemoteUser As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_Log_LocalUser As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ubt_CreateLogIn As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_Melos As System.Windows.Forms.TextBox
    Friend WithEvents txt_Merida As System.Windows.Forms.TextBox
    Friend WithEvents txt_Last As System.Windows.Forms.TextBox
    Friend WithEvents txt_First As System.Windows.Forms.TextBox
    Friend WithEvents txt_DateIn As System.Windows.Forms.TextBox
    Friend WithEvents txt_Mail As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_isCitizen As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_WRequest As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_DBName As System.Windows.Forms.TextBox
    Friend WithEvents txt_TableName As System.Windows.Forms.TextBox
    Friend WithEvents ubt_CreateView As Janus.Windows.EditControls.UIButton
    Friend WithEvents txt_LinkServer As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents UiButton2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rdb_OutofDB As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rdb_InDB As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents ubt_Help As Janus.Windows.EditControls.UIButton
End Class
