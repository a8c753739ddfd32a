<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SearchAitisi_Eidos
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
        Me.components = New System.ComponentModel.Container()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SearchAitisi_Eidos))
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout()
        ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        mnu_Delete = New System.Windows.Forms.ContextMenu()
        ToolBar1 = New System.Windows.Forms.ToolBar()
        ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        TabControl1 = New System.Windows.Forms.TabControl()
        TabPage1 = New System.Windows.Forms.TabPage()
        cmb_Aitisi_Categ = New TorlafenSelectTextBox()
        Label8 = New System.Windows.Forms.Label()
        cmb_Count = New Janus.Windows.EditControls.UIComboBox()
        bt_Clear = New System.Windows.Forms.Button()
        Label2 = New System.Windows.Forms.Label()
        txt_Name = New System.Windows.Forms.TextBox()
        bt_Search = New System.Windows.Forms.Button()
        Label1 = New System.Windows.Forms.Label()
        TabPage2 = New System.Windows.Forms.TabPage()
        GridEX1 = New Janus.Windows.GridEX.GridEX()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        TabPage2.SuspendLayout()
        CType(GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        '
        'ImageList1
        '
        ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImageList1.TransparentColor = System.Drawing.Color.Transparent
        ImageList1.Images.SetKeyName(0, "")
        ImageList1.Images.SetKeyName(1, "")
        ImageList1.Images.SetKeyName(2, "")
        ImageList1.Images.SetKeyName(3, "")
        ImageList1.Images.SetKeyName(4, "")
        ImageList1.Images.SetKeyName(5, "")
        ImageList1.Images.SetKeyName(6, "")
        ImageList1.Images.SetKeyName(7, "")
        '
        'ToolBar1
        '
        ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {ToolBarButton1, ToolBarButton2, ToolBarButton3, ToolBarButton4, ToolBarButton5, ToolBarButton8, ToolBarButton6, ToolBarButton7})
        ToolBar1.DropDownArrows = True
        ToolBar1.ImageList = ImageList1
        ToolBar1.Location = New System.Drawing.Point(0, 0)
        ToolBar1.Name = "ToolBar1"
        ToolBar1.ShowToolTips = True
        ToolBar1.Size = New System.Drawing.Size(584, 28)
        ToolBar1.TabIndex = 3
        '
        'ToolBarButton1
        '
        ToolBarButton1.ImageIndex = 0
        ToolBarButton1.Name = "ToolBarButton1"
        ToolBarButton1.Tag = "NEW"
        ToolBarButton1.ToolTipText = "Νέο"
        '
        'ToolBarButton2
        '
        ToolBarButton2.ImageIndex = 1
        ToolBarButton2.Name = "ToolBarButton2"
        ToolBarButton2.Tag = "EDIT"
        ToolBarButton2.ToolTipText = "Διόρθωση"
        '
        'ToolBarButton3
        '
        ToolBarButton3.ImageIndex = 3
        ToolBarButton3.Name = "ToolBarButton3"
        ToolBarButton3.Tag = "CARD"
        ToolBarButton3.ToolTipText = "Εναλλαγή Καρτέλα-Λίστα"
        '
        'ToolBarButton4
        '
        ToolBarButton4.Name = "ToolBarButton4"
        ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        ToolBarButton5.ImageIndex = 4
        ToolBarButton5.Name = "ToolBarButton5"
        ToolBarButton5.Tag = "REFRESH"
        ToolBarButton5.ToolTipText = "Ανανέωση"
        '
        'ToolBarButton8
        '
        ToolBarButton8.ImageIndex = 6
        ToolBarButton8.Name = "ToolBarButton8"
        ToolBarButton8.Tag = "HELP"
        ToolBarButton8.ToolTipText = "Βοήθεια"
        '
        'ToolBarButton6
        '
        ToolBarButton6.Name = "ToolBarButton6"
        ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        ToolBarButton7.ImageIndex = 5
        ToolBarButton7.Name = "ToolBarButton7"
        ToolBarButton7.Tag = "CLOSE"
        ToolBarButton7.ToolTipText = "Κλείσιμο"
        '
        'TabControl1
        '
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        TabControl1.Location = New System.Drawing.Point(0, 28)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New System.Drawing.Size(584, 322)
        TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        TabPage1.Controls.Add(cmb_Aitisi_Categ)
        TabPage1.Controls.Add(Label8)
        TabPage1.Controls.Add(cmb_Count)
        TabPage1.Controls.Add(bt_Clear)
        TabPage1.Controls.Add(Label2)
        TabPage1.Controls.Add(txt_Name)
        TabPage1.Controls.Add(bt_Search)
        TabPage1.Controls.Add(Label1)
        TabPage1.Location = New System.Drawing.Point(4, 22)
        TabPage1.Name = "TabPage1"
        TabPage1.Size = New System.Drawing.Size(576, 296)
        TabPage1.TabIndex = 0
        TabPage1.Text = "Αναζήτηση (F8)"
        '
        'cmb_Aitisi_Categ
        '
        cmb_Aitisi_Categ.BoundID = Nothing
        cmb_Aitisi_Categ.BoundText = ""
        cmb_Aitisi_Categ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        cmb_Aitisi_Categ.Location = New System.Drawing.Point(228, 88)
        cmb_Aitisi_Categ.Name = "cmb_Aitisi_Categ"
        cmb_Aitisi_Categ.ReadOnly = False
        cmb_Aitisi_Categ.Size = New System.Drawing.Size(184, 21)
        cmb_Aitisi_Categ.TabIndex = 5
        '
        'Label8
        '
        Label8.Location = New System.Drawing.Point(156, 92)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(68, 16)
        Label8.TabIndex = 86
        Label8.Text = "Κατηγορία"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Count
        '
        cmb_Count.Location = New System.Drawing.Point(228, 128)
        cmb_Count.Name = "cmb_Count"
        cmb_Count.Size = New System.Drawing.Size(88, 20)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        cmb_Count.StringFormat = StringFormat1
        cmb_Count.TabIndex = 7
        cmb_Count.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'bt_Clear
        '
        bt_Clear.Location = New System.Drawing.Point(473, 218)
        bt_Clear.Name = "bt_Clear"
        bt_Clear.Size = New System.Drawing.Size(75, 23)
        bt_Clear.TabIndex = 8
        bt_Clear.Text = "Καθαρισμός"
        '
        'Label2
        '
        Label2.Location = New System.Drawing.Point(88, 128)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(134, 23)
        Label2.TabIndex = 6
        Label2.Text = "Πλήθος Αποτελεσμάτων"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Name
        '
        txt_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txt_Name.Location = New System.Drawing.Point(228, 56)
        txt_Name.Name = "txt_Name"
        txt_Name.Size = New System.Drawing.Size(184, 20)
        txt_Name.TabIndex = 3
        '
        'bt_Search
        '
        bt_Search.Location = New System.Drawing.Point(473, 250)
        bt_Search.Name = "bt_Search"
        bt_Search.Size = New System.Drawing.Size(75, 24)
        bt_Search.TabIndex = 9
        bt_Search.Text = "Αναζήτηση"
        '
        'Label1
        '
        Label1.Location = New System.Drawing.Point(148, 56)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(76, 23)
        Label1.TabIndex = 2
        Label1.Text = "Περιγραφή"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        TabPage2.Controls.Add(GridEX1)
        TabPage2.Location = New System.Drawing.Point(4, 22)
        TabPage2.Name = "TabPage2"
        TabPage2.Size = New System.Drawing.Size(576, 296)
        TabPage2.TabIndex = 1
        TabPage2.Text = "Αποτελέσματα"
        TabPage2.Visible = False
        '
        'GridEX1
        '
        GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        GridEX1.AlternatingColors = True
        GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        GridEX1.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Εγ" & _
            "γραφή:|Από</RecordNavigator></LocalizableData>"
        GridEX1.ContextMenu = mnu_Delete
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        GridEX1.DesignTimeLayout = GridEXLayout2
        GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
        GridEX1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        GridEX1.GroupByBoxVisible = False
        GridEX1.Location = New System.Drawing.Point(0, 0)
        GridEX1.Name = "GridEX1"
        GridEX1.RecordNavigator = True
        GridEX1.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        GridEX1.Size = New System.Drawing.Size(576, 296)
        GridEX1.TabIndex = 0
        '
        'frm_SearchAitisi_Eidos
        '
        AcceptButton = bt_Search
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(584, 350)
        Controls.Add(TabControl1)
        Controls.Add(ToolBar1)
        KeyPreview = True
        Name = "frm_SearchAitisi_Eidos"
        ShowIcon = False
        ShowInTaskbar = False
        Text = "Είδη Πιστοποιητικών"
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage1.PerformLayout()
        TabPage2.ResumeLayout(False)
        CType(GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()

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
    Friend WithEvents cmb_Aitisi_Categ As TorlafenSelectTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmb_Count As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents bt_Clear As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Name As System.Windows.Forms.TextBox
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
End Class
