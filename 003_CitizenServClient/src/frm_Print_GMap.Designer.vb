<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Print_GMap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Print_GMap))
        Me.ubt_Confirm = New Janus.Windows.EditControls.UIButton
        Me.ubt_Exit = New Janus.Windows.EditControls.UIButton
        Me.MainMap = New System.Windows.Forms.GMapControl
        Me.ubt_Refresh = New Janus.Windows.EditControls.UIButton
        Me.ubt_Print = New Janus.Windows.EditControls.UIButton
        Me.chk_Show_Tooltips = New Janus.Windows.EditControls.UICheckBox
        Me.chk_Wait = New Janus.Windows.EditControls.UICheckBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.txt_AA = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ubt_Clear = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.chk_outOfDate = New Janus.Windows.EditControls.UIRadioButton
        Me.chk_inTime = New Janus.Windows.EditControls.UIRadioButton
        Me.dt_DateIn_To = New Torlafen_SelectDate
        Me.dt_DateIn_From = New Torlafen_SelectDate
        Me.chk_Decline = New Janus.Windows.EditControls.UICheckBox
        Me.chk_Compl = New Janus.Windows.EditControls.UICheckBox
        Me.chk_Process = New Janus.Windows.EditControls.UICheckBox
        Me.chk_Get = New Janus.Windows.EditControls.UICheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ubt_Search = New Janus.Windows.EditControls.UIButton
        Me.chk_All = New Janus.Windows.EditControls.UICheckBox
        Me.ubt_Help = New Janus.Windows.EditControls.UIButton
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ubt_Confirm
        '
        Me.ubt_Confirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ubt_Confirm.FlatBorderColor = System.Drawing.Color.Transparent
        Me.ubt_Confirm.Location = New System.Drawing.Point(12, 410)
        Me.ubt_Confirm.Name = "ubt_Confirm"
        Me.ubt_Confirm.Size = New System.Drawing.Size(122, 24)
        Me.ubt_Confirm.TabIndex = 1
        Me.ubt_Confirm.Text = "Επιβεβαίωση Θέσης"
        Me.ubt_Confirm.ToolTipText = "Αλλαγή θέσης και Επιβεβαίωση"
        Me.ubt_Confirm.Visible = False
        '
        'ubt_Exit
        '
        Me.ubt_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ubt_Exit.FlatBorderColor = System.Drawing.Color.Transparent
        Me.ubt_Exit.Location = New System.Drawing.Point(641, 408)
        Me.ubt_Exit.Name = "ubt_Exit"
        Me.ubt_Exit.Size = New System.Drawing.Size(84, 24)
        Me.ubt_Exit.TabIndex = 8
        Me.ubt_Exit.Text = "Κλείσιμο"
        '
        'MainMap
        '
        Me.MainMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainMap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainMap.CanDragMap = True
        Me.MainMap.Location = New System.Drawing.Point(2, 85)
        Me.MainMap.MarkersEnabled = True
        Me.MainMap.Name = "MainMap"
        Me.MainMap.Size = New System.Drawing.Size(730, 316)
        Me.MainMap.TabIndex = 3
        '
        'ubt_Refresh
        '
        Me.ubt_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ubt_Refresh.Icon = CType(resources.GetObject("ubt_Refresh.Icon"), System.Drawing.Icon)
        Me.ubt_Refresh.Location = New System.Drawing.Point(449, 408)
        Me.ubt_Refresh.Name = "ubt_Refresh"
        Me.ubt_Refresh.Size = New System.Drawing.Size(38, 24)
        Me.ubt_Refresh.TabIndex = 4
        Me.ubt_Refresh.ToolTipText = "Ανανέωση Χάρτη"
        '
        'ubt_Print
        '
        Me.ubt_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ubt_Print.Icon = CType(resources.GetObject("ubt_Print.Icon"), System.Drawing.Icon)
        Me.ubt_Print.Location = New System.Drawing.Point(511, 408)
        Me.ubt_Print.Name = "ubt_Print"
        Me.ubt_Print.Size = New System.Drawing.Size(106, 24)
        Me.ubt_Print.TabIndex = 6
        Me.ubt_Print.Text = "Εκτύπωση"
        '
        'chk_Show_Tooltips
        '
        Me.chk_Show_Tooltips.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Show_Tooltips.Location = New System.Drawing.Point(609, 45)
        Me.chk_Show_Tooltips.Name = "chk_Show_Tooltips"
        Me.chk_Show_Tooltips.Size = New System.Drawing.Size(123, 15)
        Me.chk_Show_Tooltips.TabIndex = 7
        Me.chk_Show_Tooltips.Text = "Εμφάνιση Ετικέτων"
        Me.chk_Show_Tooltips.Visible = False
        '
        'chk_Wait
        '
        Me.chk_Wait.Location = New System.Drawing.Point(10, 29)
        Me.chk_Wait.Name = "chk_Wait"
        Me.chk_Wait.Size = New System.Drawing.Size(88, 17)
        Me.chk_Wait.TabIndex = 0
        Me.chk_Wait.Text = "Σε Αναμονή"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.txt_AA)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.ubt_Clear)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox4)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.chk_outOfDate)
        Me.UiGroupBox1.Controls.Add(Me.chk_inTime)
        Me.UiGroupBox1.Controls.Add(Me.dt_DateIn_To)
        Me.UiGroupBox1.Controls.Add(Me.dt_DateIn_From)
        Me.UiGroupBox1.Controls.Add(Me.chk_Decline)
        Me.UiGroupBox1.Controls.Add(Me.chk_Compl)
        Me.UiGroupBox1.Controls.Add(Me.chk_Process)
        Me.UiGroupBox1.Controls.Add(Me.chk_Get)
        Me.UiGroupBox1.Controls.Add(Me.chk_Wait)
        Me.UiGroupBox1.Controls.Add(Me.Label4)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(642, 80)
        Me.UiGroupBox1.TabIndex = 2
        Me.UiGroupBox1.Text = "Κριτήρια Αναζήτησης"
        '
        'txt_AA
        '
        Me.txt_AA.AcceptsReturn = True
        Me.txt_AA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_AA.Location = New System.Drawing.Point(422, 39)
        Me.txt_AA.Name = "txt_AA"
        Me.txt_AA.Size = New System.Drawing.Size(69, 20)
        Me.txt_AA.TabIndex = 15
        Me.txt_AA.Text = "Α"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(442, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Α/Α"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(534, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 14)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Ημ/νία Εισαγωγής"
        '
        'ubt_Clear
        '
        Me.ubt_Clear.Icon = CType(resources.GetObject("ubt_Clear.Icon"), System.Drawing.Icon)
        Me.ubt_Clear.Location = New System.Drawing.Point(377, 36)
        Me.ubt_Clear.Name = "ubt_Clear"
        Me.ubt_Clear.Size = New System.Drawing.Size(24, 25)
        Me.ubt_Clear.TabIndex = 13
        Me.ubt_Clear.ToolTipText = "Καθαρισμός Τιμών"
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Location = New System.Drawing.Point(498, 7)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(2, 65)
        Me.UiGroupBox4.TabIndex = 96
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Location = New System.Drawing.Point(413, 7)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(2, 65)
        Me.UiGroupBox3.TabIndex = 96
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Location = New System.Drawing.Point(272, 7)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(2, 65)
        Me.UiGroupBox2.TabIndex = 96
        '
        'chk_outOfDate
        '
        Me.chk_outOfDate.Location = New System.Drawing.Point(284, 51)
        Me.chk_outOfDate.Name = "chk_outOfDate"
        Me.chk_outOfDate.Size = New System.Drawing.Size(89, 17)
        Me.chk_outOfDate.TabIndex = 12
        Me.chk_outOfDate.Text = "Εκπρόθεσμα"
        '
        'chk_inTime
        '
        Me.chk_inTime.Location = New System.Drawing.Point(284, 28)
        Me.chk_inTime.Name = "chk_inTime"
        Me.chk_inTime.Size = New System.Drawing.Size(89, 17)
        Me.chk_inTime.TabIndex = 10
        Me.chk_inTime.Text = "Εμπρόθεσμα"
        '
        'dt_DateIn_To
        '
        Me.dt_DateIn_To.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dt_DateIn_To.BindableValue = New Date(2009, 9, 29, 0, 0, 0, 0)
        Me.dt_DateIn_To.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.dt_DateIn_To.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn_To.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_DateIn_To.EditStyle = Janus.Windows.CalendarCombo.EditStyle.ComboButton
        Me.dt_DateIn_To.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.dt_DateIn_To.Location = New System.Drawing.Point(538, 53)
        Me.dt_DateIn_To.Name = "dt_DateIn_To"
        Me.dt_DateIn_To.Nullable = True
        Me.dt_DateIn_To.NullButtonText = "Κενή"
        Me.dt_DateIn_To.ReadOnly = False
        Me.dt_DateIn_To.ShowNullButton = True
        Me.dt_DateIn_To.ShowTodayButton = True
        Me.dt_DateIn_To.Size = New System.Drawing.Size(98, 24)
        Me.dt_DateIn_To.TabIndex = 20
        Me.dt_DateIn_To.TodayButtonText = "Σήμερα"
        '
        'dt_DateIn_From
        '
        Me.dt_DateIn_From.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dt_DateIn_From.BindableValue = New Date(2009, 9, 29, 0, 0, 0, 0)
        Me.dt_DateIn_From.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.dt_DateIn_From.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn_From.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_DateIn_From.EditStyle = Janus.Windows.CalendarCombo.EditStyle.ComboButton
        Me.dt_DateIn_From.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.dt_DateIn_From.Location = New System.Drawing.Point(538, 28)
        Me.dt_DateIn_From.Name = "dt_DateIn_From"
        Me.dt_DateIn_From.Nullable = True
        Me.dt_DateIn_From.NullButtonText = "Κενή"
        Me.dt_DateIn_From.ReadOnly = False
        Me.dt_DateIn_From.ShowNullButton = True
        Me.dt_DateIn_From.ShowTodayButton = True
        Me.dt_DateIn_From.Size = New System.Drawing.Size(98, 24)
        Me.dt_DateIn_From.TabIndex = 18
        Me.dt_DateIn_From.TodayButtonText = "Σήμερα"
        '
        'chk_Decline
        '
        Me.chk_Decline.Location = New System.Drawing.Point(195, 51)
        Me.chk_Decline.Name = "chk_Decline"
        Me.chk_Decline.Size = New System.Drawing.Size(76, 17)
        Me.chk_Decline.TabIndex = 8
        Me.chk_Decline.Text = "Απόρριψη"
        '
        'chk_Compl
        '
        Me.chk_Compl.Location = New System.Drawing.Point(108, 51)
        Me.chk_Compl.Name = "chk_Compl"
        Me.chk_Compl.Size = New System.Drawing.Size(76, 17)
        Me.chk_Compl.TabIndex = 6
        Me.chk_Compl.Text = "Έκλεισε"
        '
        'chk_Process
        '
        Me.chk_Process.Location = New System.Drawing.Point(108, 28)
        Me.chk_Process.Name = "chk_Process"
        Me.chk_Process.Size = New System.Drawing.Size(83, 17)
        Me.chk_Process.TabIndex = 4
        Me.chk_Process.Text = "Προς Διεκπ."
        '
        'chk_Get
        '
        Me.chk_Get.Location = New System.Drawing.Point(10, 51)
        Me.chk_Get.Name = "chk_Get"
        Me.chk_Get.Size = New System.Drawing.Size(93, 17)
        Me.chk_Get.TabIndex = 2
        Me.chk_Get.Text = "Παραλήφθηκε"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(509, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Από"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(506, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 94
        Me.Label5.Text = "Έως"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ubt_Search
        '
        Me.ubt_Search.Icon = CType(resources.GetObject("ubt_Search.Icon"), System.Drawing.Icon)
        Me.ubt_Search.ImageSize = New System.Drawing.Size(24, 24)
        Me.ubt_Search.Location = New System.Drawing.Point(650, 19)
        Me.ubt_Search.Name = "ubt_Search"
        Me.ubt_Search.Size = New System.Drawing.Size(46, 34)
        Me.ubt_Search.TabIndex = 0
        Me.ubt_Search.ToolTipText = "Αναζήτηση"
        '
        'chk_All
        '
        Me.chk_All.Location = New System.Drawing.Point(650, 60)
        Me.chk_All.Name = "chk_All"
        Me.chk_All.Size = New System.Drawing.Size(46, 17)
        Me.chk_All.TabIndex = 1
        Me.chk_All.Text = "Όλα"
        '
        'ubt_Help
        '
        Me.ubt_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ubt_Help.Icon = CType(resources.GetObject("ubt_Help.Icon"), System.Drawing.Icon)
        Me.ubt_Help.Location = New System.Drawing.Point(709, 7)
        Me.ubt_Help.Name = "ubt_Help"
        Me.ubt_Help.Size = New System.Drawing.Size(23, 25)
        Me.ubt_Help.TabIndex = 9
        '
        'frm_Print_GMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 440)
        Me.Controls.Add(Me.ubt_Help)
        Me.Controls.Add(Me.ubt_Search)
        Me.Controls.Add(Me.chk_All)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.chk_Show_Tooltips)
        Me.Controls.Add(Me.ubt_Print)
        Me.Controls.Add(Me.ubt_Refresh)
        Me.Controls.Add(Me.MainMap)
        Me.Controls.Add(Me.ubt_Exit)
        Me.Controls.Add(Me.ubt_Confirm)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(500, 370)
        Me.Name = "frm_Print_GMap"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Γεωγραφική Προβολή Αιτημάτων"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ubt_Confirm As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Exit As Janus.Windows.EditControls.UIButton
    Friend WithEvents MainMap As System.Windows.Forms.GMapControl
    Friend WithEvents ubt_Refresh As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Print As Janus.Windows.EditControls.UIButton
    Friend WithEvents chk_Show_Tooltips As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chk_Wait As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chk_Get As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chk_Process As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chk_Compl As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chk_Decline As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents ubt_Search As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dt_DateIn_To As Torlafen_SelectDate
    Friend WithEvents dt_DateIn_From As Torlafen_SelectDate
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chk_All As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chk_inTime As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chk_outOfDate As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ubt_Clear As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txt_AA As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ubt_Help As Janus.Windows.EditControls.UIButton
End Class
