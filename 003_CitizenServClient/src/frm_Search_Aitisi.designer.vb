<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Search_Aitisi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Search_Aitisi))
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.mnu_Delete = New System.Windows.Forms.ContextMenu
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label24 = New System.Windows.Forms.Label
        Me.txt_AA = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dt_DateIn_To = New Torlafen_SelectDate
        Me.dt_DateIn_From = New Torlafen_SelectDate
        Me.cmb_Aitisi_Categ = New TorlafenSelectTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmb_ReceiveSource = New TorlafenSelectTextBox
        Me.cmd_EidosID = New TorlafenSelectTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmb_WUserID = New TorlafenSelectTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmd_StatusID = New TorlafenSelectTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmb_Count = New Janus.Windows.EditControls.UIComboBox
        Me.bt_Clear = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.bt_Search = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.bt_Show_Columns = New Janus.Windows.EditControls.UIButton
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
        Me.ImageList1.Images.SetKeyName(8, "2972_gg-icons.ico")
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton9, Me.ToolBarButton11, Me.ToolBarButton10, Me.ToolBarButton12, Me.ToolBarButton13, Me.ToolBarButton8, Me.ToolBarButton6, Me.ToolBarButton7})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(732, 28)
        Me.ToolBar1.TabIndex = 3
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
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 8
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Tag = "PRINT"
        Me.ToolBarButton10.ToolTipText = "Εκτύπωση Λίστας"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txt_AA)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.dt_DateIn_To)
        Me.TabPage1.Controls.Add(Me.dt_DateIn_From)
        Me.TabPage1.Controls.Add(Me.cmb_Aitisi_Categ)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cmb_ReceiveSource)
        Me.TabPage1.Controls.Add(Me.cmd_EidosID)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.cmb_WUserID)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.cmd_StatusID)
        Me.TabPage1.Controls.Add(Me.Label11)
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
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(237, 45)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 13)
        Me.Label24.TabIndex = 94
        Me.Label24.Text = "Α/Α"
        '
        'txt_AA
        '
        Me.txt_AA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_AA.Location = New System.Drawing.Point(265, 42)
        Me.txt_AA.Name = "txt_AA"
        Me.txt_AA.Size = New System.Drawing.Size(119, 21)
        Me.txt_AA.TabIndex = 5
        Me.txt_AA.Text = "Π"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(126, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Ημ/νία Εισαγωγής      Από"
        '
        'dt_DateIn_To
        '
        Me.dt_DateIn_To.BindableValue = New Date(2009, 9, 29, 0, 0, 0, 0)
        Me.dt_DateIn_To.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Solid
        Me.dt_DateIn_To.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn_To.DateFormat = Janus.Windows.CalendarCombo.DateFormat.NumericShort
        Me.dt_DateIn_To.EditStyle = Janus.Windows.CalendarCombo.EditStyle.Calendar
        Me.dt_DateIn_To.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.dt_DateIn_To.Location = New System.Drawing.Point(455, 215)
        Me.dt_DateIn_To.Name = "dt_DateIn_To"
        Me.dt_DateIn_To.Nullable = True
        Me.dt_DateIn_To.NullButtonText = "Κενή"
        Me.dt_DateIn_To.ReadOnly = False
        Me.dt_DateIn_To.ShowNullButton = True
        Me.dt_DateIn_To.ShowTodayButton = True
        Me.dt_DateIn_To.Size = New System.Drawing.Size(106, 24)
        Me.dt_DateIn_To.TabIndex = 23
        Me.dt_DateIn_To.TodayButtonText = "Σήμερα"
        '
        'dt_DateIn_From
        '
        Me.dt_DateIn_From.BindableValue = New Date(2009, 9, 29, 0, 0, 0, 0)
        Me.dt_DateIn_From.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Solid
        Me.dt_DateIn_From.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn_From.DateFormat = Janus.Windows.CalendarCombo.DateFormat.NumericShort
        Me.dt_DateIn_From.EditStyle = Janus.Windows.CalendarCombo.EditStyle.Calendar
        Me.dt_DateIn_From.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.dt_DateIn_From.Location = New System.Drawing.Point(265, 215)
        Me.dt_DateIn_From.Name = "dt_DateIn_From"
        Me.dt_DateIn_From.Nullable = True
        Me.dt_DateIn_From.NullButtonText = "Κενή"
        Me.dt_DateIn_From.ReadOnly = False
        Me.dt_DateIn_From.ShowNullButton = True
        Me.dt_DateIn_From.ShowTodayButton = True
        Me.dt_DateIn_From.Size = New System.Drawing.Size(106, 24)
        Me.dt_DateIn_From.TabIndex = 21
        Me.dt_DateIn_From.TodayButtonText = "Σήμερα"
        '
        'cmb_Aitisi_Categ
        '
        Me.cmb_Aitisi_Categ.BoundID = Nothing
        Me.cmb_Aitisi_Categ.BoundText = ""
        Me.cmb_Aitisi_Categ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_Aitisi_Categ.Location = New System.Drawing.Point(265, 132)
        Me.cmb_Aitisi_Categ.Name = "cmb_Aitisi_Categ"
        Me.cmb_Aitisi_Categ.ReadOnly = False
        Me.cmb_Aitisi_Categ.Size = New System.Drawing.Size(191, 21)
        Me.cmb_Aitisi_Categ.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(184, 189)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Τρόπος Λήψης"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(187, 162)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Είδος Πιστοπ."
        '
        'cmb_ReceiveSource
        '
        Me.cmb_ReceiveSource.BoundID = Nothing
        Me.cmb_ReceiveSource.BoundText = ""
        Me.cmb_ReceiveSource.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_ReceiveSource.Location = New System.Drawing.Point(265, 186)
        Me.cmb_ReceiveSource.Name = "cmb_ReceiveSource"
        Me.cmb_ReceiveSource.ReadOnly = False
        Me.cmb_ReceiveSource.Size = New System.Drawing.Size(191, 21)
        Me.cmb_ReceiveSource.TabIndex = 20
        '
        'cmd_EidosID
        '
        Me.cmd_EidosID.BoundID = Nothing
        Me.cmd_EidosID.BoundText = ""
        Me.cmd_EidosID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmd_EidosID.Location = New System.Drawing.Point(265, 159)
        Me.cmd_EidosID.Name = "cmd_EidosID"
        Me.cmd_EidosID.ReadOnly = False
        Me.cmd_EidosID.Size = New System.Drawing.Size(191, 21)
        Me.cmd_EidosID.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(161, 135)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Κατηγορία Πιστοπ."
        '
        'cmb_WUserID
        '
        Me.cmb_WUserID.BoundID = Nothing
        Me.cmb_WUserID.BoundText = ""
        Me.cmb_WUserID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_WUserID.Location = New System.Drawing.Point(265, 105)
        Me.cmb_WUserID.Name = "cmb_WUserID"
        Me.cmb_WUserID.ReadOnly = False
        Me.cmb_WUserID.Size = New System.Drawing.Size(191, 21)
        Me.cmb_WUserID.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(211, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Χρήστης"
        '
        'cmd_StatusID
        '
        Me.cmd_StatusID.BoundID = Nothing
        Me.cmd_StatusID.BoundText = ""
        Me.cmd_StatusID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmd_StatusID.Location = New System.Drawing.Point(265, 78)
        Me.cmd_StatusID.Name = "cmd_StatusID"
        Me.cmd_StatusID.ReadOnly = False
        Me.cmd_StatusID.Size = New System.Drawing.Size(191, 21)
        Me.cmd_StatusID.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(196, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Κατάσταση"
        '
        'cmb_Count
        '
        Me.cmb_Count.Location = New System.Drawing.Point(265, 262)
        Me.cmb_Count.Name = "cmb_Count"
        Me.cmb_Count.Size = New System.Drawing.Size(88, 20)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap Or System.Drawing.StringFormatFlags.NoClip
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Count.StringFormat = StringFormat1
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
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(134, 265)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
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
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(423, 218)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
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
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX1.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Εγγ" & _
            "ραφή:|Από</RecordNavigator></LocalizableData>"
        Me.GridEX1.ContextMenu = Me.mnu_Delete
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(0, 0)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.GridEX1.Size = New System.Drawing.Size(724, 352)
        Me.GridEX1.TabIndex = 0
        '
        'bt_Show_Columns
        '
        Me.bt_Show_Columns.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Show_Columns.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Show_Columns.Location = New System.Drawing.Point(615, 5)
        Me.bt_Show_Columns.Name = "bt_Show_Columns"
        Me.bt_Show_Columns.Size = New System.Drawing.Size(112, 21)
        Me.bt_Show_Columns.TabIndex = 8
        Me.bt_Show_Columns.Text = "Εμφάνιση Στηλών"
        '
        'frm_Search_Aitisi
        '
        Me.AcceptButton = Me.bt_Search
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 406)
        Me.Controls.Add(Me.bt_Show_Columns)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar1)
        Me.KeyPreview = True
        Me.Name = "frm_Search_Aitisi"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Πιστοποιητικά"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnu_Delete As System.Windows.Forms.ContextMenu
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
    Friend WithEvents cmb_Count As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents bt_Clear As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_Show_Columns As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmd_StatusID As TorlafenSelectTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmb_WUserID As TorlafenSelectTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmb_Aitisi_Categ As TorlafenSelectTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmd_EidosID As TorlafenSelectTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dt_DateIn_To As Torlafen_SelectDate
    Friend WithEvents dt_DateIn_From As Torlafen_SelectDate
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_ReceiveSource As TorlafenSelectTextBox
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txt_AA As System.Windows.Forms.TextBox
End Class
