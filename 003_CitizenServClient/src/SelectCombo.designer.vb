Partial Class SelectCombo
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lstSource As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnAddAll As System.Windows.Forms.Button
    Friend WithEvents lstTarget As System.Windows.Forms.ListBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstSource = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnAddAll = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lstTarget = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lstSource
        '
        Me.lstSource.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstSource.Location = New System.Drawing.Point(0, 0)
        Me.lstSource.Name = "lstSource"
        Me.lstSource.Size = New System.Drawing.Size(120, 134)
        Me.lstSource.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(136, 8)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 24)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "-->"
        '
        'btnAddAll
        '
        Me.btnAddAll.Location = New System.Drawing.Point(136, 40)
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.Size = New System.Drawing.Size(80, 24)
        Me.btnAddAll.TabIndex = 2
        Me.btnAddAll.Text = "Όλα >>"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(136, 72)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 24)
        Me.btnRemove.TabIndex = 3
        Me.btnRemove.Text = "<--"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(136, 104)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 24)
        Me.btnClear.TabIndex = 4
        Me.btnClear.Text = "<< Κανένα"
        '
        'lstTarget
        '
        Me.lstTarget.Dock = System.Windows.Forms.DockStyle.Right
        Me.lstTarget.Location = New System.Drawing.Point(232, 0)
        Me.lstTarget.Name = "lstTarget"
        Me.lstTarget.Size = New System.Drawing.Size(120, 134)
        Me.lstTarget.TabIndex = 5
        '
        'SelectCombo
        '
        Me.Controls.Add(Me.lstTarget)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAddAll)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lstSource)
        Me.Name = "SelectCombo"
        Me.Size = New System.Drawing.Size(352, 136)
        Me.ResumeLayout(False)

    End Sub

End Class
