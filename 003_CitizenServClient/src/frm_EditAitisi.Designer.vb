<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditAitisi
    Inherits CitizenServ.Client.frm_EditBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_AProtok = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb_ACateg = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb_AEidos = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_AText = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmb_AStatus = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmb_WUser = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmb_WResp = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmb_WDept = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmb_ReceiveSource = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmb_AParalavi = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmb_Folder = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmb_SubFolder = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_AA_Arxeiou = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.dt_ADateIn = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label16 = New System.Windows.Forms.Label
        Me.dt_ADateReceived = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label17 = New System.Windows.Forms.Label
        Me.dt_AStartDate = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label18 = New System.Windows.Forms.Label
        Me.dt_AProjectEndDate = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label19 = New System.Windows.Forms.Label
        Me.dt_AActualEndDate = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_AComment = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txt_ACommentInt = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Toolbar1
        '
        Me.Toolbar1.DeleteEnabled = False
        Me.Toolbar1.EditEnabled = False
        Me.Toolbar1.NewEnabled = False
        Me.Toolbar1.Size = New System.Drawing.Size(690, 28)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.Text = "Α/Α"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ID
        '
        Me.txt_ID.Location = New System.Drawing.Point(128, 36)
        Me.txt_ID.Name = "txt_ID"
        Me.txt_ID.Size = New System.Drawing.Size(60, 21)
        Me.txt_ID.TabIndex = 1
        Me.txt_ID.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(352, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.Text = "Αρ. Πρωτοκόλλου"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AProtok
        '
        Me.txt_AProtok.Location = New System.Drawing.Point(468, 36)
        Me.txt_AProtok.Name = "txt_AProtok"
        Me.txt_AProtok.Size = New System.Drawing.Size(100, 21)
        Me.txt_AProtok.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.Text = "Κατηγορία"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_ACateg
        '
        Me.cmb_ACateg.Location = New System.Drawing.Point(128, 63)
        Me.cmb_ACateg.Name = "cmb_ACateg"
        Me.cmb_ACateg.Size = New System.Drawing.Size(215, 21)
        Me.cmb_ACateg.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(352, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.Text = "Είδος"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_AEidos
        '
        Me.cmb_AEidos.Location = New System.Drawing.Point(468, 63)
        Me.cmb_AEidos.Name = "cmb_AEidos"
        Me.cmb_AEidos.Size = New System.Drawing.Size(215, 21)
        Me.cmb_AEidos.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.Text = "Κείμενο"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AText
        '
        Me.txt_AText.Location = New System.Drawing.Point(128, 90)
        Me.txt_AText.Name = "txt_AText"
        Me.txt_AText.Size = New System.Drawing.Size(555, 54)
        Me.txt_AText.TabIndex = 5
        Me.txt_AText.Multiline = True
        Me.txt_AText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.Text = "Κατάσταση"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_AStatus
        '
        Me.cmb_AStatus.Location = New System.Drawing.Point(128, 150)
        Me.cmb_AStatus.Name = "cmb_AStatus"
        Me.cmb_AStatus.Size = New System.Drawing.Size(215, 21)
        Me.cmb_AStatus.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(352, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.Text = "Χρήστης"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WUser
        '
        Me.cmb_WUser.Location = New System.Drawing.Point(468, 150)
        Me.cmb_WUser.Name = "cmb_WUser"
        Me.cmb_WUser.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WUser.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 16)
        Me.Label8.Text = "Υπεύθυνος"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WResp
        '
        Me.cmb_WResp.Location = New System.Drawing.Point(128, 177)
        Me.cmb_WResp.Name = "cmb_WResp"
        Me.cmb_WResp.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WResp.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(352, 180)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.Text = "Υπηρεσία"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WDept
        '
        Me.cmb_WDept.Location = New System.Drawing.Point(468, 177)
        Me.cmb_WDept.Name = "cmb_WDept"
        Me.cmb_WDept.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WDept.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.Text = "Τρόπος Λήψης"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_ReceiveSource
        '
        Me.cmb_ReceiveSource.Location = New System.Drawing.Point(128, 204)
        Me.cmb_ReceiveSource.Name = "cmb_ReceiveSource"
        Me.cmb_ReceiveSource.Size = New System.Drawing.Size(215, 21)
        Me.cmb_ReceiveSource.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(352, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.Text = "Τρόπος Παραλαβής"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_AParalavi
        '
        Me.cmb_AParalavi.Location = New System.Drawing.Point(468, 204)
        Me.cmb_AParalavi.Name = "cmb_AParalavi"
        Me.cmb_AParalavi.Size = New System.Drawing.Size(215, 21)
        Me.cmb_AParalavi.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 234)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 16)
        Me.Label12.Text = "Φάκελος"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Folder
        '
        Me.cmb_Folder.Location = New System.Drawing.Point(128, 231)
        Me.cmb_Folder.Name = "cmb_Folder"
        Me.cmb_Folder.Size = New System.Drawing.Size(215, 21)
        Me.cmb_Folder.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(352, 234)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 16)
        Me.Label13.Text = "Υποφάκελος"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_SubFolder
        '
        Me.cmb_SubFolder.Location = New System.Drawing.Point(468, 231)
        Me.cmb_SubFolder.Name = "cmb_SubFolder"
        Me.cmb_SubFolder.Size = New System.Drawing.Size(215, 21)
        Me.cmb_SubFolder.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(4, 261)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 16)
        Me.Label14.Text = "Α/Α Αρχείου"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AA_Arxeiou
        '
        Me.txt_AA_Arxeiou.Location = New System.Drawing.Point(128, 258)
        Me.txt_AA_Arxeiou.Name = "txt_AA_Arxeiou"
        Me.txt_AA_Arxeiou.Size = New System.Drawing.Size(100, 21)
        Me.txt_AA_Arxeiou.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(4, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 16)
        Me.Label15.Text = "Ημ/νία Εισαγωγής"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_ADateIn
        '
        Me.dt_ADateIn.Location = New System.Drawing.Point(128, 285)
        Me.dt_ADateIn.Name = "dt_ADateIn"
        Me.dt_ADateIn.Size = New System.Drawing.Size(110, 21)
        Me.dt_ADateIn.TabIndex = 15
        Me.dt_ADateIn.CustomFormat = "dd/MM/yyyy"
        Me.dt_ADateIn.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_ADateIn.Nullable = True
        Me.dt_ADateIn.ShowNullButton = True
        Me.dt_ADateIn.NullButtonText = "Κενή"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(352, 288)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.Text = "Ημ/νία Παραλαβής"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_ADateReceived
        '
        Me.dt_ADateReceived.Location = New System.Drawing.Point(468, 285)
        Me.dt_ADateReceived.Name = "dt_ADateReceived"
        Me.dt_ADateReceived.Size = New System.Drawing.Size(110, 21)
        Me.dt_ADateReceived.TabIndex = 16
        Me.dt_ADateReceived.CustomFormat = "dd/MM/yyyy"
        Me.dt_ADateReceived.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_ADateReceived.Nullable = True
        Me.dt_ADateReceived.ShowNullButton = True
        Me.dt_ADateReceived.NullButtonText = "Κενή"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 315)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 16)
        Me.Label17.Text = "Ημ/νία Έναρξης"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_AStartDate
        '
        Me.dt_AStartDate.Location = New System.Drawing.Point(128, 312)
        Me.dt_AStartDate.Name = "dt_AStartDate"
        Me.dt_AStartDate.Size = New System.Drawing.Size(110, 21)
        Me.dt_AStartDate.TabIndex = 17
        Me.dt_AStartDate.CustomFormat = "dd/MM/yyyy"
        Me.dt_AStartDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_AStartDate.Nullable = True
        Me.dt_AStartDate.ShowNullButton = True
        Me.dt_AStartDate.NullButtonText = "Κενή"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(352, 315)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.Text = "Προγρ. Περάτωση"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_AProjectEndDate
        '
        Me.dt_AProjectEndDate.Location = New System.Drawing.Point(468, 312)
        Me.dt_AProjectEndDate.Name = "dt_AProjectEndDate"
        Me.dt_AProjectEndDate.Size = New System.Drawing.Size(110, 21)
        Me.dt_AProjectEndDate.TabIndex = 18
        Me.dt_AProjectEndDate.CustomFormat = "dd/MM/yyyy"
        Me.dt_AProjectEndDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_AProjectEndDate.Nullable = True
        Me.dt_AProjectEndDate.ShowNullButton = True
        Me.dt_AProjectEndDate.NullButtonText = "Κενή"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(4, 342)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.Text = "Περάτωση"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_AActualEndDate
        '
        Me.dt_AActualEndDate.Location = New System.Drawing.Point(128, 339)
        Me.dt_AActualEndDate.Name = "dt_AActualEndDate"
        Me.dt_AActualEndDate.Size = New System.Drawing.Size(110, 21)
        Me.dt_AActualEndDate.TabIndex = 19
        Me.dt_AActualEndDate.CustomFormat = "dd/MM/yyyy"
        Me.dt_AActualEndDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_AActualEndDate.Nullable = True
        Me.dt_AActualEndDate.ShowNullButton = True
        Me.dt_AActualEndDate.NullButtonText = "Κενή"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(4, 369)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 16)
        Me.Label20.Text = "Σχόλια"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AComment
        '
        Me.txt_AComment.Location = New System.Drawing.Point(128, 366)
        Me.txt_AComment.Name = "txt_AComment"
        Me.txt_AComment.Size = New System.Drawing.Size(555, 40)
        Me.txt_AComment.TabIndex = 20
        Me.txt_AComment.Multiline = True
        Me.txt_AComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(4, 415)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 16)
        Me.Label21.Text = "Εσωτ. Σχόλια"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ACommentInt
        '
        Me.txt_ACommentInt.Location = New System.Drawing.Point(128, 412)
        Me.txt_ACommentInt.Name = "txt_ACommentInt"
        Me.txt_ACommentInt.Size = New System.Drawing.Size(555, 40)
        Me.txt_ACommentInt.TabIndex = 21
        Me.txt_ACommentInt.Multiline = True
        Me.txt_ACommentInt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'frm_EditAitisi
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(690, 462)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txt_ID, Me.Label2, Me.txt_AProtok, Me.Label3, Me.cmb_ACateg, Me.Label4, Me.cmb_AEidos, Me.Label5, Me.txt_AText, Me.Label6, Me.cmb_AStatus, Me.Label7, Me.cmb_WUser, Me.Label8, Me.cmb_WResp, Me.Label9, Me.cmb_WDept, Me.Label10, Me.cmb_ReceiveSource, Me.Label11, Me.cmb_AParalavi, Me.Label12, Me.cmb_Folder, Me.Label13, Me.cmb_SubFolder, Me.Label14, Me.txt_AA_Arxeiou, Me.Label15, Me.dt_ADateIn, Me.Label16, Me.dt_ADateReceived, Me.Label17, Me.dt_AStartDate, Me.Label18, Me.dt_AProjectEndDate, Me.Label19, Me.dt_AActualEndDate, Me.Label20, Me.txt_AComment, Me.Label21, Me.txt_ACommentInt})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditAitisi"
        Me.Text = "Πιστοποιητικό"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_AProtok As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_ACateg As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_AEidos As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_AText As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmb_AStatus As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmb_WUser As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmb_WResp As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmb_WDept As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmb_ReceiveSource As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmb_AParalavi As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmb_Folder As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmb_SubFolder As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_AA_Arxeiou As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dt_ADateIn As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dt_ADateReceived As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dt_AStartDate As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dt_AProjectEndDate As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dt_AActualEndDate As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_AComment As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_ACommentInt As System.Windows.Forms.TextBox
End Class
