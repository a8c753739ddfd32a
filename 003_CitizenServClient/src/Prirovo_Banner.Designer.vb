<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prirovo_Banner
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Start_Disposing = True
        If n_t.ThreadState = Threading.ThreadState.Aborted OrElse _
            n_t.ThreadState = Threading.ThreadState.Unstarted Then
            '-- Do Nothing
        Else
            n_t.Abort()
            n_t.Join()
        End If
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        If lbl_News_Str.InvokeRequired Then
            MyBase.Dispose(False)
        Else
            MyBase.Dispose(True)
        End If
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_News_Str As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ContxtMenu_Banner As System.Windows.Forms.ContextMenu
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Prirovo_Banner))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbl_News_Str = New System.Windows.Forms.Label
        Me.ContxtMenu_Banner = New System.Windows.Forms.ContextMenu
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lbl_News_Str)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 56)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'lbl_News_Str
        '
        Me.lbl_News_Str.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_News_Str.BackColor = System.Drawing.Color.White
        Me.lbl_News_Str.ContextMenu = Me.ContxtMenu_Banner
        Me.lbl_News_Str.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_News_Str.Location = New System.Drawing.Point(4, 36)
        Me.lbl_News_Str.Name = "lbl_News_Str"
        Me.lbl_News_Str.Size = New System.Drawing.Size(752, 16)
        Me.lbl_News_Str.TabIndex = 3
        Me.lbl_News_Str.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContxtMenu_Banner
        '
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(752, 28)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 3600000
        '
        'Prirovo_Banner
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Prirovo_Banner"
        Me.Size = New System.Drawing.Size(760, 57)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
