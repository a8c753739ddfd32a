<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditBase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Toolbar1 As CitizenServ.Client.EditToolbar

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Toolbar1 = New CitizenServ.Client.EditToolbar
        Me.SuspendLayout()
        '
        'Toolbar1
        '
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.Size = New System.Drawing.Size(440, 28)
        Me.Toolbar1.TabIndex = 0
        '
        'frm_EditBase
        '
        Me.ClientSize = New System.Drawing.Size(440, 160)
        Me.Controls.Add(Me.Toolbar1)
        Me.KeyPreview = True
        Me.Name = "frm_EditBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
End Class
