Partial Class frm_LookUp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Filter As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents bt_Search As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Help As Janus.Windows.EditControls.UIButton
    Friend WithEvents bttnNew As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_OK As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Cancel As Janus.Windows.EditControls.UIButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_LookUp))
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Filter = New System.Windows.Forms.TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bt_Search = New Janus.Windows.EditControls.UIButton
        Me.bt_OK = New Janus.Windows.EditControls.UIButton
        Me.bt_Help = New Janus.Windows.EditControls.UIButton
        Me.bt_Cancel = New Janus.Windows.EditControls.UIButton
        Me.bttnNew = New Janus.Windows.EditControls.UIButton
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.EnterMovesNextControl
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 32)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(435, 232)
        Me.GridEX1.TabIndex = 4
        Me.GridEX1.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextCell
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Φίλτρο"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Filter
        '
        Me.txt_Filter.Location = New System.Drawing.Point(129, 4)
        Me.txt_Filter.Name = "txt_Filter"
        Me.txt_Filter.Size = New System.Drawing.Size(186, 21)
        Me.txt_Filter.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        '
        'bt_Search
        '
        Me.bt_Search.ImageIndex = 1
        Me.bt_Search.ImageList = Me.ImageList1
        Me.bt_Search.Location = New System.Drawing.Point(321, 4)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(24, 22)
        Me.bt_Search.TabIndex = 8
        Me.bt_Search.ToolTipText = "Αναζήτηση"
        '
        'bt_OK
        '
        Me.bt_OK.ImageIndex = 0
        Me.bt_OK.ImageList = Me.ImageList1
        Me.bt_OK.Location = New System.Drawing.Point(355, 4)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(24, 22)
        Me.bt_OK.TabIndex = 9
        Me.bt_OK.ToolTipText = "Επιλογή"
        '
        'bt_Help
        '
        Me.bt_Help.ImageIndex = 5
        Me.bt_Help.ImageList = Me.ImageList1
        Me.bt_Help.Location = New System.Drawing.Point(387, 4)
        Me.bt_Help.Name = "bt_Help"
        Me.bt_Help.Size = New System.Drawing.Size(24, 22)
        Me.bt_Help.TabIndex = 10
        Me.bt_Help.ToolTipText = "Βοήθεια"
        '
        'bt_Cancel
        '
        Me.bt_Cancel.ImageIndex = 2
        Me.bt_Cancel.ImageList = Me.ImageList1
        Me.bt_Cancel.Location = New System.Drawing.Point(419, 4)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(24, 22)
        Me.bt_Cancel.TabIndex = 11
        Me.bt_Cancel.ToolTipText = "Έξοδος"
        '
        'bttnNew
        '
        Me.bttnNew.ImageIndex = 3
        Me.bttnNew.ImageList = Me.ImageList1
        Me.bttnNew.Location = New System.Drawing.Point(9, 4)
        Me.bttnNew.Name = "bttnNew"
        Me.bttnNew.Size = New System.Drawing.Size(24, 22)
        Me.bttnNew.TabIndex = 12
        Me.bttnNew.ToolTipText = "Νέα Εγγραφή"
        '
        'frm_LookUp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(451, 272)
        Me.Controls.Add(Me.bttnNew)
        Me.Controls.Add(Me.bt_Cancel)
        Me.Controls.Add(Me.bt_Help)
        Me.Controls.Add(Me.bt_OK)
        Me.Controls.Add(Me.bt_Search)
        Me.Controls.Add(Me.txt_Filter)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_LookUp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Αναζήτηση"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
