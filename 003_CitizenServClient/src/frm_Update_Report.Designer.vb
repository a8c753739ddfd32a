<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Update_Report
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents ubt_Close As Janus.Windows.EditControls.UIButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXColumn1 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn2 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn3 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn4 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.ubt_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        GridEXColumn1.Caption = "Ημερομηνία"
        GridEXColumn1.DataMember = "AL_DateIn"
        GridEXColumn1.Key = "AL_DateIn"
        GridEXColumn1.Width = 140
        GridEXColumn2.Caption = "Αναβάθμιση"
        GridEXColumn2.DataMember = "AL_Rec_ID"
        GridEXColumn2.Key = "AL_Rec_ID"
        GridEXColumn2.Width = 100
        GridEXColumn3.Caption = "Υπολογιστής"
        GridEXColumn3.DataMember = "AL_PC_Name"
        GridEXColumn3.Key = "AL_PC_Name"
        GridEXColumn3.Width = 100
        GridEXColumn4.Caption = "Χρήστης"
        GridEXColumn4.DataMember = "UserFullName"
        GridEXColumn4.Key = "UserFullName"
        GridEXColumn4.Width = 160
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn1)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn2)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn3)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn4)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 8)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(560, 300)
        Me.GridEX1.TabIndex = 0
        '
        'ubt_Close
        '
        Me.ubt_Close.Location = New System.Drawing.Point(460, 316)
        Me.ubt_Close.Name = "ubt_Close"
        Me.ubt_Close.Size = New System.Drawing.Size(108, 28)
        Me.ubt_Close.TabIndex = 1
        Me.ubt_Close.Text = "Κλείσιμο"
        '
        'frm_Update_Report
        '
        Me.CancelButton = Me.ubt_Close
        Me.ClientSize = New System.Drawing.Size(576, 352)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.ubt_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Update_Report"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Αναφορά Αναβαθμίσεων"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
