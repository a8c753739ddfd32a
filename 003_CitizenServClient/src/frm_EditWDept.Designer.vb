<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditWDept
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
    Friend WithEvents txt_WDeptName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_WDeptDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_WDeptTel As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_WResp As CitizenServ.Client.TorlafenSelectTextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_WDeptName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_WDeptDescr = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_WDeptTel = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb_WResp = New CitizenServ.Client.TorlafenSelectTextBox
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
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ονομασία"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WDeptName
        '
        Me.txt_WDeptName.Location = New System.Drawing.Point(124, 48)
        Me.txt_WDeptName.Name = "txt_WDeptName"
        Me.txt_WDeptName.Size = New System.Drawing.Size(300, 21)
        Me.txt_WDeptName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Περιγραφή"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WDeptDescr
        '
        Me.txt_WDeptDescr.AcceptsReturn = True
        Me.txt_WDeptDescr.Multiline = True
        Me.txt_WDeptDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_WDeptDescr.Location = New System.Drawing.Point(124, 76)
        Me.txt_WDeptDescr.Name = "txt_WDeptDescr"
        Me.txt_WDeptDescr.Size = New System.Drawing.Size(300, 60)
        Me.txt_WDeptDescr.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 21)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Τηλέφωνο"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WDeptTel
        '
        Me.txt_WDeptTel.Location = New System.Drawing.Point(124, 144)
        Me.txt_WDeptTel.Name = "txt_WDeptTel"
        Me.txt_WDeptTel.Size = New System.Drawing.Size(160, 21)
        Me.txt_WDeptTel.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 21)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Υπεύθυνος"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WResp
        '
        Me.cmb_WResp.Location = New System.Drawing.Point(124, 172)
        Me.cmb_WResp.Name = "cmb_WResp"
        Me.cmb_WResp.Size = New System.Drawing.Size(300, 21)
        Me.cmb_WResp.TabIndex = 8
        '
        'frm_EditWDept
        '
        Me.ClientSize = New System.Drawing.Size(440, 208)
        Me.Controls.Add(Me.txt_ID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_WDeptName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_WDeptDescr)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_WDeptTel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmb_WResp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditWDept"
        Me.Text = "Υπηρεσία"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
