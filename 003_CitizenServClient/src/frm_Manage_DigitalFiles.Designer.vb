<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Manage_DigitalFiles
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
    Friend WithEvents ubt_Fix As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Close As Janus.Windows.EditControls.UIButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXColumn1 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn2 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn3 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn4 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn5 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Dim GridEXColumn6 As Janus.Windows.GridEX.GridEXColumn = New Janus.Windows.GridEX.GridEXColumn
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.ubt_Fix = New Janus.Windows.EditControls.UIButton
        Me.ubt_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        GridEXColumn1.Caption = "Κωδικός"
        GridEXColumn1.DataMember = "Pic_ID"
        GridEXColumn1.Key = "Pic_ID"
        GridEXColumn1.Width = 60
        GridEXColumn2.Caption = "Πίνακας"
        GridEXColumn2.DataMember = "TableName"
        GridEXColumn2.Key = "TableName"
        GridEXColumn2.Width = 90
        GridEXColumn3.Caption = "Εγγραφή"
        GridEXColumn3.DataMember = "RecID"
        GridEXColumn3.Key = "RecID"
        GridEXColumn3.Width = 60
        GridEXColumn4.Caption = "Περιγραφή"
        GridEXColumn4.DataMember = "Descr"
        GridEXColumn4.Key = "Descr"
        GridEXColumn4.Width = 160
        GridEXColumn5.Caption = "Ημερομηνία"
        GridEXColumn5.DataMember = "DateIn"
        GridEXColumn5.Key = "DateIn"
        GridEXColumn5.Width = 90
        GridEXColumn6.Caption = "Διαδρομή Αρχείου"
        GridEXColumn6.DataMember = "File_Path"
        GridEXColumn6.Key = "File_Path"
        GridEXColumn6.Width = 220
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn1)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn2)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn3)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn4)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn5)
        Me.GridEX1.RootTable.Columns.Add(GridEXColumn6)
        Me.GridEX1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 8)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(684, 320)
        Me.GridEX1.TabIndex = 0
        '
        'ubt_Fix
        '
        Me.ubt_Fix.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ubt_Fix.Location = New System.Drawing.Point(8, 336)
        Me.ubt_Fix.Name = "ubt_Fix"
        Me.ubt_Fix.Size = New System.Drawing.Size(160, 28)
        Me.ubt_Fix.TabIndex = 1
        Me.ubt_Fix.Text = "Διόρθωση Καταλόγου"
        '
        'ubt_Close
        '
        Me.ubt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ubt_Close.Location = New System.Drawing.Point(584, 336)
        Me.ubt_Close.Name = "ubt_Close"
        Me.ubt_Close.Size = New System.Drawing.Size(108, 28)
        Me.ubt_Close.TabIndex = 2
        Me.ubt_Close.Text = "Κλείσιμο"
        '
        'frm_Manage_DigitalFiles
        '
        Me.ClientSize = New System.Drawing.Size(700, 372)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.ubt_Fix)
        Me.Controls.Add(Me.ubt_Close)
        Me.Name = "frm_Manage_DigitalFiles"
        Me.ShowIcon = False
        Me.Text = "Ηλεκτρονικά Αρχεία"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
