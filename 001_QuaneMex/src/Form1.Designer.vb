<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Lbl_App As System.Windows.Forms.Label
    Friend WithEvents Lbl_Connection As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ubt_OK As Janus.Windows.EditControls.UIButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Lbl_App = New System.Windows.Forms.Label
        Me.Lbl_Connection = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ubt_OK = New Janus.Windows.EditControls.UIButton
        Me.SuspendLayout()
        '
        'Lbl_App
        '
        Me.Lbl_App.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Lbl_App.Location = New System.Drawing.Point(16, 12)
        Me.Lbl_App.Name = "Lbl_App"
        Me.Lbl_App.Size = New System.Drawing.Size(448, 20)
        Me.Lbl_App.TabIndex = 0
        Me.Lbl_App.Text = "Εφαρμογή : "
        Me.Lbl_App.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Connection
        '
        Me.Lbl_Connection.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Lbl_Connection.Location = New System.Drawing.Point(16, 36)
        Me.Lbl_Connection.Name = "Lbl_Connection"
        Me.Lbl_Connection.Size = New System.Drawing.Size(448, 20)
        Me.Lbl_Connection.TabIndex = 1
        Me.Lbl_Connection.Text = "Σύνδεση : "
        Me.Lbl_Connection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(16, 64)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(448, 134)
        Me.ListBox1.TabIndex = 2
        '
        'ubt_OK
        '
        Me.ubt_OK.Location = New System.Drawing.Point(194, 208)
        Me.ubt_OK.Name = "ubt_OK"
        Me.ubt_OK.Size = New System.Drawing.Size(92, 24)
        Me.ubt_OK.TabIndex = 3
        Me.ubt_OK.Text = "ΟΚ"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 240)
        Me.Controls.Add(Me.Lbl_App)
        Me.Controls.Add(Me.Lbl_Connection)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ubt_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Αναβάθμιση Εφαρμογής..."
        Me.ResumeLayout(False)

    End Sub

End Class
