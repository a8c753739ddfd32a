<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditTorlafen_Argies
    Inherits CitizenServ.Client.frm_EditBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dt_Arg_Date As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Descr As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.dt_Arg_Date = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_Descr = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Toolbar1
        '
        Me.Toolbar1.DeleteEnabled = False
        Me.Toolbar1.EditEnabled = False
        Me.Toolbar1.NewEnabled = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ημερομηνία"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_Arg_Date
        '
        Me.dt_Arg_Date.CustomFormat = "dd/MM/yyyy"
        Me.dt_Arg_Date.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_Arg_Date.Location = New System.Drawing.Point(124, 48)
        Me.dt_Arg_Date.Name = "dt_Arg_Date"
        Me.dt_Arg_Date.Size = New System.Drawing.Size(120, 21)
        Me.dt_Arg_Date.TabIndex = 2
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
        'txt_Descr
        '
        Me.txt_Descr.Location = New System.Drawing.Point(124, 76)
        Me.txt_Descr.Name = "txt_Descr"
        Me.txt_Descr.Size = New System.Drawing.Size(300, 21)
        Me.txt_Descr.TabIndex = 4
        '
        'frm_EditTorlafen_Argies
        '
        Me.ClientSize = New System.Drawing.Size(440, 112)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dt_Arg_Date)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Descr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditTorlafen_Argies"
        Me.Text = "Αργία"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
