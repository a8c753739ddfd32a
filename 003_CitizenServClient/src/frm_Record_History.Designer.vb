<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Record_History
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Record_History))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.UiGroupBox7 = New Janus.Windows.EditControls.UIGroupBox
        Me.txt_Search = New System.Windows.Forms.TextBox
        Me.ubt_Check_RecordHistory = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.dt_Delete = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.dt_Update = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Lbl_Info = New System.Windows.Forms.Label
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dt_Create = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.ubt_Close = New Janus.Windows.EditControls.UIButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ubt_Clean = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox6 = New Janus.Windows.EditControls.UIGroupBox
        Me.lbl_Rec = New System.Windows.Forms.Label
        Me.bt_Previous = New Janus.Windows.EditControls.UIButton
        Me.bt_Next = New Janus.Windows.EditControls.UIButton
        Me.bt_Last = New Janus.Windows.EditControls.UIButton
        Me.bt_First = New Janus.Windows.EditControls.UIButton
        Me.GridEX2 = New Janus.Windows.GridEX.GridEX
        Me.TreeView2 = New System.Windows.Forms.TreeView
        Me.ubt_SetFirst = New Janus.Windows.EditControls.UIButton
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox7.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox6.SuspendLayout()
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.Controls.Add(Me.ubt_Close)
        Me.UiGroupBox1.Controls.Add(Me.Label7)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox7)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.Lbl_Info)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox4)
        Me.UiGroupBox1.Controls.Add(Me.Label8)
        Me.UiGroupBox1.Controls.Add(Me.Label9)
        Me.UiGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox1.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(208, 484)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Γενικές Πληροφορίες"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Red
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(8, 420)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 20)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Διόρθωση"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UiGroupBox7
        '
        Me.UiGroupBox7.Controls.Add(Me.txt_Search)
        Me.UiGroupBox7.Controls.Add(Me.ubt_Check_RecordHistory)
        Me.UiGroupBox7.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiGroupBox7.Location = New System.Drawing.Point(8, 336)
        Me.UiGroupBox7.Name = "UiGroupBox7"
        Me.UiGroupBox7.Size = New System.Drawing.Size(192, 76)
        Me.UiGroupBox7.TabIndex = 19
        Me.UiGroupBox7.Text = "Αναζήτηση Ιστορικού"
        Me.UiGroupBox7.Visible = False
        Me.UiGroupBox7.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'txt_Search
        '
        Me.txt_Search.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_Search.Location = New System.Drawing.Point(8, 16)
        Me.txt_Search.Name = "txt_Search"
        Me.txt_Search.Size = New System.Drawing.Size(176, 20)
        Me.txt_Search.TabIndex = 0
        Me.txt_Search.Text = "Όνομα_Πίνακα ID_Εγγραφής"
        '
        'ubt_Check_RecordHistory
        '
        Me.ubt_Check_RecordHistory.Location = New System.Drawing.Point(40, 44)
        Me.ubt_Check_RecordHistory.Name = "ubt_Check_RecordHistory"
        Me.ubt_Check_RecordHistory.Size = New System.Drawing.Size(104, 24)
        Me.ubt_Check_RecordHistory.TabIndex = 2
        Me.ubt_Check_RecordHistory.Text = "Εύρεση Ιστορικού"
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.dt_Delete)
        Me.UiGroupBox3.Controls.Add(Me.Label2)
        Me.UiGroupBox3.Controls.Add(Me.Label5)
        Me.UiGroupBox3.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiGroupBox3.Location = New System.Drawing.Point(8, 244)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(192, 88)
        Me.UiGroupBox3.TabIndex = 16
        Me.UiGroupBox3.Text = "Διαγραφή Εγγραφής"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'dt_Delete
        '
        Me.dt_Delete.CustomFormat = "dd/MM/yyyy"
        Me.dt_Delete.DateFormat = Janus.Windows.CalendarCombo.DateFormat.DDMMYYYY
        Me.dt_Delete.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.dt_Delete.DropDownCalendar.Name = ""
        Me.dt_Delete.DropDownCalendar.Size = New System.Drawing.Size(164, 167)
        Me.dt_Delete.DropDownCalendar.TabIndex = 0
        Me.dt_Delete.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.dt_Delete.Location = New System.Drawing.Point(8, 64)
        Me.dt_Delete.Name = "dt_Delete"
        Me.dt_Delete.Nullable = True
        Me.dt_Delete.NullButtonText = "Κενή"
        Me.dt_Delete.ReadOnly = True
        Me.dt_Delete.ShowNullButton = True
        Me.dt_Delete.Size = New System.Drawing.Size(176, 20)
        Me.dt_Delete.TabIndex = 13
        Me.dt_Delete.TodayButtonText = "Σήμερα"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 20)
        Me.Label5.TabIndex = 14
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.dt_Update)
        Me.UiGroupBox2.Controls.Add(Me.Label3)
        Me.UiGroupBox2.Controls.Add(Me.Label4)
        Me.UiGroupBox2.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiGroupBox2.Location = New System.Drawing.Point(8, 152)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(192, 88)
        Me.UiGroupBox2.TabIndex = 15
        Me.UiGroupBox2.Text = "Τελευταία Διόρθωση Εγγραφής"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'dt_Update
        '
        Me.dt_Update.DateFormat = Janus.Windows.CalendarCombo.DateFormat.DDMMYYYY
        Me.dt_Update.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.dt_Update.DropDownCalendar.Name = ""
        Me.dt_Update.DropDownCalendar.Size = New System.Drawing.Size(164, 167)
        Me.dt_Update.DropDownCalendar.TabIndex = 0
        Me.dt_Update.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.dt_Update.Location = New System.Drawing.Point(8, 64)
        Me.dt_Update.Name = "dt_Update"
        Me.dt_Update.Nullable = True
        Me.dt_Update.NullButtonText = "Κενή"
        Me.dt_Update.ReadOnly = True
        Me.dt_Update.ShowNullButton = True
        Me.dt_Update.Size = New System.Drawing.Size(176, 20)
        Me.dt_Update.TabIndex = 13
        Me.dt_Update.TodayButtonText = "Σήμερα"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Info
        '
        Me.Lbl_Info.BackColor = System.Drawing.SystemColors.Info
        Me.Lbl_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Info.Location = New System.Drawing.Point(8, 16)
        Me.Lbl_Info.Name = "Lbl_Info"
        Me.Lbl_Info.Size = New System.Drawing.Size(192, 40)
        Me.Lbl_Info.TabIndex = 14
        Me.Lbl_Info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Controls.Add(Me.Label1)
        Me.UiGroupBox4.Controls.Add(Me.dt_Create)
        Me.UiGroupBox4.Controls.Add(Me.Label6)
        Me.UiGroupBox4.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiGroupBox4.Location = New System.Drawing.Point(8, 60)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(192, 88)
        Me.UiGroupBox4.TabIndex = 16
        Me.UiGroupBox4.Text = "Δημιουργία Εγγραφής"
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dt_Create
        '
        Me.dt_Create.DateFormat = Janus.Windows.CalendarCombo.DateFormat.DDMMYYYY
        Me.dt_Create.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.dt_Create.DropDownCalendar.Name = ""
        Me.dt_Create.DropDownCalendar.Size = New System.Drawing.Size(164, 167)
        Me.dt_Create.DropDownCalendar.TabIndex = 0
        Me.dt_Create.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.dt_Create.Location = New System.Drawing.Point(8, 64)
        Me.dt_Create.Name = "dt_Create"
        Me.dt_Create.Nullable = True
        Me.dt_Create.NullButtonText = "Κενή"
        Me.dt_Create.ReadOnly = True
        Me.dt_Create.ShowNullButton = True
        Me.dt_Create.Size = New System.Drawing.Size(176, 20)
        Me.dt_Create.TabIndex = 13
        Me.dt_Create.TodayButtonText = "Σήμερα"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(8, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ubt_Close
        '
        Me.ubt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ubt_Close.ImageIndex = 14
        Me.ubt_Close.ImageList = Me.ImageList1
        Me.ubt_Close.Location = New System.Drawing.Point(8, 448)
        Me.ubt_Close.Name = "ubt_Close"
        Me.ubt_Close.Size = New System.Drawing.Size(80, 28)
        Me.ubt_Close.TabIndex = 20
        Me.ubt_Close.Text = "Κλείσιμο"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Yellow
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.Location = New System.Drawing.Point(72, 420)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 20)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Διαγραφή"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.GreenYellow
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(140, 420)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Προσθήκη"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox5.Controls.Add(Me.CheckBox1)
        Me.UiGroupBox5.Controls.Add(Me.GridEX1)
        Me.UiGroupBox5.Controls.Add(Me.TreeView1)
        Me.UiGroupBox5.Controls.Add(Me.ubt_Clean)
        Me.UiGroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox5.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiGroupBox5.Location = New System.Drawing.Point(224, 4)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(300, 484)
        Me.UiGroupBox5.TabIndex = 1
        Me.UiGroupBox5.Text = "Αρχική Εγγραφή"
        Me.UiGroupBox5.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.Location = New System.Drawing.Point(276, 460)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox1.TabIndex = 12
        '
        'GridEX1
        '
        Me.GridEX1.AllowDrop = True
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX1.CardWidth = 256
        Me.GridEX1.CellToolTip = Janus.Windows.GridEX.CellToolTip.RecordText
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><GroupCondition ID="""" /></RootTable>" & _
            "</GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 16)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(284, 236)
        Me.GridEX1.TabIndex = 0
        Me.GridEX1.View = Janus.Windows.GridEX.View.CardView
        '
        'TreeView1
        '
        Me.TreeView1.ImageIndex = -1
        Me.TreeView1.Location = New System.Drawing.Point(8, 256)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = -1
        Me.TreeView1.Size = New System.Drawing.Size(284, 196)
        Me.TreeView1.TabIndex = 1
        '
        'ubt_Clean
        '
        Me.ubt_Clean.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ubt_Clean.ImageIndex = 22
        Me.ubt_Clean.ImageList = Me.ImageList1
        Me.ubt_Clean.Location = New System.Drawing.Point(8, 456)
        Me.ubt_Clean.Name = "ubt_Clean"
        Me.ubt_Clean.Size = New System.Drawing.Size(24, 24)
        Me.ubt_Clean.TabIndex = 11
        Me.ubt_Clean.ToolTipText = "Καθαρισμός"
        Me.ubt_Clean.Visible = False
        '
        'UiGroupBox6
        '
        Me.UiGroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox6.Controls.Add(Me.lbl_Rec)
        Me.UiGroupBox6.Controls.Add(Me.bt_Previous)
        Me.UiGroupBox6.Controls.Add(Me.bt_Next)
        Me.UiGroupBox6.Controls.Add(Me.bt_Last)
        Me.UiGroupBox6.Controls.Add(Me.bt_First)
        Me.UiGroupBox6.Controls.Add(Me.GridEX2)
        Me.UiGroupBox6.Controls.Add(Me.TreeView2)
        Me.UiGroupBox6.Controls.Add(Me.ubt_SetFirst)
        Me.UiGroupBox6.Controls.Add(Me.CheckBox2)
        Me.UiGroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox6.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiGroupBox6.Location = New System.Drawing.Point(528, 4)
        Me.UiGroupBox6.Name = "UiGroupBox6"
        Me.UiGroupBox6.Size = New System.Drawing.Size(300, 484)
        Me.UiGroupBox6.TabIndex = 1
        Me.UiGroupBox6.Text = "Διορθώσεις"
        Me.UiGroupBox6.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'lbl_Rec
        '
        Me.lbl_Rec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Rec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Rec.Location = New System.Drawing.Point(100, 456)
        Me.lbl_Rec.Name = "lbl_Rec"
        Me.lbl_Rec.Size = New System.Drawing.Size(93, 24)
        Me.lbl_Rec.TabIndex = 9
        Me.lbl_Rec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_Previous
        '
        Me.bt_Previous.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Previous.ImageIndex = 13
        Me.bt_Previous.ImageList = Me.ImageList1
        Me.bt_Previous.Location = New System.Drawing.Point(72, 456)
        Me.bt_Previous.Name = "bt_Previous"
        Me.bt_Previous.Size = New System.Drawing.Size(24, 24)
        Me.bt_Previous.TabIndex = 11
        Me.bt_Previous.ToolTipText = "Προηγούμενη Εγγραφή"
        '
        'bt_Next
        '
        Me.bt_Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Next.ImageIndex = 12
        Me.bt_Next.ImageList = Me.ImageList1
        Me.bt_Next.Location = New System.Drawing.Point(196, 456)
        Me.bt_Next.Name = "bt_Next"
        Me.bt_Next.Size = New System.Drawing.Size(24, 24)
        Me.bt_Next.TabIndex = 12
        Me.bt_Next.ToolTipText = "Επόμενη Εγγραφή"
        '
        'bt_Last
        '
        Me.bt_Last.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Last.ImageIndex = 11
        Me.bt_Last.ImageList = Me.ImageList1
        Me.bt_Last.Location = New System.Drawing.Point(220, 456)
        Me.bt_Last.Name = "bt_Last"
        Me.bt_Last.Size = New System.Drawing.Size(24, 24)
        Me.bt_Last.TabIndex = 13
        Me.bt_Last.ToolTipText = "Τελευταία Εγγραφή"
        '
        'bt_First
        '
        Me.bt_First.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_First.ImageIndex = 10
        Me.bt_First.ImageList = Me.ImageList1
        Me.bt_First.Location = New System.Drawing.Point(48, 456)
        Me.bt_First.Name = "bt_First"
        Me.bt_First.Size = New System.Drawing.Size(24, 24)
        Me.bt_First.TabIndex = 10
        Me.bt_First.ToolTipText = "Πρώτη Εγγραφή"
        '
        'GridEX2
        '
        Me.GridEX2.AllowCardSizing = False
        Me.GridEX2.AllowDrop = True
        Me.GridEX2.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX2.CardWidth = 256
        Me.GridEX2.CellToolTip = Janus.Windows.GridEX.CellToolTip.RecordText
        GridEXLayout2.LayoutString = "<GridEXLayoutData><RootTable><GroupCondition ID="""" /></RootTable>" & _
            "</GridEXLayoutData>"
        Me.GridEX2.DesignTimeLayout = GridEXLayout2
        Me.GridEX2.GroupByBoxVisible = False
        Me.GridEX2.Location = New System.Drawing.Point(8, 16)
        Me.GridEX2.Name = "GridEX2"
        Me.GridEX2.Size = New System.Drawing.Size(284, 236)
        Me.GridEX2.TabIndex = 0
        Me.GridEX2.View = Janus.Windows.GridEX.View.CardView
        '
        'TreeView2
        '
        Me.TreeView2.ImageIndex = -1
        Me.TreeView2.Location = New System.Drawing.Point(8, 256)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.SelectedImageIndex = -1
        Me.TreeView2.Size = New System.Drawing.Size(284, 196)
        Me.TreeView2.TabIndex = 1
        '
        'ubt_SetFirst
        '
        Me.ubt_SetFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ubt_SetFirst.ImageIndex = 21
        Me.ubt_SetFirst.ImageList = Me.ImageList1
        Me.ubt_SetFirst.Location = New System.Drawing.Point(8, 456)
        Me.ubt_SetFirst.Name = "ubt_SetFirst"
        Me.ubt_SetFirst.Size = New System.Drawing.Size(24, 24)
        Me.ubt_SetFirst.TabIndex = 11
        Me.ubt_SetFirst.ToolTipText = "Ορισμός ως αρχικής για σύγκριση"
        Me.ubt_SetFirst.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.Location = New System.Drawing.Point(276, 460)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox2.TabIndex = 12
        '
        'frm_Record_History
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(836, 494)
        Me.Controls.Add(Me.UiGroupBox5)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.UiGroupBox6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(740, 516)
        Me.Name = "frm_Record_History"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ιστορικό Εγγραφής"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox7.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox6.ResumeLayout(False)
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region


    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dt_Create As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dt_Delete As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dt_Update As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Lbl_Info As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox5 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox6 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents GridEX2 As Janus.Windows.GridEX.GridEX
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents lbl_Rec As System.Windows.Forms.Label
    Friend WithEvents bt_Previous As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Next As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Last As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_First As Janus.Windows.EditControls.UIButton
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ubt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_SetFirst As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Clean As Janus.Windows.EditControls.UIButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ubt_Check_RecordHistory As Janus.Windows.EditControls.UIButton
    Friend WithEvents txt_Search As System.Windows.Forms.TextBox
    Friend WithEvents UiGroupBox7 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
