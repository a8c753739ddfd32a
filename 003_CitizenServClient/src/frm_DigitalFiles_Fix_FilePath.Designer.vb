<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DigitalFiles_Fix_FilePath
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents ubt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_DigitalFiles_Fix_FilePath))
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
        Me.ubt_Close = New Janus.Windows.EditControls.UIButton()
        Me.ubt_Save = New Janus.Windows.EditControls.UIButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Ε" & _
            "γγραφή:|Από</RecordNavigator></LocalizableData>"
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Pic_ID""><Caption>Pic_ID</Caption><DataMember>Pic_ID</DataMember><Key>Pic_ID</Key><Position>0</Position><Visible>False</Visible></Column0>" & _
            "<Column1 ID=""Fixed""><Bound>False</Bound><ColumnType>Image</ColumnType><EditType>NoEdit</EditType><Key>Fixed</Key><LineAlignment>Center</LineAlignment><Position>1</Position><Width>21</Width></Column1>" & _
            "<Column2 ID=""FilePath""><Caption>Παλιά Διαδρομή Αρχείου</Caption><CellToolTip>TruncatedText</CellToolTip><DataMember>FilePath</DataMember><EditType>NoEdit</EditType><Key>FilePath</Key><Position>2</Position><Width>368</Width></Column2>" & _
            "<Column3 ID=""New_FilePath""><ButtonDisplayMode>Always</ButtonDisplayMode><ButtonText>Αλλαγή</ButtonText><ButtonStyle>Ellipsis</ButtonStyle><Caption>Νέα Διαδρομή</Caption><CellToolTip>TruncatedText</CellToolTip><CellToolTipText /><DataMember>New_FilePath</DataMember><Key>New_FilePath</Key><Position>3</Position><Width>161</Width></Column3>" & _
            "</Columns><GroupCondition ID="""" /></RootTable></GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.ExternalImageList = Me.ImageList1
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(12, 28)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(576, 324)
        Me.GridEX1.TabIndex = 0
        '
        'ubt_Close
        '
        Me.ubt_Close.Icon = CType(resources.GetObject("ubt_Close.Icon"), System.Drawing.Icon)
        Me.ubt_Close.Location = New System.Drawing.Point(480, 360)
        Me.ubt_Close.Name = "ubt_Close"
        Me.ubt_Close.Size = New System.Drawing.Size(108, 28)
        Me.ubt_Close.TabIndex = 1
        Me.ubt_Close.Text = "Κλείσιμο"
        '
        'ubt_Save
        '
        Me.ubt_Save.Icon = CType(resources.GetObject("ubt_Save.Icon"), System.Drawing.Icon)
        Me.ubt_Save.Location = New System.Drawing.Point(12, 360)
        Me.ubt_Save.Name = "ubt_Save"
        Me.ubt_Save.Size = New System.Drawing.Size(108, 28)
        Me.ubt_Save.TabIndex = 1
        Me.ubt_Save.Text = "Αποθήκευση"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(576, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Για διόρθωση της παλιάς διαδρομής πατήστε το κουμπί  '...' σε κάθε εγγραφή, και δ" & _
            "ώστε την νέα."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frm_DigitalFiles_Fix_FilePath
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 398)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ubt_Close)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.ubt_Save)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(608, 432)
        Me.Name = "frm_DigitalFiles_Fix_FilePath"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Διόρθωση Καταλόγου Αρχείων"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
