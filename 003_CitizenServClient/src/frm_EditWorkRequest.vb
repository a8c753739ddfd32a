Imports CitizenServ.Objects
Imports CitizenServ.DAL
Imports CitizenServ.BLL

''' <summary>
''' Shows one work request, stepping through IDs by CurrentIndex; saves through BR_WorkRequest,
''' and from a saved request opens its files (frm_Pics), its history (frm_Record_History) and
''' sends the notices the default values ask for (frm_Stats_Mail_SMS).
''' </summary>
Public Class frm_EditWorkRequest
    Inherits frm_EditBase

    ''' <summary>
    ''' Ordered IDs the toolbar steps through, set from outside the form; SaveRecord appends each
    ''' newly inserted ID. While it is Nothing, EnableNavigation turns all four arrows off and
    ''' ShowRec reports zero records.
    ''' </summary>
    Public IDs() As Integer
    ''' <summary>
    ''' Zero-based position in IDs of the shown request, or -1 for a new unsaved one (set by
    ''' NewRecord). With IDs = {7, 12, 30} and CurrentIndex 1, request 12 is shown and
    ''' First/Previous and Next/Last are all enabled.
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
    ' Status and responsible as loaded, to tell which notices a save calls for.
    Private OLD_StatusID As Object
    Private OLD_RespID As Object

    ''' <summary>
    ''' Preload_Data is not called here, unlike in frm_EditWorkType's constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each lookup gets its source name, and only cmb_WUser gets True as the second argument.
    ''' cmb_SubFolder is not filled here because its list depends on the chosen folder;
    ''' cmb_Folder_BoundIDChanged fills it.
    ''' </summary>
    Public Sub Preload_Data()
        cmb_WSource.Init("WorkSource", False, "", "", "")
        cmb_WType.Init("WorkType", False, "", "", "")
        cmb_WStatus.Init("WorkStatus", False, "", "", "")
        cmb_WResp.Init("WResponsible", False, "", "", "")
        cmb_WUser.Init("PortalMembers", True, "", "", "")
        cmb_WDept.Init("WDept", False, "", "", "")
        cmb_ReceiveSource.Init("ReceiveSource", False, "", "", "")
        cmb_Folder.Init("Folder", False, "", "", "")
    End Sub

#Region "Load From Master"

    ''' <summary>
    ''' Exactly one match is shown read-only; no match (-1 for a new one) gives a blank, editable
    ''' form.
    ''' </summary>
    Public Overloads Sub InitData(ByVal pID As Integer)
        Me.Cursor = Cursors.WaitCursor
        ' The ID, as text, is the only filter and the other filters are empty. Any count other
        ' than one, such as zero rows for -1, goes to the blank-form branch.
        Dim tmpSrc As WorkRequest() = Load_Data.LoadAll_WorkRequest_FromDb(CStr(pID), "", "", "", "", "", "", "", -1).ToArray
        If tmpSrc.Length = 1 Then
            InitData(tmpSrc(0))
            Changed = False
            EnableFields(False)
        Else
            ' A variable typed as WorkRequest makes the call resolve to the object overload, which
            ' turns Nothing into a fresh record.
            Dim tmp As WorkRequest = Nothing
            InitData(tmp)
            Changed = False
            EnableFields(True)
        End If
        Me.Cursor = Cursors.Default
        txt_WTitle.Focus()
    End Sub

    ''' <summary>
    ''' Copies a record into the controls and remembers its status and responsible. Changed and
    ''' editability are left to the caller, which is why InitData(Integer) and NewRecord set both
    ''' right after calling it.
    ''' </summary>
    Public Overloads Sub InitData(ByVal o As WorkRequest)

        Read_Actions()
        ' A new request starts empty with today as its entry date.
        If o Is Nothing Then
            o = New WorkRequest
            o.WDateIn = Now.Date
        End If

        ' Prefixing "" turns Nothing or DBNull into an empty string. An empty txt_ID is what
        ' SaveRecord, DeleteRecord and the Pics/History buttons read as an unsaved request.
        txt_ID.Text = "" & o.WorkID
        txt_WTitle.Text = "" & o.WTitle
        txt_WText.Text = "" & o.WText
        txt_WProtok.Text = "" & o.WProtok
        txt_AA_Arxeiou.Text = "" & o.AA_Arxeiou
        txt_WArea.Text = "" & o.WArea
        txt_WComment.Text = "" & o.WComment
        txt_WCommentInt.Text = "" & o.WCommentInt
        cmb_WSource.SetBound(o.WSourceID, o.WSourceName)
        cmb_WType.SetBound(o.WTypeID, o.WTypeName)
        cmb_WStatus.SetBound(o.WStatusID, o.WStatusName)
        cmb_WResp.SetBound(o.WRespID, o.WRespName)
        ' Trim drops the joining space when a name part is missing: last name "X" with no first
        ' name shows "X", not "X ".
        cmb_WUser.SetBound(o.WUserID, Trim(o.U_LastName & " " & o.U_FirstName))
        cmb_WDept.SetBound(o.WDeptID, o.WorkRequest_DeptName)
        cmb_ReceiveSource.SetBound(o.ReceiveSource_ID, o.RS_Descr)
        cmb_Folder.SetBound(o.F_ID, o.F_Descr)
        ' Bound after cmb_Folder, whose BoundIDChanged handler re-inits cmb_SubFolder with the
        ' folder's ID.
        cmb_SubFolder.SetBound(o.SF_ID, o.SF_Descr)
        dt_WDateIn.BindableValue = o.WDateIn
        dt_WDateReceived.BindableValue = o.WDateReceived
        dt_WStartDate.BindableValue = o.WStartDate
        dt_WProjectEndDate.BindableValue = o.WProjectEndDate
        dt_WActualEndDate.BindableValue = o.WActualEndDate
        adr_Address.AddrRoad = "" & o.WAddress
        adr_Address.AddrNo = "" & o.WAddr_No
        adr_Address.AddrZip = "" & o.WAddr_TK
        adr_Address.AddrCity = "" & o.WAddr_City
        adr_Address.AddrNomos = "" & o.WAddr_Nomos
        adr_Address.AddrCountry = "" & o.WAddr_Country
        ' The coordinates go to the control as text, so a missing latitude or longitude arrives as
        ' "".
        adr_Address.Set_Point("" & o.WLatitude, "" & o.WLongtitude)
        ' These hold the loaded values, or Nothing for a new request. After a save, tagSave
        ' reloads through InitData, so they then hold the stored values for the next comparison.
        OLD_StatusID = o.WStatusID
        OLD_RespID = o.WRespID
        ' Files and history belong to a stored request.
        ubt_Pics.Enabled = txt_ID.Text <> ""
        ubt_History.Enabled = txt_ID.Text <> ""

        ' Both read IDs and CurrentIndex, so the toolbar reflects whatever index was set before
        ' this load.
        EnableNavigation()
        ShowRec()

    End Sub

    ''' <summary>
    ''' The subfolders offered are those of the chosen folder.
    ''' </summary>
    Private Sub cmb_Folder_BoundIDChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_Folder.BoundIDChanged
        ' The folder ID is passed as text in the last argument; when no folder is chosen it is "".
        cmb_SubFolder.Init("SubFolder", False, "", "", "" & cmb_Folder.BoundID)
    End Sub

#End Region

#Region "Save Data .."

    ''' <summary>
    ''' An empty ID inserts the request and appends it to IDs; BR_WorkRequest's refusal is shown
    ''' with its messages.
    ''' </summary>
    Public Overrides Function SaveRecord() As Boolean

        ' The object is built fresh from the controls on every save. WorkID stays unset for a new
        ' request, and that is how an insert is told apart from an update.
        Dim o As New WorkRequest

        Try
            If txt_ID.Text <> "" Then o.WorkID = CInt(txt_ID.Text)
            o.WSourceID = cmb_WSource.BoundID
            o.WTypeID = cmb_WType.BoundID
            o.WStatusID = cmb_WStatus.BoundID
            o.WRespID = cmb_WResp.BoundID
            o.WUserID = cmb_WUser.BoundID
            o.WDeptID = cmb_WDept.BoundID
            o.ReceiveSource_ID = cmb_ReceiveSource.BoundID
            o.F_ID = cmb_Folder.BoundID
            o.SF_ID = cmb_SubFolder.BoundID
            o.WTitle = txt_WTitle.Text
            o.WText = txt_WText.Text
            ' Empty or non-numeric text reads back as Nothing from the object, so it is stored as
            ' NULL; an empty date (DBNull) likewise.
            o.WProtok = txt_WProtok.Text
            o.AA_Arxeiou = txt_AA_Arxeiou.Text
            o.WDateIn = dt_WDateIn.BindableValue
            o.WDateReceived = dt_WDateReceived.BindableValue
            o.WStartDate = dt_WStartDate.BindableValue
            o.WProjectEndDate = dt_WProjectEndDate.BindableValue
            o.WActualEndDate = dt_WActualEndDate.BindableValue
            o.WArea = txt_WArea.Text
            o.WComment = txt_WComment.Text
            o.WCommentInt = txt_WCommentInt.Text
            o.WAddress = adr_Address.AddrRoad
            o.WAddr_No = adr_Address.AddrNo
            o.WAddr_TK = adr_Address.AddrZip
            o.WAddr_City = adr_Address.AddrCity
            o.WAddr_Nomos = adr_Address.AddrNomos
            o.WAddr_Country = adr_Address.AddrCountry
            o.WLatitude = adr_Address.f_Lat
            o.WLongtitude = adr_Address.f_Lng

            ' An exception from Save_Data or any step below skips the rest and lands in the Catch.
            ' IDs, the audit log and the notices are therefore touched only after a successful
            ' save. The returned number is used only as the new ID on insert.
            Dim n As Integer = BR_WorkRequest.Save_Data(o)

            ' Insert path. Example: IDs of length 3 is redimensioned to upper bound 3, which gives
            ' four slots; the new ID goes to index 3 and CurrentIndex becomes 3. With IDs Nothing,
            ' ReDim IDs(0) gives a single slot at index 0.
            If txt_ID.Text = "" Then
                ' n is converted to text here, so the tagSave reload can CInt it back.
                txt_ID.Text = n
                o.WorkID = n
                If IDs Is Nothing Then
                    ReDim IDs(0)
                Else
                    ReDim Preserve IDs(IDs.Length)
                End If
                IDs(IDs.Length - 1) = n
                CurrentIndex = IDs.Length - 1
                ' "I_R" logs an insert under the new ID; "U_R" below logs an update under the
                ' existing one.
                Globals.AuditLog(o.Table_Name, o, "I_R", n)
            Else
                Globals.AuditLog(o.Table_Name, o, "U_R", o.WorkID)
            End If

            ' Set before the notices, so the opener reloads its table even when no notice is asked
            ' for.
            ChangesMade = True
            Send_Notices(o)
            Return True

        Catch ex As Exception
            ' Returning False makes tagSave skip the reload, so the entered values stay on the
            ' form for another try.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbNewLine & vbNewLine & ex.Message, _
                "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' A status turned to 2 (received), 4 (closed) or 5 (declined), the numbers frm_Print_GMap
    ''' colours, and a newly set responsible call for the notices of frm_Stats_Mail_SMS.
    ''' </summary>
    Private Sub Send_Notices(ByVal o As WorkRequest)
        ' The comparison is done as text, so Nothing, DBNull and "" all count as equal. Example:
        ' loaded status 1 and saved status 2 gives "1" <> "2" and then Case "2". Saving again with
        ' the status still 2 sends nothing. Statuses other than 2, 4 and 5 match no case.
        If "" & o.WStatusID <> "" & OLD_StatusID Then
            Select Case "" & o.WStatusID
                ' Each case names the default values that decide whether Show_Notice opens: three
                ' for the received notice, two for the closed notice and one for the declined
                ' notice.
                Case "2" : Show_Notice("Get", o.WorkID, "Get_MailUser", "Get_SMSUser", "Get_MailResp")
                Case "4" : Show_Notice("Compl", o.WorkID, "Compl_MailUser", "Compl_SMSUser")
                Case "5" : Show_Notice("Decline", o.WorkID, "Decline_MailUser")
            End Select
        End If
        ' A notice needs a responsible that is set and differs from the loaded one. Clearing the
        ' responsible sends nothing. A new request with a responsible counts as a change, because
        ' OLD_RespID is Nothing.
        If "" & o.WRespID <> "" And "" & o.WRespID <> "" & OLD_RespID Then
            Show_Notice("ChangeResp", o.WorkID, "Mail_ChangeResp")
        End If
    End Sub

    ''' <summary>
    ''' Opens the notice only when one of its default values is set; the request is read back for
    ''' the user's and the responsible's e-mail.
    ''' </summary>
    Private Sub Show_Notice(ByVal pTipos As String, ByVal pID As Integer, ByVal ParamArray DefNames() As String)
        ' Becomes True as soon as any named default has exactly one row whose value reads as a
        ' non-zero number. Val turns "1" into 1, and turns "0", "" or text starting with a
        ' non-digit into 0.
        Dim Asked As Boolean = False
        For Each s As String In DefNames
            Dim col As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", App_ID, s, "", -1)
            If col.Count = 1 AndAlso Val("" & col(0).DefValue) <> 0 Then Asked = True
        Next
        ' When nothing is asked for, the request is not read back and no dialog is shown.
        If Not Asked Then Exit Sub
        ' Read from the database rather than the form, so the status and responsible names and the
        ' e-mails are those stored by the save just made.
        Dim w As WorkRequest = Load_Data.Load_WorkRequest_FromDb(pID)
        ' Example: request 15 gives a first line ending in "Α15", then the title, status name and
        ' responsible name lines, a blank line and the public comment WComment. The internal
        ' comment is never included.
        Dim Body As String = "Α/Α Αιτήματος : Α" & w.WorkID & vbCrLf & _
                             "Θέμα : " & w.WTitle & vbCrLf & _
                             "Κατάσταση : " & w.WStatusName & vbCrLf & _
                             "Υπεύθυνος : " & w.WRespName & vbCrLf & vbCrLf & w.WComment
        Dim frm As New frm_Stats_Mail_SMS
        ' The fourth argument is empty here; frm_Edit_PortalMembers passes the mobile number in
        ' that place.
        frm.Init_Data(pTipos, Body, "" & w.U_EMail, "", "" & w.WRespEmail)
        ' The dialog is modal, so SaveRecord waits for it, and several notices open one after
        ' another.
        frm.ShowDialog(Me)
    End Sub

#End Region

#Region " Toolbar actions.. "

    ''' <summary>
    ''' The keyboard handler also calls this, so F-keys and toolbar buttons share one path.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sTag As API.ButtonTag) Handles Toolbar1.ButtonClick

        Select Case sTag
            Case API.ButtonTag.tagNext
                ' ShowRec follows each move so the record counter matches the new CurrentIndex.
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
                ' Checks the toolbar's own Edit button, so F2 does nothing while that button is
                ' disabled.
                If Toolbar1.bt_Edit.Enabled Then EnableFields(True)
            Case API.ButtonTag.tagNew
                ' Pending edits are handled before NewRecord clears the controls.
                CheckForChanges()
                NewRecord()
            Case API.ButtonTag.tagSave
                ' The reload by ID puts the form back to read-only and refreshes OLD_StatusID and
                ' OLD_RespID from the stored record.
                If SaveRecord() Then InitData(CInt(txt_ID.Text))
            Case API.ButtonTag.tagClose
                Close()
            Case API.ButtonTag.tagSearch
                ' The form closes first, and an F8 keystroke is then queued for whichever window
                ' takes focus.
                Me.Close()
                SendKeys.Send("{F8}")
            Case API.ButtonTag.tagHelp
                Call API.ShowHelp("workrequests")
        End Select

    End Sub

    ''' <summary>
    ''' Does nothing while the New button is disabled, so F3 respects it too. CurrentIndex -1 turns
    ''' First/Previous off, while Next/Last stay on when IDs has entries.
    ''' </summary>
    Private Sub NewRecord()
        If Toolbar1.bt_New.Enabled Then
            Dim obj As WorkRequest = Nothing
            InitData(obj)
            Changed = False
            EnableFields(True)
            CurrentIndex = -1
            EnableNavigation()
            txt_WTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the request with its stored files.
    ''' </summary>
    Private Sub DeleteRecord()

        If txt_ID.Text = "" Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If

        ' Button1 makes Yes the default answer.
        If MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then Exit Sub

        Try
            ' The request row is deleted first, then its stored files under the "WorkRequest" key,
            ' then the audit entry is written. An exception at any step stops the later ones and
            ' leaves the form open with the message.
            Provide_Data.DeleteSqlWorkRequest(txt_ID.Text, "")
            Globals.DeleteSqlTorlafen_Pic(txt_ID.Text, "WorkRequest")
            Globals.AuditLog("WorkRequest", Nothing, "D_R", txt_ID.Text)
            ChangesMade = True
            ' The form closes instead of moving on, and IDs still holds the deleted ID.
            Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' From a new record (CurrentIndex -1) the test passes and IDs(0) is loaded. The index is
    ''' tested again after CheckForChanges.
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
    ''' Reads IDs.Length, so IDs must be set. Example: with four IDs and CurrentIndex 1, IDs(3) is
    ''' loaded; already at 3, nothing happens.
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
    ''' Save is enabled exactly when the fields are. txt_ID is in none of the lists, so it is never
    ''' made editable here.
    ''' </summary>
    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
        For Each t As TextBox In New TextBox() {txt_WTitle, txt_WText, txt_WProtok, txt_AA_Arxeiou, txt_WArea, txt_WComment, txt_WCommentInt}
            t.ReadOnly = Not bEnable
        Next
        For Each c As TorlafenSelectTextBox In New TorlafenSelectTextBox() {cmb_WSource, cmb_WType, cmb_WStatus, cmb_WResp, cmb_WUser, cmb_WDept, cmb_ReceiveSource, cmb_Folder, cmb_SubFolder}
            c.ReadOnly = Not bEnable
        Next
        For Each d As Torlafen_SelectDate In New Torlafen_SelectDate() {dt_WDateIn, dt_WDateReceived, dt_WStartDate, dt_WProjectEndDate, dt_WActualEndDate}
            d.ReadOnly = Not bEnable
        Next
        adr_Address.ReadOnly = Not bEnable
    End Sub

    ''' <summary>
    ''' Example with three IDs: index 0 turns First/Previous off and Next/Last on, index 2 does the
    ''' reverse, and index -1 behaves like index 0.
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
    Private Sub frm_EditWorkRequest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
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
    ''' The counter gets the zero-based index, which is -1 for a new request.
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

    ''' <summary>
    ''' This button is enabled only when txt_ID is non-empty, so CInt gets the stored ID.
    ''' "WorkRequest" is the same key DeleteRecord uses to remove the files.
    ''' </summary>
    Private Sub ubt_Pics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Pics.Click
        Dim frm As New frm_Pics
        frm.Image_To_Base_And_Re.Init(CInt(txt_ID.Text), "WorkRequest", txt_WTitle.Text, True)
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Keyed by the ID text and "WorkRequest", the table name DeleteRecord passes to the audit log.
    ''' </summary>
    Private Sub ubt_History_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_History.Click
        Dim frm As New frm_Record_History
        frm.Init_Data(txt_ID.Text, "WorkRequest")
        frm.ShowDialog(Me)
    End Sub

End Class
