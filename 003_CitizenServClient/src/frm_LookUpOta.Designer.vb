Imports System.ComponentModel
Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_LookUpOta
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
    Friend WithEvents txt_OtaName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bt_OK As System.Windows.Forms.Button
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_Nomos As Janus.Windows.EditControls.UIComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_LookUpOta))
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.txt_OtaName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.bt_OK = New System.Windows.Forms.Button
        Me.bt_Cancel = New System.Windows.Forms.Button
        Me.bt_Search = New System.Windows.Forms.Button
        Me.cmb_Nomos = New Janus.Windows.EditControls.UIComboBox
        Me.Label2 = New System.Windows.Forms.Label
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
        Me.GridEX1.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.TabCell
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 40)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(520, 224)
        Me.GridEX1.TabIndex = 5
        Me.GridEX1.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextCell
        '
        'txt_OtaName
        '
        Me.txt_OtaName.Location = New System.Drawing.Point(36, 8)
        Me.txt_OtaName.Name = "txt_OtaName"
        Me.txt_OtaName.Size = New System.Drawing.Size(140, 21)
        Me.txt_OtaName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ΟΤΑ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_OK
        '
        Me.bt_OK.Location = New System.Drawing.Point(8, 272)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(75, 23)
        Me.bt_OK.TabIndex = 6
        Me.bt_OK.Text = "Επιλογή"
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(452, 272)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.bt_Cancel.TabIndex = 7
        Me.bt_Cancel.Text = "Ακύρωση"
        '
        'bt_Search
        '
        Me.bt_Search.Location = New System.Drawing.Point(452, 8)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(75, 23)
        Me.bt_Search.TabIndex = 4
        Me.bt_Search.Text = "Αναζήτηση"
        '
        'cmb_Nomos
        '
        Me.cmb_Nomos.Location = New System.Drawing.Point(248, 8)
        Me.cmb_Nomos.Name = "cmb_Nomos"
        Me.cmb_Nomos.Size = New System.Drawing.Size(176, 21)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Nomos.StringFormat = StringFormat1
        Me.cmb_Nomos.TabIndex = 3
        Me.cmb_Nomos.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Νομός"
        '
        'frm_LookUpOta
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(534, 304)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmb_Nomos)
        Me.Controls.Add(Me.bt_Search)
        Me.Controls.Add(Me.bt_Cancel)
        Me.Controls.Add(Me.bt_OK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_OtaName)
        Me.Controls.Add(Me.GridEX1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_LookUpOta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Αναζήτηση ΟΤΑ"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
