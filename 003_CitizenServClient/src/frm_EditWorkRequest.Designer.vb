<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditWorkRequest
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
        Me.txt_WProtok = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_WTitle = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_WText = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmb_WSource = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmb_WType = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmb_WStatus = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmb_WUser = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmb_WResp = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmb_WDept = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmb_ReceiveSource = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_AA_Arxeiou = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmb_Folder = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmb_SubFolder = New CitizenServ.Client.TorlafenSelectTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.dt_WDateIn = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label16 = New System.Windows.Forms.Label
        Me.dt_WDateReceived = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label17 = New System.Windows.Forms.Label
        Me.dt_WStartDate = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label18 = New System.Windows.Forms.Label
        Me.dt_WProjectEndDate = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label19 = New System.Windows.Forms.Label
        Me.dt_WActualEndDate = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_WArea = New System.Windows.Forms.TextBox
        Me.adr_Address = New CitizenServ.Client.TorlafenSelectAddress_Zip_GoogleMap
        Me.Label21 = New System.Windows.Forms.Label
        Me.txt_WComment = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txt_WCommentInt = New System.Windows.Forms.TextBox
        Me.ubt_Pics = New Janus.Windows.EditControls.UIButton
        Me.ubt_History = New Janus.Windows.EditControls.UIButton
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
        'txt_WProtok
        '
        Me.txt_WProtok.Location = New System.Drawing.Point(468, 36)
        Me.txt_WProtok.Name = "txt_WProtok"
        Me.txt_WProtok.Size = New System.Drawing.Size(100, 21)
        Me.txt_WProtok.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.Text = "Θέμα"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WTitle
        '
        Me.txt_WTitle.Location = New System.Drawing.Point(128, 63)
        Me.txt_WTitle.Name = "txt_WTitle"
        Me.txt_WTitle.Size = New System.Drawing.Size(555, 21)
        Me.txt_WTitle.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.Text = "Περιγραφή"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WText
        '
        Me.txt_WText.Location = New System.Drawing.Point(128, 90)
        Me.txt_WText.Name = "txt_WText"
        Me.txt_WText.Size = New System.Drawing.Size(555, 54)
        Me.txt_WText.TabIndex = 4
        Me.txt_WText.Multiline = True
        Me.txt_WText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.Text = "Κατηγορία"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WSource
        '
        Me.cmb_WSource.Location = New System.Drawing.Point(128, 150)
        Me.cmb_WSource.Name = "cmb_WSource"
        Me.cmb_WSource.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WSource.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(352, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.Text = "Τύπος"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WType
        '
        Me.cmb_WType.Location = New System.Drawing.Point(468, 150)
        Me.cmb_WType.Name = "cmb_WType"
        Me.cmb_WType.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WType.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 16)
        Me.Label7.Text = "Κατάσταση"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WStatus
        '
        Me.cmb_WStatus.Location = New System.Drawing.Point(128, 177)
        Me.cmb_WStatus.Name = "cmb_WStatus"
        Me.cmb_WStatus.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WStatus.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(352, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 16)
        Me.Label8.Text = "Χρήστης"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WUser
        '
        Me.cmb_WUser.Location = New System.Drawing.Point(468, 177)
        Me.cmb_WUser.Name = "cmb_WUser"
        Me.cmb_WUser.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WUser.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(4, 207)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.Text = "Υπεύθυνος"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WResp
        '
        Me.cmb_WResp.Location = New System.Drawing.Point(128, 204)
        Me.cmb_WResp.Name = "cmb_WResp"
        Me.cmb_WResp.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WResp.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(352, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.Text = "Υπηρεσία"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_WDept
        '
        Me.cmb_WDept.Location = New System.Drawing.Point(468, 204)
        Me.cmb_WDept.Name = "cmb_WDept"
        Me.cmb_WDept.Size = New System.Drawing.Size(215, 21)
        Me.cmb_WDept.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 16)
        Me.Label11.Text = "Τρόπος Λήψης"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_ReceiveSource
        '
        Me.cmb_ReceiveSource.Location = New System.Drawing.Point(128, 231)
        Me.cmb_ReceiveSource.Name = "cmb_ReceiveSource"
        Me.cmb_ReceiveSource.Size = New System.Drawing.Size(215, 21)
        Me.cmb_ReceiveSource.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(352, 234)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 16)
        Me.Label12.Text = "Α/Α Αρχείου"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AA_Arxeiou
        '
        Me.txt_AA_Arxeiou.Location = New System.Drawing.Point(468, 231)
        Me.txt_AA_Arxeiou.Name = "txt_AA_Arxeiou"
        Me.txt_AA_Arxeiou.Size = New System.Drawing.Size(100, 21)
        Me.txt_AA_Arxeiou.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(4, 261)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 16)
        Me.Label13.Text = "Φάκελος"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Folder
        '
        Me.cmb_Folder.Location = New System.Drawing.Point(128, 258)
        Me.cmb_Folder.Name = "cmb_Folder"
        Me.cmb_Folder.Size = New System.Drawing.Size(215, 21)
        Me.cmb_Folder.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(352, 261)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.Text = "Υποφάκελος"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_SubFolder
        '
        Me.cmb_SubFolder.Location = New System.Drawing.Point(468, 258)
        Me.cmb_SubFolder.Name = "cmb_SubFolder"
        Me.cmb_SubFolder.Size = New System.Drawing.Size(215, 21)
        Me.cmb_SubFolder.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(4, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 16)
        Me.Label15.Text = "Ημ/νία Εισαγωγής"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_WDateIn
        '
        Me.dt_WDateIn.Location = New System.Drawing.Point(128, 285)
        Me.dt_WDateIn.Name = "dt_WDateIn"
        Me.dt_WDateIn.Size = New System.Drawing.Size(110, 21)
        Me.dt_WDateIn.TabIndex = 15
        Me.dt_WDateIn.CustomFormat = "dd/MM/yyyy"
        Me.dt_WDateIn.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_WDateIn.Nullable = True
        Me.dt_WDateIn.ShowNullButton = True
        Me.dt_WDateIn.NullButtonText = "Κενή"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(352, 288)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.Text = "Ημ/νία Παραλαβής"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_WDateReceived
        '
        Me.dt_WDateReceived.Location = New System.Drawing.Point(468, 285)
        Me.dt_WDateReceived.Name = "dt_WDateReceived"
        Me.dt_WDateReceived.Size = New System.Drawing.Size(110, 21)
        Me.dt_WDateReceived.TabIndex = 16
        Me.dt_WDateReceived.CustomFormat = "dd/MM/yyyy"
        Me.dt_WDateReceived.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_WDateReceived.Nullable = True
        Me.dt_WDateReceived.ShowNullButton = True
        Me.dt_WDateReceived.NullButtonText = "Κενή"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 315)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 16)
        Me.Label17.Text = "Ημ/νία Έναρξης"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_WStartDate
        '
        Me.dt_WStartDate.Location = New System.Drawing.Point(128, 312)
        Me.dt_WStartDate.Name = "dt_WStartDate"
        Me.dt_WStartDate.Size = New System.Drawing.Size(110, 21)
        Me.dt_WStartDate.TabIndex = 17
        Me.dt_WStartDate.CustomFormat = "dd/MM/yyyy"
        Me.dt_WStartDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_WStartDate.Nullable = True
        Me.dt_WStartDate.ShowNullButton = True
        Me.dt_WStartDate.NullButtonText = "Κενή"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(352, 315)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.Text = "Προγρ. Περάτωση"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_WProjectEndDate
        '
        Me.dt_WProjectEndDate.Location = New System.Drawing.Point(468, 312)
        Me.dt_WProjectEndDate.Name = "dt_WProjectEndDate"
        Me.dt_WProjectEndDate.Size = New System.Drawing.Size(110, 21)
        Me.dt_WProjectEndDate.TabIndex = 18
        Me.dt_WProjectEndDate.CustomFormat = "dd/MM/yyyy"
        Me.dt_WProjectEndDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_WProjectEndDate.Nullable = True
        Me.dt_WProjectEndDate.ShowNullButton = True
        Me.dt_WProjectEndDate.NullButtonText = "Κενή"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(4, 342)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.Text = "Περάτωση"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_WActualEndDate
        '
        Me.dt_WActualEndDate.Location = New System.Drawing.Point(128, 339)
        Me.dt_WActualEndDate.Name = "dt_WActualEndDate"
        Me.dt_WActualEndDate.Size = New System.Drawing.Size(110, 21)
        Me.dt_WActualEndDate.TabIndex = 19
        Me.dt_WActualEndDate.CustomFormat = "dd/MM/yyyy"
        Me.dt_WActualEndDate.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_WActualEndDate.Nullable = True
        Me.dt_WActualEndDate.ShowNullButton = True
        Me.dt_WActualEndDate.NullButtonText = "Κενή"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(352, 342)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 16)
        Me.Label20.Text = "Περιοχή"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WArea
        '
        Me.txt_WArea.Location = New System.Drawing.Point(468, 339)
        Me.txt_WArea.Name = "txt_WArea"
        Me.txt_WArea.Size = New System.Drawing.Size(215, 21)
        Me.txt_WArea.TabIndex = 20
        '
        'adr_Address
        '
        Me.adr_Address.Location = New System.Drawing.Point(62, 366)
        Me.adr_Address.Name = "adr_Address"
        Me.adr_Address.Size = New System.Drawing.Size(580, 107)
        Me.adr_Address.TabIndex = 21
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(4, 481)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 16)
        Me.Label21.Text = "Σχόλια"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WComment
        '
        Me.txt_WComment.Location = New System.Drawing.Point(128, 478)
        Me.txt_WComment.Name = "txt_WComment"
        Me.txt_WComment.Size = New System.Drawing.Size(555, 40)
        Me.txt_WComment.TabIndex = 22
        Me.txt_WComment.Multiline = True
        Me.txt_WComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(4, 527)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 16)
        Me.Label22.Text = "Εσωτ. Σχόλια"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WCommentInt
        '
        Me.txt_WCommentInt.Location = New System.Drawing.Point(128, 524)
        Me.txt_WCommentInt.Name = "txt_WCommentInt"
        Me.txt_WCommentInt.Size = New System.Drawing.Size(555, 40)
        Me.txt_WCommentInt.TabIndex = 23
        Me.txt_WCommentInt.Multiline = True
        Me.txt_WCommentInt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'ubt_Pics
        '
        Me.ubt_Pics.Location = New System.Drawing.Point(128, 572)
        Me.ubt_Pics.Name = "ubt_Pics"
        Me.ubt_Pics.Size = New System.Drawing.Size(100, 24)
        Me.ubt_Pics.TabIndex = 24
        Me.ubt_Pics.Text = "Αρχεία"
        '
        'ubt_History
        '
        Me.ubt_History.Location = New System.Drawing.Point(238, 572)
        Me.ubt_History.Name = "ubt_History"
        Me.ubt_History.Size = New System.Drawing.Size(100, 24)
        Me.ubt_History.TabIndex = 25
        Me.ubt_History.Text = "Ιστορικό"
        '
        'frm_EditWorkRequest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(690, 604)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txt_ID, Me.Label2, Me.txt_WProtok, Me.Label3, Me.txt_WTitle, Me.Label4, Me.txt_WText, Me.Label5, Me.cmb_WSource, Me.Label6, Me.cmb_WType, Me.Label7, Me.cmb_WStatus, Me.Label8, Me.cmb_WUser, Me.Label9, Me.cmb_WResp, Me.Label10, Me.cmb_WDept, Me.Label11, Me.cmb_ReceiveSource, Me.Label12, Me.txt_AA_Arxeiou, Me.Label13, Me.cmb_Folder, Me.Label14, Me.cmb_SubFolder, Me.Label15, Me.dt_WDateIn, Me.Label16, Me.dt_WDateReceived, Me.Label17, Me.dt_WStartDate, Me.Label18, Me.dt_WProjectEndDate, Me.Label19, Me.dt_WActualEndDate, Me.Label20, Me.txt_WArea, Me.adr_Address, Me.Label21, Me.txt_WComment, Me.Label22, Me.txt_WCommentInt, Me.ubt_Pics, Me.ubt_History})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditWorkRequest"
        Me.Text = "Αίτημα"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_WProtok As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_WTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_WText As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmb_WSource As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmb_WType As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmb_WStatus As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmb_WUser As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmb_WResp As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmb_WDept As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmb_ReceiveSource As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_AA_Arxeiou As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmb_Folder As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmb_SubFolder As CitizenServ.Client.TorlafenSelectTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dt_WDateIn As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dt_WDateReceived As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dt_WStartDate As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dt_WProjectEndDate As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dt_WActualEndDate As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_WArea As System.Windows.Forms.TextBox
    Friend WithEvents adr_Address As CitizenServ.Client.TorlafenSelectAddress_Zip_GoogleMap
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_WComment As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txt_WCommentInt As System.Windows.Forms.TextBox
    Friend WithEvents ubt_Pics As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_History As Janus.Windows.EditControls.UIButton
End Class
