Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Pics
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Image_To_Base_And_Re As CitizenServ.Client.Image_To_Base_And_Re
    Friend WithEvents ubt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Help As Janus.Windows.EditControls.UIButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Pics))
        Me.Image_To_Base_And_Re = New CitizenServ.Client.Image_To_Base_And_Re
        Me.ubt_Close = New Janus.Windows.EditControls.UIButton
        Me.ubt_Help = New Janus.Windows.EditControls.UIButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SuspendLayout()
        '
        'Image_To_Base_And_Re
        '
        Me.Image_To_Base_And_Re.FT_TableName = "Torlafen_Pic"
        Me.Image_To_Base_And_Re.Location = New System.Drawing.Point(3, 4)
        Me.Image_To_Base_And_Re.Name = "Image_To_Base_And_Re"
        Me.Image_To_Base_And_Re.Size = New System.Drawing.Size(629, 472)
        Me.Image_To_Base_And_Re.TabIndex = 0
        '
        'ubt_Close
        '
        Me.ubt_Close.Icon = CType(resources.GetObject("ubt_Close.Icon"), System.Drawing.Icon)
        Me.ubt_Close.Location = New System.Drawing.Point(520, 485)
        Me.ubt_Close.Name = "ubt_Close"
        Me.ubt_Close.Size = New System.Drawing.Size(96, 24)
        Me.ubt_Close.TabIndex = 1
        Me.ubt_Close.Text = "Κλείσιμο"
        '
        'ubt_Help
        '
        Me.ubt_Help.Icon = CType(resources.GetObject("ubt_Help.Icon"), System.Drawing.Icon)
        Me.ubt_Help.Location = New System.Drawing.Point(16, 485)
        Me.ubt_Help.Name = "ubt_Help"
        Me.ubt_Help.Size = New System.Drawing.Size(96, 24)
        Me.ubt_Help.TabIndex = 1
        Me.ubt_Help.Text = "Βοήθεια"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(0, 476)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(632, 4)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'frm_Pics
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(630, 516)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ubt_Close)
        Me.Controls.Add(Me.Image_To_Base_And_Re)
        Me.Controls.Add(Me.ubt_Help)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(636, 548)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(636, 548)
        Me.Name = "frm_Pics"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ηλεκτρονικά Αρχεία"
        Me.ResumeLayout(False)

    End Sub

End Class
