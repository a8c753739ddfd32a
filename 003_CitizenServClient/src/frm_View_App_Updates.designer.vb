<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_View_App_Updates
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
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents ubt_Print As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_OK As Janus.Windows.EditControls.UIButton
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_View_App_Updates))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ubt_Print = New Janus.Windows.EditControls.UIButton
        Me.ubt_OK = New Janus.Windows.EditControls.UIButton
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.ListBox1)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(436, 432)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Πληροφορίες"
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox1.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(16, 24)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(404, 392)
        Me.ListBox1.TabIndex = 0
        '
        'ubt_Print
        '
        Me.ubt_Print.Icon = CType(resources.GetObject("ubt_Print.Icon"), System.Drawing.Icon)
        Me.ubt_Print.ImageSize = New System.Drawing.Size(32, 32)
        Me.ubt_Print.Location = New System.Drawing.Point(336, 448)
        Me.ubt_Print.Name = "ubt_Print"
        Me.ubt_Print.Size = New System.Drawing.Size(112, 28)
        Me.ubt_Print.TabIndex = 1
        Me.ubt_Print.Text = "Εκτύπωση"
        Me.ubt_Print.ToolTipText = "Εκτύπωση"
        '
        'ubt_OK
        '
        Me.ubt_OK.Location = New System.Drawing.Point(12, 448)
        Me.ubt_OK.Name = "ubt_OK"
        Me.ubt_OK.Size = New System.Drawing.Size(112, 28)
        Me.ubt_OK.TabIndex = 1
        Me.ubt_OK.Text = "OK"
        '
        'frm_View_App_Updates
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(462, 486)
        Me.Controls.Add(Me.ubt_Print)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.ubt_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_View_App_Updates"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ιστορικό Αναβαθμίσεων Εφαρμογής"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
