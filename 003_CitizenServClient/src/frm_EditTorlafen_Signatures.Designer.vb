<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditTorlafen_Signatures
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
    Friend WithEvents txt_Text As System.Windows.Forms.TextBox
    Friend WithEvents chk_Def As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Title = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_Text = New System.Windows.Forms.TextBox
        Me.chk_Def = New System.Windows.Forms.CheckBox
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
        Me.Label1.Text = "Τίτλος"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Title
        '
        Me.txt_Title.Location = New System.Drawing.Point(124, 48)
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Size = New System.Drawing.Size(300, 21)
        Me.txt_Title.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Κείμενο"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Text
        '
        Me.txt_Text.AcceptsReturn = True
        Me.txt_Text.Multiline = True
        Me.txt_Text.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Text.Location = New System.Drawing.Point(124, 76)
        Me.txt_Text.Name = "txt_Text"
        Me.txt_Text.Size = New System.Drawing.Size(300, 120)
        Me.txt_Text.TabIndex = 4
        '
        'chk_Def
        '
        Me.chk_Def.Text = "Προεπιλογή"
        Me.chk_Def.Location = New System.Drawing.Point(124, 204)
        Me.chk_Def.Name = "chk_Def"
        Me.chk_Def.Size = New System.Drawing.Size(200, 21)
        Me.chk_Def.TabIndex = 5
        '
        'frm_EditTorlafen_Signatures
        '
        Me.ClientSize = New System.Drawing.Size(440, 240)
        Me.Controls.Add(Me.txt_ID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Title)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Text)
        Me.Controls.Add(Me.chk_Def)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditTorlafen_Signatures"
        Me.Text = "Φόρμα Υπογραφής"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
