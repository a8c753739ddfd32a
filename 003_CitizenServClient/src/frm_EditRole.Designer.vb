<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditRole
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
    Friend WithEvents txt_Descr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_Application As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents sel_Rights As CitizenServ.Client.SelectCombo

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Descr = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmb_Application = New Janus.Windows.EditControls.UIComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.sel_Rights = New CitizenServ.Client.SelectCombo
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
        Me.Label1.Size = New System.Drawing.Size(88, 21)
        Me.Label1.Text = "Περιγραφή"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Descr
        '
        Me.txt_Descr.Location = New System.Drawing.Point(100, 40)
        Me.txt_Descr.Name = "txt_Descr"
        Me.txt_Descr.Size = New System.Drawing.Size(320, 21)
        Me.txt_Descr.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 21)
        Me.Label2.Text = "Εφαρμογή"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Application
        '
        Me.cmb_Application.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Application.Location = New System.Drawing.Point(100, 68)
        Me.cmb_Application.Name = "cmb_Application"
        Me.cmb_Application.Size = New System.Drawing.Size(320, 21)
        Me.cmb_Application.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 21)
        Me.Label3.Text = "Δικαιώματα"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sel_Rights
        '
        Me.sel_Rights.Location = New System.Drawing.Point(100, 96)
        Me.sel_Rights.Name = "sel_Rights"
        Me.sel_Rights.Size = New System.Drawing.Size(420, 200)
        Me.sel_Rights.TabIndex = 3
        '
        'frm_EditRole
        '
        Me.ClientSize = New System.Drawing.Size(530, 310)
        Me.Controls.Add(Me.txt_ID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Descr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmb_Application)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.sel_Rights)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditRole"
        Me.Text = "Ρόλος"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
