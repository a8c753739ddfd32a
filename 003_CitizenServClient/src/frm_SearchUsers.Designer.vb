<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SearchUsers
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
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim GridEXColumn1 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn2 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn3 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Me.mnu_Delete = New System.Windows.Forms.ContextMenu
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
        Me.cmb_Count = New Janus.Windows.EditControls.UIComboBox
        Me.bt_Clear = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_Name = New System.Windows.Forms.TextBox
        Me.bt_Search = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_UserName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_UserFullName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_UserPass = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chk_Roles = New System.Windows.Forms.CheckedListBox
        Me.bt_Save = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton8, Me.ToolBarButton6, Me.ToolBarButton7})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(584, 28)
        Me.ToolBar1.TabIndex = 5
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Text = "Νέο"
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "NEW"
        Me.ToolBarButton1.ToolTipText = "Νέο"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Text = "Διόρθωση"
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "EDIT"
        Me.ToolBarButton2.ToolTipText = "Διόρθωση"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Text = "Καρτέλα"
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
        Me.ToolBarButton5.Text = "Ανανέωση"
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Tag = "REFRESH"
        Me.ToolBarButton5.ToolTipText = "Ανανέωση"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Text = "Βοήθεια"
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
        Me.ToolBarButton7.Text = "Κλείσιμο"
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Tag = "CLOSE"
        Me.ToolBarButton7.ToolTipText = "Κλείσιμο"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(584, 322)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmb_Count)
        Me.TabPage1.Controls.Add(Me.bt_Clear)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txt_Name)
        Me.TabPage1.Controls.Add(Me.bt_Search)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(576, 296)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Αναζήτηση (F8)"
        '
        'cmb_Count
        '
        Me.cmb_Count.Location = New System.Drawing.Point(228, 88)
        Me.cmb_Count.Name = "cmb_Count"
        Me.cmb_Count.Size = New System.Drawing.Size(88, 20)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Count.StringFormat = StringFormat1
        Me.cmb_Count.TabIndex = 7
        Me.cmb_Count.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'bt_Clear
        '
        Me.bt_Clear.Location = New System.Drawing.Point(473, 218)
        Me.bt_Clear.Name = "bt_Clear"
        Me.bt_Clear.Size = New System.Drawing.Size(75, 23)
        Me.bt_Clear.TabIndex = 8
        Me.bt_Clear.Text = "Καθαρισμός"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(88, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Πλήθος Αποτελεσμάτων"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Name
        '
        Me.txt_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Name.Location = New System.Drawing.Point(228, 56)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(156, 20)
        Me.txt_Name.TabIndex = 3
        '
        'bt_Search
        '
        Me.bt_Search.Location = New System.Drawing.Point(473, 250)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(75, 24)
        Me.bt_Search.TabIndex = 9
        Me.bt_Search.Text = "Αναζήτηση"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(136, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ονοματεπώνυμο"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GridEX1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(576, 296)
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
        GridEXColumn1.Caption = "Κωδικός"
        GridEXColumn1.DataMember = "UserID"
        GridEXColumn1.Key = "UserID"
        GridEXColumn1.Width = 60
        GridEXColumn2.Caption = "Όνομα Χρήστη"
        GridEXColumn2.DataMember = "UserName"
        GridEXColumn2.Key = "UserName"
        GridEXColumn2.Width = 150
        GridEXColumn3.Caption = "Ονοματεπώνυμο"
        GridEXColumn3.DataMember = "UserFullName"
        GridEXColumn3.Key = "UserFullName"
        GridEXColumn3.Width = 250
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn1)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn2)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn3)
        Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(0, 0)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.GridEX1.Size = New System.Drawing.Size(576, 296)
        Me.GridEX1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.txt_UserName)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.txt_UserFullName)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.txt_UserPass)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.chk_Roles)
        Me.TabPage3.Controls.Add(Me.bt_Save)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(576, 296)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Χρήστης"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "Όνομα Χρήστη"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserName
        '
        Me.txt_UserName.Location = New System.Drawing.Point(136, 20)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(200, 20)
        Me.txt_UserName.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Text = "Ονοματεπώνυμο"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserFullName
        '
        Me.txt_UserFullName.Location = New System.Drawing.Point(136, 48)
        Me.txt_UserFullName.Name = "txt_UserFullName"
        Me.txt_UserFullName.Size = New System.Drawing.Size(300, 20)
        Me.txt_UserFullName.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Text = "Κωδικός Πρόσβασης"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserPass
        '
        Me.txt_UserPass.Location = New System.Drawing.Point(136, 76)
        Me.txt_UserPass.Name = "txt_UserPass"
        Me.txt_UserPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_UserPass.Size = New System.Drawing.Size(200, 20)
        Me.txt_UserPass.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Text = "Ρόλοι"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_Roles
        '
        Me.chk_Roles.CheckOnClick = True
        Me.chk_Roles.DisplayMember = "RoleDescr"
        Me.chk_Roles.Location = New System.Drawing.Point(136, 104)
        Me.chk_Roles.Name = "chk_Roles"
        Me.chk_Roles.Size = New System.Drawing.Size(300, 140)
        Me.chk_Roles.TabIndex = 4
        '
        'bt_Save
        '
        Me.bt_Save.Location = New System.Drawing.Point(473, 250)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(75, 24)
        Me.bt_Save.TabIndex = 5
        Me.bt_Save.Text = "Αποθήκευση"
        '
        'frm_SearchUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 350)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar1)
        Me.KeyPreview = True
        Me.Name = "frm_SearchUsers"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Χρήστες"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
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
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmb_Count As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents bt_Clear As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Name As System.Windows.Forms.TextBox
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_UserFullName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_UserPass As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chk_Roles As System.Windows.Forms.CheckedListBox
    Friend WithEvents bt_Save As System.Windows.Forms.Button
End Class
