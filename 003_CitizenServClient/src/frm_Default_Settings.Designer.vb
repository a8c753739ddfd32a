<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Default_Settings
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

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim StringFormat2 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim StringFormat3 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim StringFormat4 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim StringFormat5 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim StringFormat6 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim StringFormat7 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Default_Settings))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.cmb_Key = New Janus.Windows.EditControls.UIComboBox
        Me.cmb_Dieyth = New Janus.Windows.EditControls.UIComboBox
        Me.cmb_SubFolder = New Janus.Windows.EditControls.UIComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmb_Folder = New Janus.Windows.EditControls.UIComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmb_Dep = New Janus.Windows.EditControls.UIComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb_Service = New Janus.Windows.EditControls.UIComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmb_Status = New Janus.Windows.EditControls.UIComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.bt_Cancel = New Janus.Windows.EditControls.UIButton
        Me.bt_Save = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label6 = New System.Windows.Forms.Label
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.cmb_Key)
        Me.UiGroupBox1.Controls.Add(Me.cmb_Dieyth)
        Me.UiGroupBox1.Controls.Add(Me.cmb_SubFolder)
        Me.UiGroupBox1.Controls.Add(Me.Label11)
        Me.UiGroupBox1.Controls.Add(Me.cmb_Folder)
        Me.UiGroupBox1.Controls.Add(Me.Label13)
        Me.UiGroupBox1.Controls.Add(Me.cmb_Dep)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.cmb_Service)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.cmb_Status)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Controls.Add(Me.Label4)
        Me.UiGroupBox1.Location = New System.Drawing.Point(17, 14)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(280, 222)
        Me.UiGroupBox1.TabIndex = 238
        Me.UiGroupBox1.Text = "Στοιχεία Πρωτοκόλλησης"
        '
        'cmb_Key
        '
        Me.cmb_Key.Location = New System.Drawing.Point(83, 187)
        Me.cmb_Key.Name = "cmb_Key"
        Me.cmb_Key.Size = New System.Drawing.Size(177, 21)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Key.StringFormat = StringFormat1
        Me.cmb_Key.TabIndex = 237
        '
        'cmb_Dieyth
        '
        Me.cmb_Dieyth.Location = New System.Drawing.Point(83, 25)
        Me.cmb_Dieyth.Name = "cmb_Dieyth"
        Me.cmb_Dieyth.Size = New System.Drawing.Size(177, 21)
        StringFormat2.Alignment = System.Drawing.StringAlignment.Near
        StringFormat2.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat2.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat2.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat2.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Dieyth.StringFormat = StringFormat2
        Me.cmb_Dieyth.TabIndex = 237
        '
        'cmb_SubFolder
        '
        Me.cmb_SubFolder.Location = New System.Drawing.Point(83, 160)
        Me.cmb_SubFolder.Name = "cmb_SubFolder"
        Me.cmb_SubFolder.Size = New System.Drawing.Size(177, 21)
        StringFormat3.Alignment = System.Drawing.StringAlignment.Near
        StringFormat3.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat3.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat3.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat3.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_SubFolder.StringFormat = StringFormat3
        Me.cmb_SubFolder.TabIndex = 237
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(37, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 23)
        Me.Label11.TabIndex = 234
        Me.Label11.Text = "Στάδιο"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Folder
        '
        Me.cmb_Folder.Location = New System.Drawing.Point(83, 133)
        Me.cmb_Folder.Name = "cmb_Folder"
        Me.cmb_Folder.Size = New System.Drawing.Size(177, 21)
        StringFormat4.Alignment = System.Drawing.StringAlignment.Near
        StringFormat4.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat4.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat4.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat4.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Folder.StringFormat = StringFormat4
        Me.cmb_Folder.TabIndex = 237
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(17, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 16)
        Me.Label13.TabIndex = 235
        Me.Label13.Text = "Υπηρεσία"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Dep
        '
        Me.cmb_Dep.Location = New System.Drawing.Point(83, 106)
        Me.cmb_Dep.Name = "cmb_Dep"
        Me.cmb_Dep.Size = New System.Drawing.Size(177, 21)
        StringFormat5.Alignment = System.Drawing.StringAlignment.Near
        StringFormat5.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat5.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat5.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat5.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Dep.StringFormat = StringFormat5
        Me.cmb_Dep.TabIndex = 237
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(17, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 235
        Me.Label3.Text = "Φάκελος"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Service
        '
        Me.cmb_Service.Location = New System.Drawing.Point(83, 79)
        Me.cmb_Service.Name = "cmb_Service"
        Me.cmb_Service.Size = New System.Drawing.Size(177, 21)
        StringFormat6.Alignment = System.Drawing.StringAlignment.Near
        StringFormat6.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat6.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat6.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat6.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Service.StringFormat = StringFormat6
        Me.cmb_Service.TabIndex = 237
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 235
        Me.Label1.Text = "Διεύθυνση"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Status
        '
        Me.cmb_Status.Location = New System.Drawing.Point(83, 52)
        Me.cmb_Status.Name = "cmb_Status"
        Me.cmb_Status.Size = New System.Drawing.Size(177, 21)
        StringFormat7.Alignment = System.Drawing.StringAlignment.Near
        StringFormat7.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat7.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat7.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat7.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Status.StringFormat = StringFormat7
        Me.cmb_Status.TabIndex = 237
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(17, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 236
        Me.Label2.Text = "Τμήμα"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 189)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 236
        Me.Label5.Text = "Κλειδί"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(2, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 16)
        Me.Label4.TabIndex = 236
        Me.Label4.Text = "Υποφάκελος"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Cancel.Location = New System.Drawing.Point(233, 292)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(94, 24)
        Me.bt_Cancel.TabIndex = 5
        Me.bt_Cancel.Text = "Κλείσιμο"
        '
        'bt_Save
        '
        Me.bt_Save.Location = New System.Drawing.Point(8, 293)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(94, 23)
        Me.bt_Save.TabIndex = 6
        Me.bt_Save.Text = "Αποθήκευση"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.Label6)
        Me.UiGroupBox2.Controls.Add(Me.UiGroupBox1)
        Me.UiGroupBox2.Location = New System.Drawing.Point(8, 7)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(317, 279)
        Me.UiGroupBox2.TabIndex = 239
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Info
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(17, 239)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(279, 36)
        Me.Label6.TabIndex = 239
        Me.Label6.Text = "            Αδύνατη σύνδεση με βάση Πρωτοκόλλου. Πρέπει να επανακαθορίσε" & _
            "τε."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.Visible = False
        '
        'frm_Default_Settings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(335, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.bt_Save)
        Me.Controls.Add(Me.bt_Cancel)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Default_Settings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Προεπιλεγμένες Τιμές"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmb_Folder As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmb_Dep As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmb_Service As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmb_Status As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmb_Dieyth As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_SubFolder As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmb_Key As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bt_Cancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
End Class
