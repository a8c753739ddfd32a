Imports CitizenServ.Objects
Imports CitizenServ.DAL

''' <summary>
''' Shows one certificate application, stepping through IDs by CurrentIndex; saves through
''' Provide_Data.
''' </summary>
Public Class frm_EditAitisi
    Inherits frm_EditBase

    ''' <summary>
    ''' Keys the toolbar steps through; CurrentIndex points into it and is -1 while a new, unsaved
    ''' application is shown.
    ''' </summary>
    Public IDs() As Integer
    Public CurrentIndex As Integer
    ''' <summary>
    ''' Cleared whenever a record is freshly loaded or blanked, so the form starts with no pending
    ''' edits.
    ''' </summary>
    Public Changed As Boolean = False
    ''' <summary>
    ''' Tells the opener that the table changed and should be reloaded.
    ''' </summary>
    Public ChangesMade As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets the lookup lists of the fixed pickers; cmb_AEidos and cmb_SubFolder get theirs when
    ''' their category or folder changes. Of these, only PortalMembers shows two columns as its
    ''' text.
    ''' </summary>
    Public Sub Preload_Data()
        cmb_ACateg.Init("Aitisi_Categ", False, "", "", "")
        cmb_AParalavi.Init("Aitisi_Paralavi", False, "", "", "")
        cmb_AStatus.Init("WorkStatus", False, "", "", "")
        cmb_WUser.Init("PortalMembers", True, "", "", "")
        cmb_WResp.Init("WResponsible", False, "", "", "")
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
        ' The ID goes in as text with the other filters empty; exactly one row back means the
        ' application exists.
        Dim tmpSrc As Aitisi() = Load_Data.LoadAll_Aitisi_FromDb(CStr(pID), "", "", "", "", "", "", "", -1).ToArray
        If tmpSrc.Length = 1 Then
            InitData(tmpSrc(0))
            Changed = False
            ' A stored application opens read-only; Edit (F2) unlocks it.
            EnableFields(False)
        Else
            Dim tmp As Aitisi = Nothing
            InitData(tmp)
            Changed = False
            EnableFields(True)
        End If
        Me.Cursor = Cursors.Default
        txt_AText.Focus()
    End Sub

    Public Overloads Sub InitData(ByVal o As Aitisi)

        Read_Actions()
        ' A new application starts empty with today as its entry date.
        If o Is Nothing Then
            o = New Aitisi
            o.ADateIn = Now.Date
        End If

        ' Prefixing "" turns a missing value into an empty box.
        txt_ID.Text = "" & o.AitisiID
        txt_AText.Text = "" & o.AText
        txt_AProtok.Text = "" & o.AProtok
        txt_AA_Arxeiou.Text = "" & o.AA_Arxeiou
        txt_AComment.Text = "" & o.AComment
        txt_ACommentInt.Text = "" & o.ACommentInt
        ' SetBound raises BoundIDChanged, so setting the category here points cmb_AEidos at that
        ' category's kinds, and cmb_Folder likewise points cmb_SubFolder at its subfolders. The
        ' stored kind and subfolder are still shown from the record.
        cmb_ACateg.SetBound(o.ACatID, o.ACatDescr)
        cmb_AEidos.SetBound(o.AEidosID, o.AEidosDescr)
        cmb_AParalavi.SetBound(o.AParalaviID, o.AParalaviDescr)
        cmb_AStatus.SetBound(o.AStatusID, o.WStatusName)
        ' Shown as last name then first; Trim drops the joining space when either part is missing,
        ' so no name gives an empty box.
        cmb_WUser.SetBound(o.WUserID, Trim(o.U_LastName & " " & o.U_FirstName))
        cmb_WResp.SetBound(o.WRespID, o.WRespName)
        cmb_WDept.SetBound(o.WDeptID, o.Aitisi_WDeptName)
        cmb_ReceiveSource.SetBound(o.ReceiveSource_ID, o.RS_Descr)
        cmb_Folder.SetBound(o.F_ID, o.F_Descr)
        cmb_SubFolder.SetBound(o.SF_ID, o.SF_Descr)
        dt_ADateIn.BindableValue = o.ADateIn
        dt_ADateReceived.BindableValue = o.ADateReceived
        dt_AStartDate.BindableValue = o.AStartDate
        dt_AProjectEndDate.BindableValue = o.AProjectEndDate
        dt_AActualEndDate.BindableValue = o.AActualEndDate

        ' Navigation and the record counter use IDs and CurrentIndex as they stand; NewRecord
        ' changes CurrentIndex afterwards and refreshes navigation again.
        EnableNavigation()
        ShowRec()

    End Sub

    ''' <summary>
    ''' The kinds offered are those of the chosen category, the subfolders those of the chosen
    ''' folder.
    ''' </summary>
    Private Sub cmb_ACateg_BoundIDChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_ACateg.BoundIDChanged
        ' The category key becomes the lookup parameter: category 7 gives "7" and no category
        ' gives "". Only the kinds list changes, not the kind already chosen.
        cmb_AEidos.Init("Aitisi_Eidos", False, "", "", "" & cmb_ACateg.BoundID)
    End Sub

    Private Sub cmb_Folder_BoundIDChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_Folder.BoundIDChanged
        ' Same rule for subfolders, keyed by the chosen folder.
        cmb_SubFolder.Init("SubFolder", False, "", "", "" & cmb_Folder.BoundID)
    End Sub

