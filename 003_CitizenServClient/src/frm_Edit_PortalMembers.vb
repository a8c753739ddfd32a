Imports CitizenServ.Objects
Imports CitizenServ.DAL
Imports CitizenServ.BLL

''' <summary>
''' Shows one portal member, stepping through IDs by CurrentIndex; saves through BR_PortalMembers
''' (its messages shown when it refuses) and sends a new member who receives e-mail the
''' registration notice of frm_Stats_Mail_SMS.
''' </summary>
Public Class frm_Edit_PortalMembers
    Inherits frm_EditBase

    ''' <summary>
    ''' Ordered IDs the toolbar steps through; SaveRecord appends each inserted ID. While it is
    ''' Nothing, all arrows are off and the counter shows zero.
    ''' </summary>
    Public IDs() As Integer
    ''' <summary>
    ''' Zero-based position in IDs, or -1 for a new unsaved member (set by NewRecord).
    ''' </summary>
    Public CurrentIndex As Integer
    ''' <summary>
    ''' Reset to False after every load and on a new record; no other code in this class sets it.
    ''' </summary>
    Public Changed As Boolean = False
    ''' <summary>
    ''' Tells the opener that the table changed and should be reloaded.
    ''' </summary>
    Public ChangesMade As Boolean = False

    ''' <summary>
    ''' The form has no lookups, so there is no Preload_Data step.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' A member's address has no map point to keep.
        adr_Address.ubt_ViewInMap.Visible = False
    End Sub

