<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Search_PortalMembers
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Search_PortalMembers))
        Dim ChartString As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.mnu_Delete = New System.Windows.Forms.ContextMenu
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bt_Show_Columns = New Janus.Windows.EditControls.UIButton
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txt_EMail = New System.Windows.Forms.TextBox
        Me.txt_Name = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_FirstName = New System.Windows.Forms.TextBox
        Me.txt_LastName = New System.Windows.Forms.TextBox
        Me.txt_CardNum = New System.Windows.Forms.TextBox
        Me.txt_FatherName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dt_DateIn_To = New Torlafen_SelectDate
        Me.dt_DateIn_From = New Torlafen_SelectDate
        Me.cmb_Count = New Janus.Windows.EditControls.UIComboBox
        Me.bt_Clear = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.bt_Search = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        '
        'bt_Show_Columns
        '
        Me.bt_Show_Columns.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Show_Columns.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Show_Columns.Location = New System.Drawing.Point(615, 5)
        Me.bt_Show_Columns.Name = "bt_Show_Columns"
        Me.bt_Show_Columns.Size = New System.Drawing.Size(112, 21)
        Me.bt_Show_Columns.TabIndex = 10
        Me.bt_Show_Columns.Text = "Εμφάνιση Στηλών"
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton8, Me.ToolBarButton6, Me.ToolBarButton7})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(732, 28)
        Me.ToolBar1.TabIndex = 9
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "NEW"
        Me.ToolBarButton1.ToolTipText = "Νέο"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "EDIT"
        Me.ToolBarButton2.ToolTipText = "Διόρθωση"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 3
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "CARD"
        Me.ToolBarButton3.ToolTipText = "Εναλλαγή Καρτέλα-Λίστα"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Tag = "REFRESH"
        Me.ToolBarButton5.ToolTipText = "Ανανέωση"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 6
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Tag = "HELP"
        Me.ToolBarButton8.ToolTipText = "Βοήθεια"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 5
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Tag = "CLOSE"
        Me.ToolBarButton7.ToolTipText = "Κλείσιμο"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(732, 378)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txt_EMail)
        Me.TabPage1.Controls.Add(Me.txt_Name)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txt_FirstName)
        Me.TabPage1.Controls.Add(Me.txt_LastName)
        Me.TabPage1.Controls.Add(Me.txt_CardNum)
        Me.TabPage1.Controls.Add(Me.txt_FatherName)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.dt_DateIn_To)
        Me.TabPage1.Controls.Add(Me.dt_DateIn_From)
        Me.TabPage1.Controls.Add(Me.cmb_Count)
        Me.TabPage1.Controls.Add(Me.bt_Clear)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.bt_Search)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(724, 352)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Αναζήτηση (F8)"
        '
        'txt_EMail
        '
        Me.txt_EMail.Location = New System.Drawing.Point(228, 58)
        Me.txt_EMail.Name = "txt_EMail"
        Me.txt_EMail.Size = New System.Drawing.Size(185, 20)
        Me.txt_EMail.TabIndex = 2
        '
        'txt_Name
        '
        Me.txt_Name.Location = New System.Drawing.Point(228, 30)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(185, 20)
        Me.txt_Name.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(144, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 88
        Me.Label7.Text = "Όνομα Χρήστη"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(190, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 89
        Me.Label8.Text = "E-Mail"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(185, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Όνομα"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(175, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 83
        Me.Label5.Text = "Επώνυμο"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(161, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 82
        Me.Label9.Text = "Αρ. Κάρτας"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(161, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Πατρώνυμο"
        '
        'txt_FirstName
        '
        Me.txt_FirstName.Location = New System.Drawing.Point(228, 85)
        Me.txt_FirstName.Name = "txt_FirstName"
        Me.txt_FirstName.Size = New System.Drawing.Size(185, 20)
        Me.txt_FirstName.TabIndex = 4
        '
        'txt_LastName
        '
        Me.txt_LastName.Location = New System.Drawing.Point(228, 112)
        Me.txt_LastName.Name = "txt_LastName"
        Me.txt_LastName.Size = New System.Drawing.Size(185, 20)
        Me.txt_LastName.TabIndex = 5
        '
        'txt_CardNum
        '
        Me.txt_CardNum.Location = New System.Drawing.Point(228, 165)
        Me.txt_CardNum.Name = "txt_CardNum"
        Me.txt_CardNum.Size = New System.Drawing.Size(185, 20)
        Me.txt_CardNum.TabIndex = 6
        '
        'txt_FatherName
        '
        Me.txt_FatherName.Location = New System.Drawing.Point(228, 139)
        Me.txt_FatherName.Name = "txt_FatherName"
        Me.txt_FatherName.Size = New System.Drawing.Size(185, 20)
        Me.txt_FatherName.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(90, 196)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Ημ/νία Εισαγωγής      Από"
        '
        'dt_DateIn_To
        '
        Me.dt_DateIn_To.BindableValue = New Date(2009, 9, 29, 0, 0, 0, 0)
        Me.dt_DateIn_To.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Sizable
        Me.dt_DateIn_To.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn_To.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_DateIn_To.EditStyle = Janus.Windows.CalendarCombo.EditStyle.DropDown
        Me.dt_DateIn_To.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.dt_DateIn_To.Location = New System.Drawing.Point(418, 192)
        Me.dt_DateIn_To.Name = "dt_DateIn_To"
        Me.dt_DateIn_To.Nullable = True
        Me.dt_DateIn_To.NullButtonText = "Κενή"
        Me.dt_DateIn_To.ReadOnly = False
        Me.dt_DateIn_To.ShowNullButton = True
        Me.dt_DateIn_To.ShowTodayButton = True
        Me.dt_DateIn_To.Size = New System.Drawing.Size(106, 24)
        Me.dt_DateIn_To.TabIndex = 12
        Me.dt_DateIn_To.TodayButtonText = "Σήμερα"
        '
        'dt_DateIn_From
        '
        Me.dt_DateIn_From.BindableValue = New Date(2009, 9, 29, 0, 0, 0, 0)
        Me.dt_DateIn_From.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Sizable
        Me.dt_DateIn_From.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn_From.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_DateIn_From.EditStyle = Janus.Windows.CalendarCombo.EditStyle.DropDown
        Me.dt_DateIn_From.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.dt_DateIn_From.Location = New System.Drawing.Point(228, 192)
        Me.dt_DateIn_From.Name = "dt_DateIn_From"
        Me.dt_DateIn_From.Nullable = True
        Me.dt_DateIn_From.NullButtonText = "Κενή"
        Me.dt_DateIn_From.ReadOnly = False
        Me.dt_DateIn_From.ShowNullButton = True
        Me.dt_DateIn_From.ShowTodayButton = True
        Me.dt_DateIn_From.Size = New System.Drawing.Size(106, 24)
        Me.dt_DateIn_From.TabIndex = 10
        Me.dt_DateIn_From.TodayButtonText = "Σήμερα"
        '
        'cmb_Count
        '
        Me.cmb_Count.Location = New System.Drawing.Point(228, 236)
        Me.cmb_Count.Name = "cmb_Count"
        Me.cmb_Count.Size = New System.Drawing.Size(88, 20)
        ChartString.Alignment = System.Drawing.StringAlignment.Near
        ChartString.FormatFlags = CType(((System.Drawing.StringFormatFlags.NoClip Or System.Drawing.StringFormatFlags.FitBlackBox) Or System.Drawing.StringFormatFlags.NoWrap), System.Drawing.StringFormatFlags)
        ChartString.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        ChartString.LineAlignment = System.Drawing.StringAlignment.Center
        ChartString.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Count.StringFormat = ChartString
        Me.cmb_Count.TabIndex = 35
        Me.cmb_Count.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'bt_Clear
        '
        Me.bt_Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Clear.Location = New System.Drawing.Point(624, 278)
        Me.bt_Clear.Name = "bt_Clear"
        Me.bt_Clear.Size = New System.Drawing.Size(75, 23)
        Me.bt_Clear.TabIndex = 80
        Me.bt_Clear.Text = "Καθαρισμός"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(84, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Πλήθος Αποτελεσμάτων"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_Search
        '
        Me.bt_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Search.Location = New System.Drawing.Point(624, 310)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(75, 24)
        Me.bt_Search.TabIndex = 81
        Me.bt_Search.Text = "Αναζήτηση"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(341, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Έως"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GridEX1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(724, 352)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Αποτελέσματα"
        Me.TabPage2.Visible = False
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX1.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Εγγ" & _
            "ραφή:|Από</RecordNavigator></LocalizableData>"
        Me.GridEX1.ContextMenu = Me.mnu_Delete
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(0, 0)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.GridEX1.Size = New System.Drawing.Size(724, 352)
        Me.GridEX1.TabIndex = 0
        '
        'frm_Search_PortalMembers
        '
        Me.AcceptButton = Me.bt_Search
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 406)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.bt_Show_Columns)
        Me.Controls.Add(Me.ToolBar1)
        Me.KeyPreview = True
        Me.Name = "frm_Search_PortalMembers"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Μέλη"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnu_Delete As System.Windows.Forms.ContextMenu
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents bt_Show_Columns As Janus.Windows.EditControls.UIButton
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dt_DateIn_To As Torlafen_SelectDate
    Friend WithEvents dt_DateIn_From As Torlafen_SelectDate
    Friend WithEvents cmb_Count As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents bt_Clear As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_FirstName As System.Windows.Forms.TextBox
    Friend WithEvents txt_LastName As System.Windows.Forms.TextBox
    Friend WithEvents txt_FatherName As System.Windows.Forms.TextBox
    Friend WithEvents txt_EMail As System.Windows.Forms.TextBox
    Friend WithEvents txt_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_CardNum As System.Windows.Forms.TextBox
End Class
