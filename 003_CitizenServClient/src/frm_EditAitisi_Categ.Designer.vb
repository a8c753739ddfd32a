<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditAitisi_Categ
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
    Friend WithEvents cmb_WDept As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Days As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Descr = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmb_WDept = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_Days = New System.Windows.Forms.TextBox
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
        Me.Label1.Text = "Περιγραφή"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Descr
        '
        Me.txt_Descr.Location = New System.Drawing.Point(124, 48)
        Me.txt_Descr.Name = "txt_Descr"
        Me.txt_Descr.Size = New System.Drawing.Size(300, 21)
        Me.txt_Descr.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Υπηρεσία"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WDept
        '
        Me.cmb_WDept.Location = New System.Drawing.Point(124, 76)
        Me.cmb_WDept.Name = "cmb_WDept"
        Me.cmb_WDept.Size = New System.Drawing.Size(300, 21)
        Me.cmb_WDept.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 21)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Ημέρες Ολοκλ/σης"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Days
        '
        Me.txt_Days.Location = New System.Drawing.Point(124, 104)
        Me.txt_Days.Name = "txt_Days"
        Me.txt_Days.Size = New System.Drawing.Size(60, 21)
        Me.txt_Days.TabIndex = 6
        '
        'frm_EditAitisi_Categ
        '
        Me.ClientSize = New System.Drawing.Size(440, 140)
        Me.Controls.Add(Me.txt_ID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Descr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmb_WDept)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_Days)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditAitisi_Categ"
        Me.Text = "Κατηγορία Πιστοποιητικού"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
