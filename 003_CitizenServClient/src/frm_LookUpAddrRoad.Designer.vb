<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_LookUpAddrRoad
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Street As System.Windows.Forms.TextBox
    Friend WithEvents txt_City As System.Windows.Forms.TextBox
    Friend WithEvents txt_Nomos As System.Windows.Forms.TextBox
    Friend WithEvents bt_OK As System.Windows.Forms.Button
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button
    Friend WithEvents bt_Search As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_Street = New System.Windows.Forms.TextBox
        Me.txt_City = New System.Windows.Forms.TextBox
        Me.txt_Nomos = New System.Windows.Forms.TextBox
        Me.bt_OK = New System.Windows.Forms.Button
        Me.bt_Cancel = New System.Windows.Forms.Button
        Me.bt_Search = New System.Windows.Forms.Button
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true"">" & _
            "<Column0 ID=""street""><Caption>Οδός</Caption><DataMember>street</DataMember><Key>street</Key><Width>170</Width></Column0>" & _
            "<Column1 ID=""no""><Caption>Αριθμοί</Caption><DataMember>no</DataMember><Key>no</Key><Width>60</Width></Column1>" & _
            "<Column2 ID=""zip""><Caption>Τ.Κ.</Caption><DataMember>zip</DataMember><Key>zip</Key><Width>60</Width></Column2>" & _
            "<Column3 ID=""area""><Caption>Περιοχή</Caption><DataMember>area</DataMember><Key>area</Key><Width>110</Width></Column3>" & _
            "<Column4 ID=""nomos""><Caption>Νομός</Caption><DataMember>nomos</DataMember><Key>nomos</Key><Width>110</Width></Column4>" & _
            "<Column5 ID=""perif""><Caption>Περιφέρεια</Caption><DataMember>perif</DataMember><Key>perif</Key><Width>110</Width></Column5>" & _
            "</Columns></RootTable></GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 64)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(660, 240)
        Me.GridEX1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.Text = "Οδός"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Street
        '
        Me.txt_Street.Location = New System.Drawing.Point(70, 8)
        Me.txt_Street.Name = "txt_Street"
        Me.txt_Street.Size = New System.Drawing.Size(200, 21)
        Me.txt_Street.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.Text = "Περιοχή"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_City
        '
        Me.txt_City.Location = New System.Drawing.Point(70, 34)
        Me.txt_City.Name = "txt_City"
        Me.txt_City.Size = New System.Drawing.Size(160, 21)
        Me.txt_City.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(236, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 16)
        Me.Label3.Text = "Νομός"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Nomos
        '
        Me.txt_Nomos.Location = New System.Drawing.Point(290, 34)
        Me.txt_Nomos.Name = "txt_Nomos"
        Me.txt_Nomos.Size = New System.Drawing.Size(160, 21)
        Me.txt_Nomos.TabIndex = 2
        '
        'bt_Search
        '
        Me.bt_Search.Location = New System.Drawing.Point(592, 32)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(75, 23)
        Me.bt_Search.TabIndex = 3
        Me.bt_Search.Text = "Αναζήτηση"
        '
        'bt_OK
        '
        Me.bt_OK.Location = New System.Drawing.Point(8, 312)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(75, 23)
        Me.bt_OK.TabIndex = 5
        Me.bt_OK.Text = "Επιλογή"
        '
        'bt_Cancel
        '
        Me.bt_Cancel.Location = New System.Drawing.Point(592, 312)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.bt_Cancel.TabIndex = 6
        Me.bt_Cancel.Text = "Ακύρωση"
        '
        'frm_LookUpAddrRoad
        '
        Me.AcceptButton = Me.bt_Search
        Me.CancelButton = Me.bt_Cancel
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(676, 344)
        Me.Controls.Add(Me.bt_Search)
        Me.Controls.Add(Me.bt_Cancel)
        Me.Controls.Add(Me.bt_OK)
        Me.Controls.Add(Me.txt_Nomos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_City)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Street)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GridEX1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_LookUpAddrRoad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Αναζήτηση Οδού"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
