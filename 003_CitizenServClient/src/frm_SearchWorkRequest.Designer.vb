<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SearchWorkRequest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.mnu_Delete = New System.Windows.Forms.ContextMenu
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_AA = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmd_StatusID = New TorlafenSelectTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb_WUserID = New TorlafenSelectTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb_WSource = New TorlafenSelectTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmb_WType = New TorlafenSelectTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmb_ReceiveSource = New TorlafenSelectTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dt_DateIn_From = New Torlafen_SelectDate
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmb_Count = New Janus.Windows.EditControls.UIComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dt_DateIn_To = New Torlafen_SelectDate
        Me.bt_Clear = New System.Windows.Forms.Button
        Me.bt_Search = New System.Windows.Forms.Button
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.bt_Show_Columns = New Janus.Windows.EditControls.UIButton
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6})
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.TabIndex = 3
        Me.ToolBarButton1.Tag = "NEW"
        Me.ToolBarButton1.Text = "Νέο"
        Me.ToolBarButton2.Tag = "EDIT"
        Me.ToolBarButton2.Text = "Διόρθωση"
        Me.ToolBarButton3.Tag = "CARD"
        Me.ToolBarButton3.Text = "Καρτέλα-Λίστα"
        Me.ToolBarButton4.Tag = "REFRESH"
        Me.ToolBarButton4.Text = "Ανανέωση"
        Me.ToolBarButton5.Tag = "HELP"
        Me.ToolBarButton5.Text = "Βοήθεια"
        Me.ToolBarButton6.Tag = "CLOSE"
        Me.ToolBarButton6.Text = "Κλείσιμο"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(732, 378)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txt_AA, Me.Label2, Me.cmd_StatusID, Me.Label3, Me.cmb_WUserID, Me.Label4, Me.cmb_WSource, Me.Label5, Me.cmb_WType, Me.Label6, Me.cmb_ReceiveSource, Me.Label7, Me.dt_DateIn_From, Me.Label9, Me.cmb_Count, Me.Label8, Me.dt_DateIn_To, Me.bt_Clear, Me.bt_Search})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(724, 352)
        Me.TabPage1.Text = "Αναζήτηση (F8)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(110, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 16)
        Me.Label1.Text = "Α/Α"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AA
        '
        Me.txt_AA.Location = New System.Drawing.Point(265, 15)
        Me.txt_AA.Name = "txt_AA"
        Me.txt_AA.Size = New System.Drawing.Size(119, 21)
        Me.txt_AA.TabIndex = 1
        Me.txt_AA.Text = "Α"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(110, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 16)
        Me.Label2.Text = "Κατάσταση"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmd_StatusID
        '
        Me.cmd_StatusID.Location = New System.Drawing.Point(265, 42)
        Me.cmd_StatusID.Name = "cmd_StatusID"
        Me.cmd_StatusID.Size = New System.Drawing.Size(191, 21)
        Me.cmd_StatusID.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(110, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 16)
        Me.Label3.Text = "Χρήστης"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WUserID
        '
        Me.cmb_WUserID.Location = New System.Drawing.Point(265, 69)
        Me.cmb_WUserID.Name = "cmb_WUserID"
        Me.cmb_WUserID.Size = New System.Drawing.Size(191, 21)
        Me.cmb_WUserID.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(110, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 16)
        Me.Label4.Text = "Κατηγορία Αιτήματος"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WSource
        '
        Me.cmb_WSource.Location = New System.Drawing.Point(265, 96)
        Me.cmb_WSource.Name = "cmb_WSource"
        Me.cmb_WSource.Size = New System.Drawing.Size(191, 21)
        Me.cmb_WSource.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(110, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 16)
        Me.Label5.Text = "Τύπος Αιτήματος"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WType
        '
        Me.cmb_WType.Location = New System.Drawing.Point(265, 123)
        Me.cmb_WType.Name = "cmb_WType"
        Me.cmb_WType.Size = New System.Drawing.Size(191, 21)
        Me.cmb_WType.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(110, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 16)
        Me.Label6.Text = "Τρόπος Λήψης"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_ReceiveSource
        '
        Me.cmb_ReceiveSource.Location = New System.Drawing.Point(265, 150)
        Me.cmb_ReceiveSource.Name = "cmb_ReceiveSource"
        Me.cmb_ReceiveSource.Size = New System.Drawing.Size(191, 21)
        Me.cmb_ReceiveSource.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(110, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 16)
        Me.Label7.Text = "Ημ/νία Εισαγωγής   Από"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_DateIn_From
        '
        Me.dt_DateIn_From.Location = New System.Drawing.Point(265, 177)
        Me.dt_DateIn_From.Name = "dt_DateIn_From"
        Me.dt_DateIn_From.Size = New System.Drawing.Size(106, 21)
        Me.dt_DateIn_From.TabIndex = 7
        Me.dt_DateIn_From.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn_From.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_DateIn_From.Nullable = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(375, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.Text = "Έως"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_DateIn_To
        '
        Me.dt_DateIn_To.Location = New System.Drawing.Point(420, 177)
        Me.dt_DateIn_To.Name = "dt_DateIn_To"
        Me.dt_DateIn_To.Size = New System.Drawing.Size(106, 21)
        Me.dt_DateIn_To.TabIndex = 7
        Me.dt_DateIn_To.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn_To.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_DateIn_To.Nullable = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(110, 207)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 16)
        Me.Label9.Text = "Πλήθος Αποτελεσμάτων"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Count
        '
        Me.cmb_Count.Location = New System.Drawing.Point(265, 204)
        Me.cmb_Count.Name = "cmb_Count"
        Me.cmb_Count.Size = New System.Drawing.Size(119, 21)
        Me.cmb_Count.TabIndex = 8
        '
        'bt_Clear
        '
        Me.bt_Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Clear.Location = New System.Drawing.Point(624, 278)
        Me.bt_Clear.Name = "bt_Clear"
        Me.bt_Clear.Size = New System.Drawing.Size(80, 24)
        Me.bt_Clear.TabIndex = 20
        Me.bt_Clear.Text = "Καθαρισμός"
        '
        'bt_Search
        '
        Me.bt_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Search.Location = New System.Drawing.Point(624, 310)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(80, 24)
        Me.bt_Search.TabIndex = 21
        Me.bt_Search.Text = "Αναζήτηση"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GridEX1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(724, 352)
        Me.TabPage2.Text = "Αποτελέσματα"
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX1.ContextMenu = Me.mnu_Delete
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true"">" & _
            "<Column0 ID=""WorkID""><Caption>Α/Α</Caption><DataMember>WorkID</DataMember><Key>WorkID</Key><Width>50</Width></Column0>" & _
            "<Column1 ID=""WDateIn""><Caption>Ημ/νία Εισαγωγής</Caption><DataMember>WDateIn</DataMember><Key>WDateIn</Key><Width>100</Width></Column1>" & _
            "<Column2 ID=""WTitle""><Caption>Θέμα</Caption><DataMember>WTitle</DataMember><Key>WTitle</Key><Width>200</Width></Column2>" & _
            "<Column3 ID=""WStatusName""><Caption>Κατάσταση</Caption><DataMember>WStatusName</DataMember><Key>WStatusName</Key><Width>110</Width></Column3>" & _
            "<Column4 ID=""WSourceName""><Caption>Κατηγορία</Caption><DataMember>WSourceName</DataMember><Key>WSourceName</Key><Width>120</Width></Column4>" & _
            "<Column5 ID=""WTypeName""><Caption>Τύπος</Caption><DataMember>WTypeName</DataMember><Key>WTypeName</Key><Width>120</Width></Column5>" & _
            "<Column6 ID=""U_LastName""><Caption>Επώνυμο</Caption><DataMember>U_LastName</DataMember><Key>U_LastName</Key><Width>110</Width></Column6>" & _
            "<Column7 ID=""U_FirstName""><Caption>Όνομα</Caption><DataMember>U_FirstName</DataMember><Key>U_FirstName</Key><Width>100</Width></Column7>" & _
            "<Column8 ID=""WRespName""><Caption>Υπεύθυνος</Caption><DataMember>WRespName</DataMember><Key>WRespName</Key><Width>120</Width></Column8>" & _
            "<Column9 ID=""WAddress""><Caption>Οδός</Caption><DataMember>WAddress</DataMember><Key>WAddress</Key><Width>120</Width></Column9>" & _
            "<Column10 ID=""WAddr_No""><Caption>Αριθμός</Caption><DataMember>WAddr_No</DataMember><Key>WAddr_No</Key><Width>50</Width></Column10>" & _
            "<Column11 ID=""WArea""><Caption>Περιοχή</Caption><DataMember>WArea</DataMember><Key>WArea</Key><Width>100</Width></Column11>" & _
            "<Column12 ID=""WProjectEndDate""><Caption>Προγρ. Περάτωση</Caption><DataMember>WProjectEndDate</DataMember><Key>WProjectEndDate</Key><Width>100</Width></Column12>" & _
            "<Column13 ID=""WActualEndDate""><Caption>Περάτωση</Caption><DataMember>WActualEndDate</DataMember><Key>WActualEndDate</Key><Width>100</Width></Column13>" & _
            "<Column14 ID=""RS_Descr""><Caption>Τρόπος Λήψης</Caption><DataMember>RS_Descr</DataMember><Key>RS_Descr</Key><Width>100</Width></Column14>" & _
            "</Columns></RootTable></GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.GridEX1.TabIndex = 0
        '
        'bt_Show_Columns
        '
        Me.bt_Show_Columns.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Show_Columns.Location = New System.Drawing.Point(615, 3)
        Me.bt_Show_Columns.Name = "bt_Show_Columns"
        Me.bt_Show_Columns.Size = New System.Drawing.Size(112, 21)
        Me.bt_Show_Columns.TabIndex = 8
        Me.bt_Show_Columns.Text = "Εμφάνιση Στηλών"
        '
        'frm_SearchWorkRequest
        '
        Me.AcceptButton = Me.bt_Search
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 406)
        Me.Controls.Add(Me.bt_Show_Columns)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar1)
        Me.KeyPreview = True
        Me.Name = "frm_SearchWorkRequest"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Αιτήματα"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnu_Delete As System.Windows.Forms.ContextMenu
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_AA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd_StatusID As TorlafenSelectTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_WUserID As TorlafenSelectTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_WSource As TorlafenSelectTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmb_WType As TorlafenSelectTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmb_ReceiveSource As TorlafenSelectTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dt_DateIn_From As Torlafen_SelectDate
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmb_Count As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dt_DateIn_To As Torlafen_SelectDate
    Friend WithEvents bt_Clear As System.Windows.Forms.Button
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_Show_Columns As Janus.Windows.EditControls.UIButton
End Class
