Imports Janus.Windows.GridEX

Partial Class Image_To_Base_And_Re
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents pd As System.Drawing.Printing.PrintDocument
    Friend WithEvents pp As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents VScrollBar2 As System.Windows.Forms.VScrollBar
    Friend WithEvents HScrollBar2 As System.Windows.Forms.HScrollBar
    Friend WithEvents imgSave As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents StBar As System.Windows.Forms.StatusBar
    Friend WithEvents txt_Name As System.Windows.Forms.TextBox
    Friend WithEvents bt_SaveDB As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Find As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bt_Delete As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ubt_SaveFilePathDB As Janus.Windows.EditControls.UIButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ubt_Scanner_App As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Del_GridEx As Janus.Windows.EditControls.UIButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Image_To_Base_And_Re))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ubt_Del_GridEx = New Janus.Windows.EditControls.UIButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.bt_Delete = New Janus.Windows.EditControls.UIButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PBox = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ubt_SaveFilePathDB = New Janus.Windows.EditControls.UIButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bt_Find = New Janus.Windows.EditControls.UIButton()
        Me.bt_SaveDB = New Janus.Windows.EditControls.UIButton()
        Me.txt_Name = New System.Windows.Forms.TextBox()
        Me.VScrollBar2 = New System.Windows.Forms.VScrollBar()
        Me.HScrollBar2 = New System.Windows.Forms.HScrollBar()
        Me.imgSave = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.pd = New System.Drawing.Printing.PrintDocument()
        Me.pp = New System.Windows.Forms.PrintPreviewDialog()
        Me.StBar = New System.Windows.Forms.StatusBar()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ubt_Scanner_App = New Janus.Windows.EditControls.UIButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.imgSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(-1, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(625, 448)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ubt_Del_GridEx)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.GridEX1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(617, 422)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Αρχεία Αποθηκευμένα"
        '
        'ubt_Del_GridEx
        '
        Me.ubt_Del_GridEx.Location = New System.Drawing.Point(16, 12)
        Me.ubt_Del_GridEx.Name = "ubt_Del_GridEx"
        Me.ubt_Del_GridEx.Size = New System.Drawing.Size(120, 24)
        Me.ubt_Del_GridEx.TabIndex = 7
        Me.ubt_Del_GridEx.Text = "Διαγραφή Αρχείου"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(8, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(600, 39)
        Me.Label4.TabIndex = 6
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Εγγ" & _
            "ραφή:|Από</RecordNavigator></LocalizableData>"
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout2
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 52)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(600, 364)
        Me.GridEX1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.bt_Delete)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(617, 422)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Προεπισκόπηση - Εκτύπωση"
        '
        'bt_Delete
        '
        Me.bt_Delete.Location = New System.Drawing.Point(16, 12)
        Me.bt_Delete.Name = "bt_Delete"
        Me.bt_Delete.Size = New System.Drawing.Size(120, 24)
        Me.bt_Delete.TabIndex = 5
        Me.bt_Delete.Text = "Διαγραφή Αρχείου"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(8, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(600, 39)
        Me.Label2.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PBox)
        Me.Panel1.Location = New System.Drawing.Point(8, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 364)
        Me.Panel1.TabIndex = 0
        '
        'PBox
        '
        Me.PBox.Location = New System.Drawing.Point(8, 8)
        Me.PBox.Name = "PBox"
        Me.PBox.Size = New System.Drawing.Size(64, 56)
        Me.PBox.TabIndex = 0
        Me.PBox.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ubt_Scanner_App)
        Me.TabPage1.Controls.Add(Me.ubt_SaveFilePathDB)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.bt_Find)
        Me.TabPage1.Controls.Add(Me.bt_SaveDB)
        Me.TabPage1.Controls.Add(Me.txt_Name)
        Me.TabPage1.Controls.Add(Me.VScrollBar2)
        Me.TabPage1.Controls.Add(Me.HScrollBar2)
        Me.TabPage1.Controls.Add(Me.imgSave)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(617, 422)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Αποθήκευση Αρχείων"
        '
        'ubt_SaveFilePathDB
        '
        Me.ubt_SaveFilePathDB.Location = New System.Drawing.Point(360, 48)
        Me.ubt_SaveFilePathDB.Name = "ubt_SaveFilePathDB"
        Me.ubt_SaveFilePathDB.Size = New System.Drawing.Size(240, 24)
        Me.ubt_SaveFilePathDB.TabIndex = 8
        Me.ubt_SaveFilePathDB.Text = "Αποθήκευση Διαδρομής Αρχείου σε Βάση"
        Me.ubt_SaveFilePathDB.ToolTipText = "Αποθήκευση"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(16, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 3)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(352, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Περιγραφή"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_Find
        '
        Me.bt_Find.Location = New System.Drawing.Point(16, 12)
        Me.bt_Find.Name = "bt_Find"
        Me.bt_Find.Size = New System.Drawing.Size(105, 24)
        Me.bt_Find.TabIndex = 4
        Me.bt_Find.Text = "Εύρεση Αρχείου"
        Me.bt_Find.ToolTipText = "Εύρεση Αρχείου"
        '
        'bt_SaveDB
        '
        Me.bt_SaveDB.Location = New System.Drawing.Point(16, 48)
        Me.bt_SaveDB.Name = "bt_SaveDB"
        Me.bt_SaveDB.Size = New System.Drawing.Size(184, 24)
        Me.bt_SaveDB.TabIndex = 6
        Me.bt_SaveDB.Text = "Αποθήκευση Αρχείου σε Βάση"
        Me.bt_SaveDB.ToolTipText = "Αποθήκευση"
        '
        'txt_Name
        '
        Me.txt_Name.Location = New System.Drawing.Point(421, 16)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(179, 20)
        Me.txt_Name.TabIndex = 5
        '
        'VScrollBar2
        '
        Me.VScrollBar2.Location = New System.Drawing.Point(592, 88)
        Me.VScrollBar2.Name = "VScrollBar2"
        Me.VScrollBar2.Size = New System.Drawing.Size(16, 312)
        Me.VScrollBar2.TabIndex = 6
        Me.VScrollBar2.Visible = False
        '
        'HScrollBar2
        '
        Me.HScrollBar2.Location = New System.Drawing.Point(8, 400)
        Me.HScrollBar2.Name = "HScrollBar2"
        Me.HScrollBar2.Size = New System.Drawing.Size(584, 16)
        Me.HScrollBar2.TabIndex = 5
        Me.HScrollBar2.Visible = False
        '
        'imgSave
        '
        Me.imgSave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgSave.Location = New System.Drawing.Point(8, 88)
        Me.imgSave.Name = "imgSave"
        Me.imgSave.Size = New System.Drawing.Size(584, 312)
        Me.imgSave.TabIndex = 4
        Me.imgSave.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(127, 15)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(208, 20)
        Me.TextBox1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(600, 76)
        Me.Label3.TabIndex = 12
        '
        'pp
        '
        Me.pp.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.pp.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.pp.ClientSize = New System.Drawing.Size(400, 300)
        Me.pp.Enabled = True
        Me.pp.Icon = CType(resources.GetObject("pp.Icon"), System.Drawing.Icon)
        Me.pp.Name = "pp"
        Me.pp.Visible = False
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 452)
        Me.StBar.Name = "StBar"
        Me.StBar.Size = New System.Drawing.Size(624, 20)
        Me.StBar.TabIndex = 10
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        '
        'ubt_Scanner_App
        '
        Me.ubt_Scanner_App.Icon = CType(resources.GetObject("ubt_Scanner_App.Icon"), System.Drawing.Icon)
        Me.ubt_Scanner_App.Location = New System.Drawing.Point(221, 48)
        Me.ubt_Scanner_App.Name = "ubt_Scanner_App"
        Me.ubt_Scanner_App.Size = New System.Drawing.Size(134, 24)
        Me.ubt_Scanner_App.TabIndex = 14
        Me.ubt_Scanner_App.Text = "Εφαρμογή Scanner"
        Me.ubt_Scanner_App.Visible = False
        '
        'Image_To_Base_And_Re
        '
        Me.Controls.Add(Me.StBar)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Image_To_Base_And_Re"
        Me.Size = New System.Drawing.Size(624, 472)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.imgSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
