<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Login
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents bt_OK As System.Windows.Forms.Button
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents bt_Recon As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_UserName = New System.Windows.Forms.TextBox()
        Me.txt_Password = New System.Windows.Forms.TextBox()
        Me.bt_OK = New System.Windows.Forms.Button()
        Me.bt_Cancel = New System.Windows.Forms.Button()
        Me.bt_Recon = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "Όνομα Χρήστη"
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Κωδικός"
        Me.txt_UserName.Location = New System.Drawing.Point(126, 15)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(180, 21)
        Me.txt_UserName.TabIndex = 0
        Me.txt_Password.Location = New System.Drawing.Point(126, 45)
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Size = New System.Drawing.Size(180, 21)
        Me.txt_Password.TabIndex = 1
        Me.bt_OK.Location = New System.Drawing.Point(126, 80)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(88, 25)
        Me.bt_OK.TabIndex = 2
        Me.bt_OK.Text = "Είσοδος"
        Me.bt_Cancel.Location = New System.Drawing.Point(218, 80)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(88, 25)
        Me.bt_Cancel.TabIndex = 3
        Me.bt_Cancel.Text = "Άκυρο"
        Me.bt_Recon.Location = New System.Drawing.Point(12, 80)
        Me.bt_Recon.Name = "bt_Recon"
        Me.bt_Recon.Size = New System.Drawing.Size(100, 25)
        Me.bt_Recon.TabIndex = 4
        Me.bt_Recon.Text = "Σύνδεση Βάσης"
        Me.AcceptButton = Me.bt_OK
        Me.CancelButton = Me.bt_Cancel
        Me.ClientSize = New System.Drawing.Size(320, 118)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.txt_UserName, Me.txt_Password, Me.bt_OK, Me.bt_Cancel, Me.bt_Recon})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Είσοδος Χρήστη"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
