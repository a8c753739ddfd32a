<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_LookUpDD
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

    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bt_OK As System.Windows.Forms.Button
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents txt_DDName As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_LookUpDD))
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.txt_DDName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.bt_OK = New System.Windows.Forms.Button
        Me.bt_Cancel = New System.Windows.Forms.Button
        Me.bt_Search = New System.Windows.Forms.Button
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 36)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(516, 224)
        Me.GridEX1.TabIndex = 3
        Me.GridEX1.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextCell
        '
        'txt_DDName
        '
        Me.txt_DDName.Location = New System.Drawing.Point(45, 8)
        Me.txt_DDName.Name = "txt_DDName"
        Me.txt_DDName.Size = New System.Drawing.Size(180, 21)
        Me.txt_DDName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Τ.Δ."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_OK
        '
        Me.bt_OK.Location = New System.Drawing.Point(8, 268)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(75, 23)
        Me.bt_OK.TabIndex = 4
        Me.bt_OK.Text = "Επιλογή"
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(448, 268)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.bt_Cancel.TabIndex = 5
        Me.bt_Cancel.Text = "Ακύρωση"
        '
        'bt_Search
        '
        Me.bt_Search.Location = New System.Drawing.Point(448, 8)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(75, 23)
        Me.bt_Search.TabIndex = 2
        Me.bt_Search.Text = "Αναζήτηση"
        '
        'frm_LookUpDD
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(530, 300)
        Me.Controls.Add(Me.bt_Search)
        Me.Controls.Add(Me.bt_Cancel)
        Me.Controls.Add(Me.bt_OK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_DDName)
        Me.Controls.Add(Me.GridEX1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_LookUpDD"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Αναζήτηση Τοπικού Διαμερίσματος"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
