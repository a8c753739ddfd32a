<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GMap
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMap = New System.Windows.Forms.GMapControl
        Me.ubt_Confirm = New Janus.Windows.EditControls.UIButton
        Me.ubt_Exit = New Janus.Windows.EditControls.UIButton
        Me.lbl_Point = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'MainMap
        '
        Me.MainMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainMap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainMap.CanDragMap = True
        Me.MainMap.Location = New System.Drawing.Point(2, 2)
        Me.MainMap.MarkersEnabled = True
        Me.MainMap.Name = "MainMap"
        Me.MainMap.Size = New System.Drawing.Size(600, 400)
        Me.MainMap.TabIndex = 0
        '
        'ubt_Confirm
        '
        Me.ubt_Confirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ubt_Confirm.Location = New System.Drawing.Point(8, 410)
        Me.ubt_Confirm.Name = "ubt_Confirm"
        Me.ubt_Confirm.Size = New System.Drawing.Size(122, 24)
        Me.ubt_Confirm.TabIndex = 1
        Me.ubt_Confirm.Text = "Επιβεβαίωση Θέσης"
        '
        'lbl_Point
        '
        Me.lbl_Point.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Point.AutoSize = True
        Me.lbl_Point.Location = New System.Drawing.Point(140, 415)
        Me.lbl_Point.Name = "lbl_Point"
        '
        'ubt_Exit
        '
        Me.ubt_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ubt_Exit.Location = New System.Drawing.Point(514, 410)
        Me.ubt_Exit.Name = "ubt_Exit"
        Me.ubt_Exit.Size = New System.Drawing.Size(86, 24)
        Me.ubt_Exit.TabIndex = 2
        Me.ubt_Exit.Text = "Κλείσιμο"
        '
        'frm_GMap
        '
        Me.ClientSize = New System.Drawing.Size(604, 440)
        Me.Controls.Add(Me.lbl_Point)
        Me.Controls.Add(Me.ubt_Exit)
        Me.Controls.Add(Me.ubt_Confirm)
        Me.Controls.Add(Me.MainMap)
        Me.KeyPreview = True
        Me.Name = "frm_GMap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Θέση στον Χάρτη"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMap As System.Windows.Forms.GMapControl
    Friend WithEvents ubt_Confirm As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Exit As Janus.Windows.EditControls.UIButton
    Friend WithEvents lbl_Point As System.Windows.Forms.Label
End Class
