<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditWResponsible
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
    Friend WithEvents txt_WRespName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_WRespText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_WRespTel As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_WRespEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmb_WDept As CitizenServ.Client.TorlafenSelectTextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_WRespName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_WRespText = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_WRespTel = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_WRespEmail = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmb_WDept = New CitizenServ.Client.TorlafenSelectTextBox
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
        Me.Label1.Text = "Ονοματεπώνυμο"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WRespName
        '
        Me.txt_WRespName.Location = New System.Drawing.Point(124, 48)
        Me.txt_WRespName.Name = "txt_WRespName"
        Me.txt_WRespName.Size = New System.Drawing.Size(300, 21)
        Me.txt_WRespName.TabIndex = 2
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
        'txt_WRespText
        '
        Me.txt_WRespText.AcceptsReturn = True
        Me.txt_WRespText.Multiline = True
        Me.txt_WRespText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_WRespText.Location = New System.Drawing.Point(124, 76)
        Me.txt_WRespText.Name = "txt_WRespText"
        Me.txt_WRespText.Size = New System.Drawing.Size(300, 60)
        Me.txt_WRespText.TabIndex = 4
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
        'txt_WRespTel
        '
        Me.txt_WRespTel.Location = New System.Drawing.Point(124, 144)
        Me.txt_WRespTel.Name = "txt_WRespTel"
        Me.txt_WRespTel.Size = New System.Drawing.Size(160, 21)
        Me.txt_WRespTel.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 21)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "E-mail"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WRespEmail
        '
        Me.txt_WRespEmail.Location = New System.Drawing.Point(124, 172)
        Me.txt_WRespEmail.Name = "txt_WRespEmail"
        Me.txt_WRespEmail.Size = New System.Drawing.Size(300, 21)
        Me.txt_WRespEmail.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 21)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Υπηρεσία"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WDept
        '
        Me.cmb_WDept.Location = New System.Drawing.Point(124, 200)
        Me.cmb_WDept.Name = "cmb_WDept"
        Me.cmb_WDept.Size = New System.Drawing.Size(300, 21)
        Me.cmb_WDept.TabIndex = 10
        '
        'frm_EditWResponsible
        '
        Me.ClientSize = New System.Drawing.Size(440, 236)
        Me.Controls.Add(Me.txt_ID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_WRespName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_WRespText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_WRespTel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_WRespEmail)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmb_WDept)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditWResponsible"
        Me.Text = "Υπεύθυνος"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