#End Region

#Region "Save Data .."

    ''' <summary>
    ''' An empty ID inserts the application and appends it to IDs.
    ''' </summary>
    Public Overrides Function SaveRecord() As Boolean

        Dim o As New Aitisi

        Try
            ' CInt fails on a non-numeric ID and the catch reports it; an empty box leaves
            ' AitisiID unset for an insert.
            If txt_ID.Text <> "" Then o.AitisiID = CInt(txt_ID.Text)
            ' Lookup keys are passed as the Object each picker holds, Nothing where none is
            ' chosen.
            o.AEidosID = cmb_AEidos.BoundID
            o.AParalaviID = cmb_AParalavi.BoundID
            o.AStatusID = cmb_AStatus.BoundID
            o.WUserID = cmb_WUser.BoundID
            o.WRespID = cmb_WResp.BoundID
            o.WDeptID = cmb_WDept.BoundID
            o.ReceiveSource_ID = cmb_ReceiveSource.BoundID
            o.F_ID = cmb_Folder.BoundID
            o.SF_ID = cmb_SubFolder.BoundID
            o.AText = txt_AText.Text
            ' Empty or non-numeric text reads back as Nothing from the object, so it is stored as
            ' NULL; an empty date (DBNull) likewise.
            o.AProtok = txt_AProtok.Text
            o.AA_Arxeiou = txt_AA_Arxeiou.Text
            o.ADateIn = dt_ADateIn.BindableValue
            o.ADateReceived = dt_ADateReceived.BindableValue
            o.AStartDate = dt_AStartDate.BindableValue
            o.AProjectEndDate = dt_AProjectEndDate.BindableValue
            o.AActualEndDate = dt_AActualEndDate.BindableValue
            o.AComment = txt_AComment.Text
            o.ACommentInt = txt_ACommentInt.Text

            If txt_ID.Text = "" Then
                ' The insert returns the new key, which is shown at once so that a second save
                ' updates instead of inserting again.
                Dim n As Integer = Provide_Data.AddSqlAitisi(o)
                txt_ID.Text = n
                o.AitisiID = n
                ' The new key is appended. With IDs {4, 9} and n = 12, ReDim Preserve IDs(2) makes
                ' three slots, IDs(2) = 12 and CurrentIndex = 2. With no list, ReDim IDs(0) makes
                ' a one-slot list.
                If IDs Is Nothing Then
                    ReDim IDs(0)
                Else
                    ReDim Preserve IDs(IDs.Length)
                End If
                IDs(IDs.Length - 1) = n
                CurrentIndex = IDs.Length - 1
                ' Audit entries carry the table name, the saved object, I_R for an insert or U_R
                ' for an update, and the key.
                Globals.AuditLog(o.Table_Name, o, "I_R", n)
            Else
                Provide_Data.UpdateSqlAitisi(o)
                Globals.AuditLog(o.Table_Name, o, "U_R", o.AitisiID)
            End If

            ChangesMade = True
            Return True

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbNewLine & vbNewLine & ex.Message, _
                "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' False leaves the form editable with the typed values, because tagSave reloads only
            ' after a successful save.
            Return False
        End Try

    End Function

#End Region

#Region " Toolbar actions.. "

    Private Sub ToolBar1_ButtonClick(ByVal sTag As API.ButtonTag) Handles Toolbar1.ButtonClick

        ' Each move is followed by ShowRec so the counter shows the new position.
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
                ' Pending edits are dealt with before the form is blanked.
                CheckForChanges()
                NewRecord()
            Case API.ButtonTag.tagSave
                ' After a save the record is reloaded by its key, which also makes it read-only
                ' again.
                If SaveRecord() Then InitData(CInt(txt_ID.Text))
            Case API.ButtonTag.tagClose
                Close()
            Case API.ButtonTag.tagSearch
                ' The form closes and F8 is then sent as a keystroke, which lands on whichever
                ' window is active after the close.
                Me.Close()
                SendKeys.Send("{F8}")
            Case API.ButtonTag.tagHelp
                Call API.ShowHelp("certificates")
        End Select

    End Sub

    Private Sub NewRecord()
        If Toolbar1.bt_New.Enabled Then
            Dim obj As Aitisi = Nothing
            InitData(obj)
            Changed = False
            EnableFields(True)
            ' -1 marks the unsaved record: First and Previous go off, while Next and Last stay on
            ' as long as IDs has entries, and Next then lands on IDs(0).
            CurrentIndex = -1
            EnableNavigation()
            txt_AText.Focus()
        End If
    End Sub

    Private Sub DeleteRecord()

        ' A blank ID means nothing is stored yet, so there is nothing to delete.
        If txt_ID.Text = "" Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If

        ' Yes is the default button of the confirmation; any other answer keeps the record.
        If MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then Exit Sub

        Try
            Provide_Data.DeleteSqlAitisi(txt_ID.Text, "")
            Globals.AuditLog("Aitisi", Nothing, "D_R", txt_ID.Text)
            ChangesMade = True
            ' The form closes right after the delete, leaving IDs as it was.
            Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' All four moves follow one pattern: skip if already there, run CheckForChanges, test the
    ''' position again, then load IDs(CurrentIndex) and refresh navigation.
    ''' </summary>
    Public Sub MoveFirst()
        If CurrentIndex <> 0 Then
            CheckForChanges()
            If CurrentIndex <> 0 Then CurrentIndex = 0
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MoveLast()
        If CurrentIndex <> IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex <> IDs.Length - 1 Then CurrentIndex = IDs.Length - 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MoveNext()
        If CurrentIndex < IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex < IDs.Length - 1 Then CurrentIndex += 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MovePrevious()
        ' For example CurrentIndex 3 becomes 2 and IDs(2) is loaded; at 0 nothing happens.
        If CurrentIndex > 0 Then
            CheckForChanges()
            If CurrentIndex > 0 Then CurrentIndex -= 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    ''' <summary>
    ''' Lookups and dates are locked through their own ReadOnly. For a lookup this disables its
    ''' button, and with it its F4 and Delete keys. Save follows the same flag.
    ''' </summary>
    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
        For Each t As TextBox In New TextBox() {txt_AText, txt_AProtok, txt_AA_Arxeiou, txt_AComment, txt_ACommentInt}
            t.ReadOnly = Not bEnable
        Next
        For Each c As TorlafenSelectTextBox In New TorlafenSelectTextBox() {cmb_ACateg, cmb_AEidos, cmb_AParalavi, cmb_AStatus, cmb_WUser, cmb_WResp, cmb_WDept, cmb_ReceiveSource, cmb_Folder, cmb_SubFolder}
            c.ReadOnly = Not bEnable
        Next
        For Each d As Torlafen_SelectDate In New Torlafen_SelectDate() {dt_ADateIn, dt_ADateReceived, dt_AStartDate, dt_AProjectEndDate, dt_AActualEndDate}
            d.ReadOnly = Not bEnable
        Next
    End Sub

    Private Sub EnableNavigation()
        ' With no IDs at all, every move is off.
        If IDs Is Nothing Then
            Toolbar1.FirstEnabled = False
            Toolbar1.LastEnabled = False
            Toolbar1.NextEnabled = False
            Toolbar1.PreviousEnabled = False
        Else
            ' With five IDs: at 0, First and Previous are off and Next and Last on; at 4 it is the
            ' reverse; in between all four are on.
            Toolbar1.FirstEnabled = CurrentIndex > 0
            Toolbar1.LastEnabled = (CurrentIndex < IDs.Length - 1)
            Toolbar1.NextEnabled = (CurrentIndex < IDs.Length - 1)
            Toolbar1.PreviousEnabled = CurrentIndex > 0
        End If
    End Sub

    Private Sub frm_EditAitisi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F2 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSave)
            ' F10 and F1 are marked handled so the key is not processed further once the action
            ' has run.
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagHelp)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSearch)
        End If
    End Sub

    Private Sub ShowRec()
        If IDs Is Nothing Then
            Toolbar1.TotalRec = 0
        Else
            Toolbar1.TotalRec = IDs.Length
        End If
        ' CurrentRecord is the zero-based index as it stands, -1 for an unsaved record.
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

#End Region

End Class