#Region "Load From Master"

    ''' <summary>
    ''' Exactly one match is shown read-only; no match (-1 for a new one) gives a blank, editable
    ''' form.
    ''' </summary>
    Public Overloads Sub InitData(ByVal pID As Integer)
        Me.Cursor = Cursors.WaitCursor
        ' The ID, as text, is the only filter, with nine empty ones. Any count other than one,
        ' such as zero rows for -1, gives the blank form.
        Dim tmpSrc As PortalMembers() = Load_Data.LoadAll_PortalMembers_FromDb(CStr(pID), "", "", "", "", "", "", "", "", -1).ToArray
        If tmpSrc.Length = 1 Then
            InitData(tmpSrc(0))
            Changed = False
            EnableFields(False)
        Else
            ' A variable typed as PortalMembers makes the call resolve to the object overload.
            Dim tmp As PortalMembers = Nothing
            InitData(tmp)
            Changed = False
            EnableFields(True)
        End If
        Me.Cursor = Cursors.Default
        txt_Name.Focus()
    End Sub

    ''' <summary>
    ''' Copies a member into the controls; Changed and editability are left to the caller.
    ''' </summary>
    Public Overloads Sub InitData(ByVal o As PortalMembers)

        Read_Actions()
        ' A new member starts empty, enabled, with today as the registration date.
        If o Is Nothing Then
            o = New PortalMembers
            o.U_DateIn = Now.Date
            o.Enabled = True
        End If

        ' An empty txt_ID is what SaveRecord and DeleteRecord read as an unsaved member.
        txt_ID.Text = "" & o.EDUserID
        txt_Name.Text = "" & o.U_Name
        txt_Pass.Text = "" & o.U_Pass
        txt_EMail.Text = "" & o.U_EMail
        txt_FirstName.Text = "" & o.U_FirstName
        txt_LastName.Text = "" & o.U_LastName
        txt_FatherName.Text = "" & o.U_FatherName
        txt_CardNum.Text = "" & o.U_CardNum
        txt_Eponymia.Text = "" & o.U_Eponymia
        txt_AFM.Text = "" & o.AFM
        txt_OikOfeilID.Text = "" & o.OikOfeilID
        txt_OikPromithID.Text = "" & o.OikPromithID
        txt_Oik_PlateNo.Text = "" & o.Oik_PlateNo
        txt_Dim_AA.Text = "" & o.Dim_AA
        txt_Dim_Merida.Text = "" & o.Dim_Merida
        txt_Tel.Text = "" & o.WU_Tel
        txt_Mobile.Text = "" & o.WU_Mobile
        txt_Fax.Text = "" & o.WU_Fax
        txt_AT.Text = "" & o.WU_AT
        txt_Area.Text = "" & o.AU_Area
        dt_DateIn.BindableValue = o.U_DateIn
        ' Comparing with True leaves a box unchecked when its flag is unset.
        chk_bReceiveMail.Checked = o.U_bReceiveMail = True
        chk_bReceiveEMail.Checked = o.U_bReceiveEMail = True
        chk_bWRequest.Checked = o.U_bWRequest = True
        chk_IsCitizen.Checked = o.U_IsCitizen = True
        chk_IsCompany.Checked = o.U_IsCompany = True
        chk_Enabled.Checked = o.Enabled = True
        adr_Address.AddrRoad = "" & o.AU_Address
        adr_Address.AddrNo = "" & o.AU_Addr_No
        adr_Address.AddrZip = "" & o.AU_TK
        adr_Address.AddrCity = "" & o.AU_City
        adr_Address.AddrNomos = "" & o.AU_Nomos
        adr_Address.AddrCountry = "" & o.AU_Country

        ' Navigation and the counter follow the CurrentIndex set before this load.
        EnableNavigation()
        ShowRec()

    End Sub

#End Region

#Region "Save Data .."

    ''' <summary>
    ''' An empty ID inserts the member and appends it to IDs.
    ''' </summary>
    Public Overrides Function SaveRecord() As Boolean

        ' Built fresh from the controls on every save. EDUserID stays unset for a new member,
        ' which makes the save an insert.
        Dim o As New PortalMembers

        Try
            If txt_ID.Text <> "" Then o.EDUserID = CInt(txt_ID.Text)
            o.U_Name = txt_Name.Text
            o.U_Pass = txt_Pass.Text
            o.U_EMail = txt_EMail.Text
            o.U_FirstName = txt_FirstName.Text
            o.U_LastName = txt_LastName.Text
            o.U_FatherName = txt_FatherName.Text
            o.U_CardNum = txt_CardNum.Text
            o.U_Eponymia = txt_Eponymia.Text
            o.AFM = txt_AFM.Text
            o.OikOfeilID = txt_OikOfeilID.Text
            o.OikPromithID = txt_OikPromithID.Text
            o.Oik_PlateNo = txt_Oik_PlateNo.Text
            o.Dim_AA = txt_Dim_AA.Text
            o.Dim_Merida = txt_Dim_Merida.Text
            o.WU_Tel = txt_Tel.Text
            o.WU_Mobile = txt_Mobile.Text
            o.WU_Fax = txt_Fax.Text
            o.WU_AT = txt_AT.Text
            o.AU_Area = txt_Area.Text
            ' An empty date (DBNull) reads back as Nothing from the object and is stored as NULL.
            o.U_DateIn = dt_DateIn.BindableValue
            ' Each box's state is stored directly as a Boolean.
            o.U_bReceiveMail = chk_bReceiveMail.Checked
            o.U_bReceiveEMail = chk_bReceiveEMail.Checked
            o.U_bWRequest = chk_bWRequest.Checked
            o.U_IsCitizen = chk_IsCitizen.Checked
            o.U_IsCompany = chk_IsCompany.Checked
            o.Enabled = chk_Enabled.Checked
            o.AU_Address = adr_Address.AddrRoad
            o.AU_Addr_No = adr_Address.AddrNo
            o.AU_TK = adr_Address.AddrZip
            o.AU_City = adr_Address.AddrCity
            o.AU_Nomos = adr_Address.AddrNomos
            o.AU_Country = adr_Address.AddrCountry

            ' An exception from Save_Data or any later step goes to the Catch, so IDs, the audit
            ' log and the notice are touched only after a successful save.
            Dim n As Integer = BR_PortalMembers.Save_Data(o)

            ' Insert path. Example: IDs {5, 6} becomes {5, 6, n} with CurrentIndex 2; with IDs
            ' Nothing it becomes {n} with index 0.
            If txt_ID.Text = "" Then
                txt_ID.Text = n
                o.EDUserID = n
                If IDs Is Nothing Then
                    ReDim IDs(0)
                Else
                    ReDim Preserve IDs(IDs.Length)
                End If
                IDs(IDs.Length - 1) = n
                CurrentIndex = IDs.Length - 1
                ' "I_R" logs the insert under the new ID; "U_R" below logs an update.
                Globals.AuditLog(o.Table_Name, o, "I_R", n)
                ' Sent only on insert, and only when the e-mail flag is set and an e-mail is
                ' entered; And evaluates both sides. Adding an e-mail to an existing member later
                ' sends nothing.
                If o.U_bReceiveEMail And o.U_EMail <> "" Then
                    Dim frm As New frm_Stats_Mail_SMS
                    ' The body carries the user name and password lines. The e-mail and mobile go
                    ' in the third and fourth places, and the fifth is empty; the request form
                    ' puts the responsible's e-mail there.
                    frm.Init_Data("RegisterMember", "Όνομα Χρήστη : " & o.U_Name & vbCrLf & "Κωδικός Χρήστη : " & o.U_Pass, o.U_EMail, o.WU_Mobile, "")
                    ' The dialog is modal, so SaveRecord returns only after it closes.
                    frm.ShowDialog(Me)
                End If
            Else
                Globals.AuditLog(o.Table_Name, o, "U_R", o.EDUserID)
            End If

            ' Set on both paths, so the opener reloads after any successful save.
            ChangesMade = True
            Return True

        Catch ex As Exception
            ' Returning False makes tagSave skip the reload, so the entered values stay on the
            ' form.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbNewLine & vbNewLine & ex.Message, _
                "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

