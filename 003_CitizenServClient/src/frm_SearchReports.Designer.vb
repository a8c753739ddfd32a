Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SearchReports
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Name As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents bt_Clear As System.Windows.Forms.Button
    Friend WithEvents cmb_Count As Janus.Windows.EditControls.UIComboBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tbt_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Edit As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Card As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Refresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmb_Application As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnu_Delete As System.Windows.Forms.ContextMenu

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEX1_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_SearchReports))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Name = New System.Windows.Forms.TextBox
        Me.bt_Search = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cmb_Application = New Janus.Windows.EditControls.UIComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb_Count = New Janus.Windows.EditControls.UIComboBox
        Me.bt_Clear = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.mnu_Delete = New System.Windows.Forms.ContextMenu
        Me.tbt_New = New System.Windows.Forms.ToolBarButton
        Me.tbt_Edit = New System.Windows.Forms.ToolBarButton
        Me.tbt_Card = New System.Windows.Forms.ToolBarButton
        Me.tbt_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tbt_Refresh = New System.Windows.Forms.ToolBarButton
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(104, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Όνομα"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Name
        '
        Me.txt_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Name.Location = New System.Drawing.Point(168, 36)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(156, 21)
        Me.txt_Name.TabIndex = 3
        Me.txt_Name.Text = ""
        '
        'bt_Search
        '
        Me.bt_Search.Location = New System.Drawing.Point(548, 261)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.TabIndex = 9
        Me.bt_Search.Text = "Αναζήτηση"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(651, 328)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmb_Application)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cmb_Count)
        Me.TabPage1.Controls.Add(Me.bt_Clear)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txt_Name)
        Me.TabPage1.Controls.Add(Me.bt_Search)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(643, 302)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Αναζήτηση (F8)"
        '
        'cmb_Application
        '
        Me.cmb_Application.Location = New System.Drawing.Point(168, 64)
        Me.cmb_Application.Name = "cmb_Application"
        Me.cmb_Application.Size = New System.Drawing.Size(156, 21)
        Me.cmb_Application.TabIndex = 5
        Me.cmb_Application.Visible = False
        Me.cmb_Application.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(104, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Εφαρμογή"
        Me.Label3.Visible = False
        '
        'cmb_Count
        '
        Me.cmb_Count.Location = New System.Drawing.Point(168, 92)
        Me.cmb_Count.Name = "cmb_Count"
        Me.cmb_Count.Size = New System.Drawing.Size(88, 21)
        Me.cmb_Count.TabIndex = 7
        Me.cmb_Count.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'bt_Clear
        '
        Me.bt_Clear.Location = New System.Drawing.Point(548, 229)
        Me.bt_Clear.Name = "bt_Clear"
        Me.bt_Clear.TabIndex = 8
        Me.bt_Clear.Text = "Καθαρισμός"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Πλήθος Αποτελεσμάτων"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GridEX1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(643, 302)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Αποτελέσματα"
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX1.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Εγγραφή:|Από</RecordNavigator></LocalizableData>"
        Me.GridEX1.ContextMenu = Me.mnu_Delete
        GridEX1_DesignTimeLayout.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""ReportID""><Caption>Κωδικός</Caption><DataMember>ReportID</DataMember><Key>ReportID</Key><Position>0</Position><Visible>False</Visible><Width>104</Width></Column0><Column1 ID=""ReportTitle""><Caption>Ονομασία</Caption><DataMember>ReportTitle</DataMember><Key>ReportTitle</Key><Position>1</Position><Width>381</Width></Column1></Columns><GroupCondition ID="""" /></RootTable></GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEX1_DesignTimeLayout
        Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(0, 0)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.GridEX1.Size = New System.Drawing.Size(643, 302)
        Me.GridEX1.TabIndex = 0
        '
        'tbt_New
        '
        Me.tbt_New.ImageIndex = 0
        Me.tbt_New.Tag = "NEW"
        Me.tbt_New.ToolTipText = "Νέο"
        '
        'tbt_Edit
        '
        Me.tbt_Edit.ImageIndex = 1
        Me.tbt_Edit.Tag = "EDIT"
        Me.tbt_Edit.ToolTipText = "Διόρθωση"
        '
        'tbt_Card
        '
        Me.tbt_Card.ImageIndex = 3
        Me.tbt_Card.Tag = "CARD"
        Me.tbt_Card.ToolTipText = "Εναλλαγή Καρτέλα-Λίστα"
        '
        'tbt_Sep1
        '
        Me.tbt_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbt_Refresh
        '
        Me.tbt_Refresh.ImageIndex = 4
        Me.tbt_Refresh.Tag = "REFRESH"
        Me.tbt_Refresh.ToolTipText = "Ανανέωση"
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton8, Me.ToolBarButton6, Me.ToolBarButton7})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(651, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 7
        Me.ToolBarButton1.Tag = "NEW"
        Me.ToolBarButton1.ToolTipText = "Νέο"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Tag = "EDIT"
        Me.ToolBarButton2.ToolTipText = "Διόρθωση"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 3
        Me.ToolBarButton3.Tag = "CARD"
        Me.ToolBarButton3.ToolTipText = "Εναλλαγή Καρτέλα-Λίστα"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Tag = "REFRESH"
        Me.ToolBarButton5.ToolTipText = "Ανανέωση"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 6
        Me.ToolBarButton8.Tag = "HELP"
        Me.ToolBarButton8.ToolTipText = "Βοήθεια"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 5
        Me.ToolBarButton7.Tag = "CLOSE"
        Me.ToolBarButton7.ToolTipText = "Κλείσιμο"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frm_SearchReports
        '
        Me.AcceptButton = Me.bt_Search
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(651, 356)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_SearchReports"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Εκτυπώσεις"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
