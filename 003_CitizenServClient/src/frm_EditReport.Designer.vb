<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditReport
    Inherits CitizenServ.Client.frm_EditBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txt_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_ReportType As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Category As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Sequence As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_FileName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_SQLQuery As System.Windows.Forms.TextBox
    Friend WithEvents grd_Parameters As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_AddParam As System.Windows.Forms.Button
    Friend WithEvents bt_DelParam As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXColumn1 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn2 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn3 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn4 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn5 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Title = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmb_ReportType = New Janus.Windows.EditControls.UIComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_Category = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_Sequence = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_FileName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_Tag = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_SQLQuery = New System.Windows.Forms.TextBox
        Me.grd_Parameters = New Janus.Windows.GridEX.GridEX
        Me.bt_AddParam = New System.Windows.Forms.Button
        Me.bt_DelParam = New System.Windows.Forms.Button
        CType(Me.grd_Parameters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Toolbar1
        '
        Me.Toolbar1.DeleteEnabled = False
        Me.Toolbar1.EditEnabled = False
        Me.Toolbar1.NewEnabled = False
        '
        'txt_ID
        '
        Me.txt_ID.Name = "txt_ID"
        Me.txt_ID.ReadOnly = True
        Me.txt_ID.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 21)
        Me.Label1.Text = "Τίτλος"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Title
        '
        Me.txt_Title.Location = New System.Drawing.Point(120, 40)
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Size = New System.Drawing.Size(300, 21)
        Me.txt_Title.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 21)
        Me.Label2.Text = "Τύπος"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_ReportType
        '
        Me.cmb_ReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ReportType.Location = New System.Drawing.Point(120, 66)
        Me.cmb_ReportType.Name = "cmb_ReportType"
        Me.cmb_ReportType.Size = New System.Drawing.Size(160, 21)
        Me.cmb_ReportType.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 21)
        Me.Label3.Text = "Κατηγορία"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Category
        '
        Me.txt_Category.Location = New System.Drawing.Point(120, 92)
        Me.txt_Category.Name = "txt_Category"
        Me.txt_Category.Size = New System.Drawing.Size(160, 21)
        Me.txt_Category.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 21)
        Me.Label4.Text = "Σειρά"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Sequence
        '
        Me.txt_Sequence.Location = New System.Drawing.Point(120, 118)
        Me.txt_Sequence.Name = "txt_Sequence"
        Me.txt_Sequence.Size = New System.Drawing.Size(60, 21)
        Me.txt_Sequence.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 21)
        Me.Label5.Text = "Αρχείο Αναφοράς"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_FileName
        '
        Me.txt_FileName.Location = New System.Drawing.Point(120, 144)
        Me.txt_FileName.Name = "txt_FileName"
        Me.txt_FileName.Size = New System.Drawing.Size(200, 21)
        Me.txt_FileName.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 21)
        Me.Label6.Text = "Ετικέτα"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Tag
        '
        Me.txt_Tag.ReadOnly = True
        Me.txt_Tag.Location = New System.Drawing.Point(120, 170)
        Me.txt_Tag.Name = "txt_Tag"
        Me.txt_Tag.Size = New System.Drawing.Size(60, 21)
        Me.txt_Tag.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 196)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 21)
        Me.Label7.Text = "Ερώτημα SQL"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_SQLQuery
        '
        Me.txt_SQLQuery.Location = New System.Drawing.Point(120, 196)
        Me.txt_SQLQuery.Multiline = True
        Me.txt_SQLQuery.Name = "txt_SQLQuery"
        Me.txt_SQLQuery.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_SQLQuery.Size = New System.Drawing.Size(420, 80)
        Me.txt_SQLQuery.TabIndex = 7
        '
        'grd_Parameters
        '
        GridEXColumn1.Caption = "Λεζάντα"
        GridEXColumn1.DataMember = "Caption"
        GridEXColumn1.Key = "Caption"
        GridEXColumn1.Width = 110
        GridEXColumn2.Caption = "Όνομα"
        GridEXColumn2.DataMember = "Name"
        GridEXColumn2.Key = "Name"
        GridEXColumn2.Width = 90
        GridEXColumn3.Caption = "Τύπος"
        GridEXColumn3.DataMember = "ParameterType"
        GridEXColumn3.Key = "ParameterType"
        GridEXColumn3.Width = 80
        GridEXColumn3.HasValueList = True
        GridEXColumn3.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem("STRING", "STRING"))
        GridEXColumn3.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem("NUMBER", "NUMBER"))
        GridEXColumn3.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem("DATE", "DATE"))
        GridEXColumn3.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem("DATETIME", "DATETIME"))
        GridEXColumn3.ValueList.Add(New Janus.Windows.GridEX.GridEXValueListItem("BOOLEAN", "BOOLEAN"))
        GridEXColumn4.Caption = "Ερώτημα SQL"
        GridEXColumn4.DataMember = "SQLQuery"
        GridEXColumn4.Key = "SQLQuery"
        GridEXColumn4.Width = 170
        GridEXColumn5.Caption = "Σειρά"
        GridEXColumn5.DataMember = "Sequence"
        GridEXColumn5.Key = "Sequence"
        GridEXColumn5.Width = 50
        Me.grd_Parameters.RootTable.Columns.Add(GridEXColumn1)
        Me.grd_Parameters.RootTable.Columns.Add(GridEXColumn2)
        Me.grd_Parameters.RootTable.Columns.Add(GridEXColumn3)
        Me.grd_Parameters.RootTable.Columns.Add(GridEXColumn4)
        Me.grd_Parameters.RootTable.Columns.Add(GridEXColumn5)
        Me.grd_Parameters.GroupByBoxVisible = False
        Me.grd_Parameters.Location = New System.Drawing.Point(8, 284)
        Me.grd_Parameters.Name = "grd_Parameters"
        Me.grd_Parameters.Size = New System.Drawing.Size(532, 150)
        Me.grd_Parameters.TabIndex = 8
        '
        'bt_AddParam
        '
        Me.bt_AddParam.Location = New System.Drawing.Point(8, 440)
        Me.bt_AddParam.Name = "bt_AddParam"
        Me.bt_AddParam.Size = New System.Drawing.Size(150, 24)
        Me.bt_AddParam.TabIndex = 9
        Me.bt_AddParam.Text = "Νέα Παράμετρος"
        '
        'bt_DelParam
        '
        Me.bt_DelParam.Location = New System.Drawing.Point(166, 440)
        Me.bt_DelParam.Name = "bt_DelParam"
        Me.bt_DelParam.Size = New System.Drawing.Size(150, 24)
        Me.bt_DelParam.TabIndex = 10
        Me.bt_DelParam.Text = "Διαγραφή Παραμέτρου"
        '
        'frm_EditReport
        '
        Me.ClientSize = New System.Drawing.Size(548, 472)
        Me.Controls.Add(Me.txt_ID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Title)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmb_ReportType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_Category)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_Sequence)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_FileName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_Tag)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_SQLQuery)
        Me.Controls.Add(Me.grd_Parameters)
        Me.Controls.Add(Me.bt_AddParam)
        Me.Controls.Add(Me.bt_DelParam)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditReport"
        Me.Text = "Αναφορά"
        CType(Me.grd_Parameters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