#End Region

#Region " Toolbar actions.. "

    ''' <summary>
    ''' The keyboard handler also calls this, so F-keys and toolbar buttons share one path.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sTag As API.ButtonTag) Handles Toolbar1.ButtonClick

        Select Case sTag
            Case API.ButtonTag.tagNext
                MoveNext()
                ShowRec()
            Case API.ButtonTag.tagPrevious
                MovePrevious()
                ShowRec()
            Case API.ButtonTag.tagFirst
                MoveFirst()
                ShowRec()
            Case API.ButtonTag.tagLast
                MoveLast()
                ShowRec()
            Case API.ButtonTag.tagDelete
                DeleteRecord()
            Case API.ButtonTag.tagEdit
                If Toolbar1.bt_Edit.Enabled Then EnableFields(True)
            Case API.ButtonTag.tagNew
                CheckForChanges()
                NewRecord()
            Case API.ButtonTag.tagSave
                ' The reload by ID puts the form back to read-only with the stored values.
                If SaveRecord() Then InitData(CInt(txt_ID.Text))
            Case API.ButtonTag.tagClose
                Close()
            Case API.ButtonTag.tagSearch
                ' The form closes first, and an F8 keystroke is then queued for whichever window
                ' takes focus.
                Me.Close()
                SendKeys.Send("{F8}")
            Case API.ButtonTag.tagHelp
                Call API.ShowHelp("portalmembers")
        End Select

    End Sub

    ''' <summary>
    ''' Ignored while the New button is disabled. Index -1 turns First/Previous off, while Next/Last
    ''' stay on when IDs has entries.
    ''' </summary>
    Private Sub NewRecord()
        If Toolbar1.bt_New.Enabled Then
            Dim obj As PortalMembers = Nothing
            InitData(obj)
            Changed = False
            EnableFields(True)
            CurrentIndex = -1
            EnableNavigation()
            txt_Name.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A member with certificates or requests is refused by BR_PortalMembers.Check_Constraint.
    ''' </summary>
    Private Sub DeleteRecord()

        If txt_ID.Text = "" Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If

        If MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then Exit Sub

        Try
            ' Runs before the delete call, so an exception from it goes straight to the Catch:
            ' nothing is deleted, and the form stays open with the message.
            BR_PortalMembers.Check_Constraint(txt_ID.Text)
            Provide_Data.DeleteSqlPortalMembers(txt_ID.Text)
            ' The audit entry is written only after the delete succeeded.
            Globals.AuditLog("PortalMembers", Nothing, "D_R", txt_ID.Text)
            ChangesMade = True
            ' The form closes instead of moving on, and IDs still holds the deleted ID.
            Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' From a new record (-1) the test passes and IDs(0) is loaded. The index is tested again after
    ''' CheckForChanges.
    ''' </summary>
    Public Sub MoveFirst()
        If CurrentIndex <> 0 Then
            CheckForChanges()
            If CurrentIndex <> 0 Then CurrentIndex = 0
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    ''' <summary>
    ''' Reads IDs.Length, so IDs must be set. Example: with three IDs and CurrentIndex 0, IDs(2) is
    ''' loaded.
    ''' </summary>
    Public Sub MoveLast()
        If CurrentIndex <> IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex <> IDs.Length - 1 Then CurrentIndex = IDs.Length - 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    ''' <summary>
    ''' From a new record (-1), Next loads IDs(0); at the last index nothing happens.
    ''' </summary>
    Public Sub MoveNext()
        If CurrentIndex < IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex < IDs.Length - 1 Then CurrentIndex += 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    ''' <summary>
    ''' From a new record (-1) or from index 0, nothing happens.
    ''' </summary>
    Public Sub MovePrevious()
        If CurrentIndex > 0 Then
            CheckForChanges()
            If CurrentIndex > 0 Then CurrentIndex -= 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    ''' <summary>
    ''' CheckBox has no ReadOnly property, so the flags are switched through Enabled, which also
    ''' greys them out. The ID box is in none of the lists.
    ''' </summary>
    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
        For Each t As TextBox In New TextBox() {txt_Name, txt_Pass, txt_EMail, txt_FirstName, txt_LastName, txt_FatherName, txt_CardNum, txt_Eponymia, txt_AFM, txt_OikOfeilID, txt_OikPromithID, txt_Oik_PlateNo, txt_Dim_AA, txt_Dim_Merida, txt_Tel, txt_Mobile, txt_Fax, txt_AT, txt_Area}
            t.ReadOnly = Not bEnable
        Next
        For Each c As CheckBox In New CheckBox() {chk_bReceiveMail, chk_bReceiveEMail, chk_bWRequest, chk_IsCitizen, chk_IsCompany, chk_Enabled}
            c.Enabled = bEnable
        Next
        dt_DateIn.ReadOnly = Not bEnable
        adr_Address.ReadOnly = Not bEnable
    End Sub

    ''' <summary>
    ''' Example with three IDs: index 0 turns First/Previous off and Next/Last on, index 2 does the
    ''' reverse, and index -1 behaves like 0.
    ''' </summary>
    Private Sub EnableNavigation()
        If IDs Is Nothing Then
            Toolbar1.FirstEnabled = False
            Toolbar1.LastEnabled = False
            Toolbar1.NextEnabled = False
            Toolbar1.PreviousEnabled = False
        Else
            Toolbar1.FirstEnabled = CurrentIndex > 0
            Toolbar1.LastEnabled = (CurrentIndex < IDs.Length - 1)
            Toolbar1.NextEnabled = (CurrentIndex < IDs.Length - 1)
            Toolbar1.PreviousEnabled = CurrentIndex > 0
        End If
    End Sub

    ''' <summary>
    ''' Only F10 and F1 mark the key as handled; the other keys go to the toolbar handler or close
    ''' the form.
    ''' </summary>
    Private Sub frm_Edit_PortalMembers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F2 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSave)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagHelp)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSearch)
        End If
    End Sub

    ''' <summary>
    ''' The counter gets the zero-based index, which is -1 for a new member.
    ''' </summary>
    Private Sub ShowRec()
        If IDs Is Nothing Then
            Toolbar1.TotalRec = 0
        Else
            Toolbar1.TotalRec = IDs.Length
        End If
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

#End Region

End Class
