<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Edit_PortalMembers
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
        Me.dt_DateIn = New CitizenServ.Client.Torlafen_SelectDate
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_Name = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_Pass = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_EMail = New System.Windows.Forms.TextBox
        Me.chk_Enabled = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_LastName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_FirstName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_FatherName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_CardNum = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_AT = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_AFM = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_Eponymia = New System.Windows.Forms.TextBox
        Me.chk_IsCompany = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_Tel = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_Mobile = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_Fax = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_Area = New System.Windows.Forms.TextBox
        Me.adr_Address = New CitizenServ.Client.TorlafenSelectAddress_Zip_GoogleMap
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_Dim_AA = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_Dim_Merida = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txt_OikOfeilID = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_OikPromithID = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txt_Oik_PlateNo = New System.Windows.Forms.TextBox
        Me.chk_IsCitizen = New System.Windows.Forms.CheckBox
        Me.chk_bWRequest = New System.Windows.Forms.CheckBox
        Me.chk_bReceiveMail = New System.Windows.Forms.CheckBox
        Me.chk_bReceiveEMail = New System.Windows.Forms.CheckBox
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
        Me.Label2.Text = "Ημ/νία Εγγραφής"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_DateIn
        '
        Me.dt_DateIn.Location = New System.Drawing.Point(468, 36)
        Me.dt_DateIn.Name = "dt_DateIn"
        Me.dt_DateIn.Size = New System.Drawing.Size(110, 21)
        Me.dt_DateIn.TabIndex = 2
        Me.dt_DateIn.CustomFormat = "dd/MM/yyyy"
        Me.dt_DateIn.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_DateIn.Nullable = True
        Me.dt_DateIn.ShowNullButton = True
        Me.dt_DateIn.NullButtonText = "Κενή"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.Text = "Όνομα Χρήστη"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Name
        '
        Me.txt_Name.Location = New System.Drawing.Point(128, 63)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(215, 21)
        Me.txt_Name.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(352, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.Text = "Κωδικός Χρήστη"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Pass
        '
        Me.txt_Pass.Location = New System.Drawing.Point(468, 63)
        Me.txt_Pass.Name = "txt_Pass"
        Me.txt_Pass.Size = New System.Drawing.Size(215, 21)
        Me.txt_Pass.TabIndex = 4
        Me.txt_Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.Text = "E-Mail"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_EMail
        '
        Me.txt_EMail.Location = New System.Drawing.Point(128, 90)
        Me.txt_EMail.Name = "txt_EMail"
        Me.txt_EMail.Size = New System.Drawing.Size(215, 21)
        Me.txt_EMail.TabIndex = 5
        '
        'chk_Enabled
        '
        Me.chk_Enabled.Location = New System.Drawing.Point(468, 90)
        Me.chk_Enabled.Name = "chk_Enabled"
        Me.chk_Enabled.Size = New System.Drawing.Size(215, 21)
        Me.chk_Enabled.TabIndex = 6
        Me.chk_Enabled.Text = "Ενεργός"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.Text = "Επώνυμο"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_LastName
        '
        Me.txt_LastName.Location = New System.Drawing.Point(128, 117)
        Me.txt_LastName.Name = "txt_LastName"
        Me.txt_LastName.Size = New System.Drawing.Size(215, 21)
        Me.txt_LastName.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(352, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.Text = "Όνομα"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_FirstName
        '
        Me.txt_FirstName.Location = New System.Drawing.Point(468, 117)
        Me.txt_FirstName.Name = "txt_FirstName"
        Me.txt_FirstName.Size = New System.Drawing.Size(215, 21)
        Me.txt_FirstName.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 16)
        Me.Label8.Text = "Πατρώνυμο"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_FatherName
        '
        Me.txt_FatherName.Location = New System.Drawing.Point(128, 144)
        Me.txt_FatherName.Name = "txt_FatherName"
        Me.txt_FatherName.Size = New System.Drawing.Size(215, 21)
        Me.txt_FatherName.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(352, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.Text = "Αρ. Κάρτας"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_CardNum
        '
        Me.txt_CardNum.Location = New System.Drawing.Point(468, 144)
        Me.txt_CardNum.Name = "txt_CardNum"
        Me.txt_CardNum.Size = New System.Drawing.Size(215, 21)
        Me.txt_CardNum.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.Text = "Α.Δ.Τ."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AT
        '
        Me.txt_AT.Location = New System.Drawing.Point(128, 171)
        Me.txt_AT.Name = "txt_AT"
        Me.txt_AT.Size = New System.Drawing.Size(215, 21)
        Me.txt_AT.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(352, 174)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.Text = "Α.Φ.Μ."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AFM
        '
        Me.txt_AFM.Location = New System.Drawing.Point(468, 171)
        Me.txt_AFM.Name = "txt_AFM"
        Me.txt_AFM.Size = New System.Drawing.Size(215, 21)
        Me.txt_AFM.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 201)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 16)
        Me.Label12.Text = "Επωνυμία"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Eponymia
        '
        Me.txt_Eponymia.Location = New System.Drawing.Point(128, 198)
        Me.txt_Eponymia.Name = "txt_Eponymia"
        Me.txt_Eponymia.Size = New System.Drawing.Size(215, 21)
        Me.txt_Eponymia.TabIndex = 13
        '
        'chk_IsCompany
        '
        Me.chk_IsCompany.Location = New System.Drawing.Point(468, 198)
        Me.chk_IsCompany.Name = "chk_IsCompany"
        Me.chk_IsCompany.Size = New System.Drawing.Size(215, 21)
        Me.chk_IsCompany.TabIndex = 14
        Me.chk_IsCompany.Text = "Εταιρεία"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(4, 228)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 16)
        Me.Label13.Text = "Τηλέφωνο"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Tel
        '
        Me.txt_Tel.Location = New System.Drawing.Point(128, 225)
        Me.txt_Tel.Name = "txt_Tel"
        Me.txt_Tel.Size = New System.Drawing.Size(215, 21)
        Me.txt_Tel.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(352, 228)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.Text = "Κινητό"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Mobile
        '
        Me.txt_Mobile.Location = New System.Drawing.Point(468, 225)
        Me.txt_Mobile.Name = "txt_Mobile"
        Me.txt_Mobile.Size = New System.Drawing.Size(215, 21)
        Me.txt_Mobile.TabIndex = 16
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(4, 255)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 16)
        Me.Label15.Text = "Fax"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Fax
        '
        Me.txt_Fax.Location = New System.Drawing.Point(128, 252)
        Me.txt_Fax.Name = "txt_Fax"
        Me.txt_Fax.Size = New System.Drawing.Size(215, 21)
        Me.txt_Fax.TabIndex = 17
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(352, 255)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.Text = "Περιοχή"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Area
        '
        Me.txt_Area.Location = New System.Drawing.Point(468, 252)
        Me.txt_Area.Name = "txt_Area"
        Me.txt_Area.Size = New System.Drawing.Size(215, 21)
        Me.txt_Area.TabIndex = 18
        '
        'adr_Address
        '
        Me.adr_Address.Location = New System.Drawing.Point(62, 279)
        Me.adr_Address.Name = "adr_Address"
        Me.adr_Address.Size = New System.Drawing.Size(580, 107)
        Me.adr_Address.TabIndex = 19
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 395)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 16)
        Me.Label17.Text = "Α/Α Δημότη"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Dim_AA
        '
        Me.txt_Dim_AA.Location = New System.Drawing.Point(128, 392)
        Me.txt_Dim_AA.Name = "txt_Dim_AA"
        Me.txt_Dim_AA.Size = New System.Drawing.Size(215, 21)
        Me.txt_Dim_AA.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(352, 395)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.Text = "Μερίδα"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Dim_Merida
        '
        Me.txt_Dim_Merida.Location = New System.Drawing.Point(468, 392)
        Me.txt_Dim_Merida.Name = "txt_Dim_Merida"
        Me.txt_Dim_Merida.Size = New System.Drawing.Size(215, 21)
        Me.txt_Dim_Merida.TabIndex = 21
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(4, 422)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.Text = "Κωδ. Οφειλέτη"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_OikOfeilID
        '
        Me.txt_OikOfeilID.Location = New System.Drawing.Point(128, 419)
        Me.txt_OikOfeilID.Name = "txt_OikOfeilID"
        Me.txt_OikOfeilID.Size = New System.Drawing.Size(215, 21)
        Me.txt_OikOfeilID.TabIndex = 22
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(352, 422)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 16)
        Me.Label20.Text = "Κωδ. Προμηθευτή"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_OikPromithID
        '
        Me.txt_OikPromithID.Location = New System.Drawing.Point(468, 419)
        Me.txt_OikPromithID.Name = "txt_OikPromithID"
        Me.txt_OikPromithID.Size = New System.Drawing.Size(215, 21)
        Me.txt_OikPromithID.TabIndex = 23
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(4, 449)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 16)
        Me.Label21.Text = "Αρ. Κυκλοφορίας"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Oik_PlateNo
        '
        Me.txt_Oik_PlateNo.Location = New System.Drawing.Point(128, 446)
        Me.txt_Oik_PlateNo.Name = "txt_Oik_PlateNo"
        Me.txt_Oik_PlateNo.Size = New System.Drawing.Size(215, 21)
        Me.txt_Oik_PlateNo.TabIndex = 24
        '
        'chk_IsCitizen
        '
        Me.chk_IsCitizen.Location = New System.Drawing.Point(468, 446)
        Me.chk_IsCitizen.Name = "chk_IsCitizen"
        Me.chk_IsCitizen.Size = New System.Drawing.Size(215, 21)
        Me.chk_IsCitizen.TabIndex = 25
        Me.chk_IsCitizen.Text = "Δημότης"
        '
        'chk_bWRequest
        '
        Me.chk_bWRequest.Location = New System.Drawing.Point(128, 473)
        Me.chk_bWRequest.Name = "chk_bWRequest"
        Me.chk_bWRequest.Size = New System.Drawing.Size(215, 21)
        Me.chk_bWRequest.TabIndex = 26
        Me.chk_bWRequest.Text = "Υποβολή Αιτημάτων"
        '
        'chk_bReceiveMail
        '
        Me.chk_bReceiveMail.Location = New System.Drawing.Point(468, 473)
        Me.chk_bReceiveMail.Name = "chk_bReceiveMail"
        Me.chk_bReceiveMail.Size = New System.Drawing.Size(215, 21)
        Me.chk_bReceiveMail.TabIndex = 27
        Me.chk_bReceiveMail.Text = "Λήψη Αλληλογραφίας"
        '
        'chk_bReceiveEMail
        '
        Me.chk_bReceiveEMail.Location = New System.Drawing.Point(128, 500)
        Me.chk_bReceiveEMail.Name = "chk_bReceiveEMail"
        Me.chk_bReceiveEMail.Size = New System.Drawing.Size(215, 21)
        Me.chk_bReceiveEMail.TabIndex = 28
        Me.chk_bReceiveEMail.Text = "Λήψη E-Mail"
        '
        'frm_Edit_PortalMembers
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(690, 530)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txt_ID, Me.Label2, Me.dt_DateIn, Me.Label3, Me.txt_Name, Me.Label4, Me.txt_Pass, Me.Label5, Me.txt_EMail, Me.chk_Enabled, Me.Label6, Me.txt_LastName, Me.Label7, Me.txt_FirstName, Me.Label8, Me.txt_FatherName, Me.Label9, Me.txt_CardNum, Me.Label10, Me.txt_AT, Me.Label11, Me.txt_AFM, Me.Label12, Me.txt_Eponymia, Me.chk_IsCompany, Me.Label13, Me.txt_Tel, Me.Label14, Me.txt_Mobile, Me.Label15, Me.txt_Fax, Me.Label16, Me.txt_Area, Me.adr_Address, Me.Label17, Me.txt_Dim_AA, Me.Label18, Me.txt_Dim_Merida, Me.Label19, Me.txt_OikOfeilID, Me.Label20, Me.txt_OikPromithID, Me.Label21, Me.txt_Oik_PlateNo, Me.chk_IsCitizen, Me.chk_bWRequest, Me.chk_bReceiveMail, Me.chk_bReceiveEMail})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Edit_PortalMembers"
        Me.Text = "Μέλος"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dt_DateIn As CitizenServ.Client.Torlafen_SelectDate
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Pass As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_EMail As System.Windows.Forms.TextBox
    Friend WithEvents chk_Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_LastName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_FirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_FatherName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_CardNum As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_AT As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_AFM As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_Eponymia As System.Windows.Forms.TextBox
    Friend WithEvents chk_IsCompany As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_Tel As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_Mobile As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_Fax As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_Area As System.Windows.Forms.TextBox
    Friend WithEvents adr_Address As CitizenServ.Client.TorlafenSelectAddress_Zip_GoogleMap
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt_Dim_AA As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_Dim_Merida As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txt_OikOfeilID As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_OikPromithID As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_Oik_PlateNo As System.Windows.Forms.TextBox
    Friend WithEvents chk_IsCitizen As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bWRequest As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bReceiveMail As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bReceiveEMail As System.Windows.Forms.CheckBox
End Class
