<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frm_Download_Frameworks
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
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ubt_OK As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Framework_Version As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Lbl_Version As System.Windows.Forms.Label
    Friend WithEvents Lbl_SP As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Download_Frameworks))
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.ubt_OK = New Janus.Windows.EditControls.UIButton
        Me.Lbl_Framework_Version = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Lbl_Version = New System.Windows.Forms.Label
        Me.Lbl_SP = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LinkLabel1.LinkVisited = True
        Me.LinkLabel1.Location = New System.Drawing.Point(76, 84)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(508, 24)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.microsoft.com/"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LinkLabel2.LinkVisited = True
        Me.LinkLabel2.Location = New System.Drawing.Point(76, 108)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(508, 24)
        Me.LinkLabel2.TabIndex = 0
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LinkLabel3.LinkVisited = True
        Me.LinkLabel3.Location = New System.Drawing.Point(76, 152)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(508, 24)
        Me.LinkLabel3.TabIndex = 0
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(76, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(508, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Για την σωστή λειτουργία της εφαρμογής παρακαλώ εγκαταστήστε το : "
        '
        'ubt_OK
        '
        Me.ubt_OK.Location = New System.Drawing.Point(248, 204)
        Me.ubt_OK.Name = "ubt_OK"
        Me.ubt_OK.Size = New System.Drawing.Size(92, 24)
        Me.ubt_OK.TabIndex = 2
        Me.ubt_OK.Text = "ΟΚ"
        '
        'Lbl_Framework_Version
        '
        Me.Lbl_Framework_Version.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Lbl_Framework_Version.Location = New System.Drawing.Point(144, 36)
        Me.Lbl_Framework_Version.Name = "Lbl_Framework_Version"
        Me.Lbl_Framework_Version.Size = New System.Drawing.Size(312, 20)
        Me.Lbl_Framework_Version.TabIndex = 3
        Me.Lbl_Framework_Version.Text = "- Microsoft Framework "
        Me.Lbl_Framework_Version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.Location = New System.Drawing.Point(76, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(448, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Τοποθεσία για κατέβασμα του Framework από το διαδίκτυο :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(20, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 36)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LinkLabel4.LinkVisited = True
        Me.LinkLabel4.Location = New System.Drawing.Point(76, 176)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(188, 24)
        Me.LinkLabel4.TabIndex = 0
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel4.Visible = False
        '
        'Lbl_Version
        '
        Me.Lbl_Version.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Lbl_Version.Location = New System.Drawing.Point(104, 84)
        Me.Lbl_Version.Name = "Lbl_Version"
        Me.Lbl_Version.Size = New System.Drawing.Size(312, 20)
        Me.Lbl_Version.TabIndex = 3
        Me.Lbl_Version.Text = "1)"
        Me.Lbl_Version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_SP
        '
        Me.Lbl_SP.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Lbl_SP.Location = New System.Drawing.Point(104, 132)
        Me.Lbl_SP.Name = "Lbl_SP"
        Me.Lbl_SP.Size = New System.Drawing.Size(312, 20)
        Me.Lbl_SP.TabIndex = 3
        Me.Lbl_SP.Text = "2)"
        Me.Lbl_SP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm_Download_Frameworks
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(590, 236)
        Me.Controls.Add(Me.Lbl_Version)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Lbl_Framework_Version)
        Me.Controls.Add(Me.ubt_OK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.Lbl_SP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(596, 268)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(596, 268)
        Me.Name = "frm_Download_Frameworks"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Επιβεβαίωση Framework Εφαρμογής..."
        Me.ResumeLayout(False)

    End Sub

End Class
