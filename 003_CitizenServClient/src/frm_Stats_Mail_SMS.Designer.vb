<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Stats_Mail_SMS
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
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.lbl_Mail_Resp = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_Mail_User = New System.Windows.Forms.Label
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.lbl_SMSUser = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.lbl_Mail_Resp)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.lbl_Mail_User)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(446, 84)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Email"
        '
        'lbl_Mail_Resp
        '
        Me.lbl_Mail_Resp.Location = New System.Drawing.Point(14, 54)
        Me.lbl_Mail_Resp.Name = "lbl_Mail_Resp"
        Me.lbl_Mail_Resp.Size = New System.Drawing.Size(142, 19)
        Me.lbl_Mail_Resp.TabIndex = 0
        Me.lbl_Mail_Resp.Text = "Αποστολή σε Υπεύθυνο..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(157, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(278, 28)
        Me.Label2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(157, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(278, 28)
        Me.Label1.TabIndex = 0
        '
        'lbl_Mail_User
        '
        Me.lbl_Mail_User.Location = New System.Drawing.Point(14, 23)
        Me.lbl_Mail_User.Name = "lbl_Mail_User"
        Me.lbl_Mail_User.Size = New System.Drawing.Size(131, 19)
        Me.lbl_Mail_User.TabIndex = 0
        Me.lbl_Mail_User.Text = "Αποστολή σε Χρήστη..."
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.lbl_SMSUser)
        Me.UiGroupBox2.Controls.Add(Me.Label5)
        Me.UiGroupBox2.Location = New System.Drawing.Point(12, 101)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(446, 53)
        Me.UiGroupBox2.TabIndex = 0
        Me.UiGroupBox2.Text = "SMS"
        '
        'lbl_SMSUser
        '
        Me.lbl_SMSUser.Location = New System.Drawing.Point(14, 23)
        Me.lbl_SMSUser.Name = "lbl_SMSUser"
        Me.lbl_SMSUser.Size = New System.Drawing.Size(131, 19)
        Me.lbl_SMSUser.TabIndex = 0
        Me.lbl_SMSUser.Text = "Αποστολή σε Χρήστη..."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(157, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(278, 28)
        Me.Label5.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label3.BackColor = System.Drawing.SystemColors.Info
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(12, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(446, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Αυτόματο κλείσιμο σε 4 δευτερόλεπτα..."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Info
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(376, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Άκυρο"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_Stats_Mail_SMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 192)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Stats_Mail_SMS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lbl_Mail_Resp As System.Windows.Forms.Label
    Friend WithEvents lbl_Mail_User As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_SMSUser As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
