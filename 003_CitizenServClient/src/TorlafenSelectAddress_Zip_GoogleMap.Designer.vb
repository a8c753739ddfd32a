<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TorlafenSelectAddress_Zip_GoogleMap
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmb_AddrRoad As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txt_AddrCountry As System.Windows.Forms.TextBox
    Friend WithEvents txt_AddrNomos As System.Windows.Forms.TextBox
    Friend WithEvents txt_AddrCity As System.Windows.Forms.TextBox
    Friend WithEvents txt_AddrNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ubt_ViewInMap As Janus.Windows.EditControls.UIButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_AddrZip As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TorlafenSelectAddress_Zip_GoogleMap))
        Me.cmb_AddrRoad = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txt_AddrCountry = New System.Windows.Forms.TextBox()
        Me.txt_AddrNomos = New System.Windows.Forms.TextBox()
        Me.txt_AddrCity = New System.Windows.Forms.TextBox()
        Me.txt_AddrNo = New System.Windows.Forms.TextBox()
        Me.txt_AddrZip = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ubt_ViewInMap = New Janus.Windows.EditControls.UIButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmb_AddrRoad
        '
        Me.cmb_AddrRoad.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.cmb_AddrRoad.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.cmb_AddrRoad.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.cmb_AddrRoad.Location = New System.Drawing.Point(53, 2)
        Me.cmb_AddrRoad.Name = "cmb_AddrRoad"
        Me.cmb_AddrRoad.Size = New System.Drawing.Size(210, 20)
        Me.cmb_AddrRoad.TabIndex = 0
        Me.cmb_AddrRoad.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'txt_AddrCountry
        '
        Me.txt_AddrCountry.Location = New System.Drawing.Point(358, 25)
        Me.txt_AddrCountry.Name = "txt_AddrCountry"
        Me.txt_AddrCountry.Size = New System.Drawing.Size(195, 20)
        Me.txt_AddrCountry.TabIndex = 4
        '
        'txt_AddrNomos
        '
        Me.txt_AddrNomos.Location = New System.Drawing.Point(358, 2)
        Me.txt_AddrNomos.Name = "txt_AddrNomos"
        Me.txt_AddrNomos.Size = New System.Drawing.Size(195, 20)
        Me.txt_AddrNomos.TabIndex = 3
        '
        'txt_AddrCity
        '
        Me.txt_AddrCity.Location = New System.Drawing.Point(53, 48)
        Me.txt_AddrCity.Name = "txt_AddrCity"
        Me.txt_AddrCity.Size = New System.Drawing.Size(210, 20)
        Me.txt_AddrCity.TabIndex = 2
        '
        'txt_AddrNo
        '
        Me.txt_AddrNo.Location = New System.Drawing.Point(53, 25)
        Me.txt_AddrNo.Name = "txt_AddrNo"
        Me.txt_AddrNo.Size = New System.Drawing.Size(72, 20)
        Me.txt_AddrNo.TabIndex = 1
        '
        'txt_AddrZip
        '
        Me.txt_AddrZip.Location = New System.Drawing.Point(358, 48)
        Me.txt_AddrZip.Name = "txt_AddrZip"
        Me.txt_AddrZip.Size = New System.Drawing.Size(72, 20)
        Me.txt_AddrZip.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(310, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Νομός"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(253, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Περιοχή - Συνοικία"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(319, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Τ.Κ."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(14, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Οδός"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Αριθμός"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Πόλη"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ubt_ViewInMap
        '
        Me.ubt_ViewInMap.Location = New System.Drawing.Point(53, 75)
        Me.ubt_ViewInMap.Name = "ubt_ViewInMap"
        Me.ubt_ViewInMap.Size = New System.Drawing.Size(95, 28)
        Me.ubt_ViewInMap.TabIndex = 7
        Me.ubt_ViewInMap.Text = "Εύρεση Σημείου"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(156, 71)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 32)
        Me.PictureBox1.TabIndex = 35
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'TorlafenSelectAddress_Zip_GoogleMap
        '
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ubt_ViewInMap)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_AddrZip)
        Me.Controls.Add(Me.cmb_AddrRoad)
        Me.Controls.Add(Me.txt_AddrCountry)
        Me.Controls.Add(Me.txt_AddrNomos)
        Me.Controls.Add(Me.txt_AddrCity)
        Me.Controls.Add(Me.txt_AddrNo)
        Me.Name = "TorlafenSelectAddress_Zip_GoogleMap"
        Me.Size = New System.Drawing.Size(580, 107)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
