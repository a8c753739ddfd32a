<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SelectReport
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
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents grd_Reports As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_ReportType As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_Print As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_PrintPre As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grd_Parameters As Janus.Windows.GridEX.GridEX
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_SelectReport))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grd_Reports = New Janus.Windows.GridEX.GridEX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_ReportType = New Janus.Windows.EditControls.UIComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.bt_Print = New Janus.Windows.EditControls.UIButton()
        Me.bt_PrintPre = New Janus.Windows.EditControls.UIButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grd_Parameters = New Janus.Windows.GridEX.GridEX()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2.SuspendLayout()
        CType(Me.grd_Reports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.grd_Parameters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grd_Reports)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmb_ReportType)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(652, 200)
        Me.Panel2.TabIndex = 7
        '
        'grd_Reports
        '
        Me.grd_Reports.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grd_Reports.AlternatingColors = True
        Me.grd_Reports.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.grd_Reports.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""ReportID"">" & _
            "<Caption>Κωδικός</Caption><DataMember>ReportID</DataMember><Key>ReportID</Key><Po" & _
            "sition>0</Position><Visible>False</Visible></Column0><Column1 ID=""ReportTitle""><" & _
            "Caption>Τίτλος</Caption><DataMember>ReportTitle</DataMember><Key>ReportTitle</Key" & _
            "><Position>1</Position><Width>456</Width></Column1><Column2 ID=""ReportFileName""" & _
            "><Caption>Αρχείο</Caption><DataMember>ReportFileName</DataMember><Key>ReportFileN" & _
            "ame</Key><Position>2</Position><Width>161</Width></Column2></Columns><GroupCondit" & _
            "ion ID="""" /><SortKeys Collection=""true""><SortKey0 ID=""SortKey0""><ColIndex>1" & _
            "</ColIndex><SortOrder>Descending</SortOrder></SortKey0></SortKeys></RootTable></G" & _
            "ridEXLayoutData>"
        Me.grd_Reports.DesignTimeLayout = GridEXLayout1
        Me.grd_Reports.GroupByBoxVisible = False
        Me.grd_Reports.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grd_Reports.Location = New System.Drawing.Point(8, 34)
        Me.grd_Reports.Name = "grd_Reports"
        Me.grd_Reports.Size = New System.Drawing.Size(636, 160)
        Me.grd_Reports.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Τύπος Αναφοράς"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_ReportType
        '
        Me.cmb_ReportType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_ReportType.Location = New System.Drawing.Point(104, 6)
        Me.cmb_ReportType.Name = "cmb_ReportType"
        Me.cmb_ReportType.Size = New System.Drawing.Size(124, 21)
        Me.cmb_ReportType.TabIndex = 4
        Me.cmb_ReportType.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.bt_Print)
        Me.Panel1.Controls.Add(Me.bt_PrintPre)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.grd_Parameters)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 206)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(652, 248)
        Me.Panel1.TabIndex = 8
        '
        'bt_Print
        '
        Me.bt_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Print.Image = CType(resources.GetObject("bt_Print.Image"), System.Drawing.Image)
        Me.bt_Print.Location = New System.Drawing.Point(432, 212)
        Me.bt_Print.Name = "bt_Print"
        Me.bt_Print.Size = New System.Drawing.Size(92, 28)
        Me.bt_Print.TabIndex = 10
        Me.bt_Print.Text = "Εκτύπωση"
        '
        'bt_PrintPre
        '
        Me.bt_PrintPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_PrintPre.Image = CType(resources.GetObject("bt_PrintPre.Image"), System.Drawing.Image)
        Me.bt_PrintPre.Location = New System.Drawing.Point(532, 212)
        Me.bt_PrintPre.Name = "bt_PrintPre"
        Me.bt_PrintPre.Size = New System.Drawing.Size(112, 28)
        Me.bt_PrintPre.TabIndex = 9
        Me.bt_PrintPre.Text = "Προεπισκόπιση"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Παράμετροι"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grd_Parameters
        '
        Me.grd_Parameters.AlternatingColors = True
        Me.grd_Parameters.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.grd_Parameters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd_Parameters.CardCaptionFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.grd_Parameters.CardColumnHeaderFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd_Parameters.CardColumnHeaderFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.grd_Parameters.CardWidth = 608
        GridEXLayout2.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""test""><Cap" & _
            "tion>test</Caption><DataMember>test</DataMember><Key>test</Key><Position>0</Posit" & _
            "ion></Column0></Columns><GroupCondition ID="""" /></RootTable></GridEXLayoutData>"
        Me.grd_Parameters.DesignTimeLayout = GridEXLayout2
        Me.grd_Parameters.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.grd_Parameters.GroupByBoxVisible = False
        Me.grd_Parameters.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grd_Parameters.Location = New System.Drawing.Point(8, 24)
        Me.grd_Parameters.Name = "grd_Parameters"
        Me.grd_Parameters.Size = New System.Drawing.Size(636, 182)
        Me.grd_Parameters.TabIndex = 8
        Me.grd_Parameters.View = Janus.Windows.GridEX.View.CardView
        '
        'Splitter1
        '
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 200)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(652, 6)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'frm_SelectReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(652, 454)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frm_SelectReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Επιλογή Εκτύπωσης"
        Me.Panel2.ResumeLayout(False)
        CType(Me.grd_Reports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.grd_Parameters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
