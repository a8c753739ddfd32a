Imports CitizenServ.Objects
Imports CitizenServ.DAL
Imports CitizenServ.BLL

''' <summary>
''' Shows one department with its description, telephone and responsible person (lookup). Steps
''' through IDs by CurrentIndex; saving (BR_WDept) or deleting sets ChangesMade.
''' </summary>
Public Class frm_EditWDept
    Inherits frm_EditBase

    ''' <summary>
    ''' IDs of the departments to step through; SaveRecord appends a new one.
    ''' </summary>
    Public IDs() As Integer
    Public CurrentIndex As Integer
    Public Changed As Boolean = False
    ''' <summary>
    ''' True once any save or delete has succeeded; it is not cleared here.
    ''' </summary>
    Public ChangesMade As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' The lookup is set up in the constructor, before any InitData, so it is ready to take
        ' BoundText and BoundID for the first record.
        cmb_WResp.Init("WResponsible", False, "", "", "")
    End Sub

    ''' <summary>
    ''' A stored record is shown read-only; no match (as for -1) gives a blank, editable form.
    ''' </summary>
    Public Overloads Sub InitData(ByVal pID As Integer)
        Cursor = Cursors.WaitCursor
        Dim o As WDept = Load_Data.Load_WDept_FromDb(pID)
        ' The loader's result is dereferenced here, and a missing WDeptID stands for no match.
        If o.WDeptID Is Nothing Then o = Nothing
        InitData(o)
        Changed = False
        ' Found departments open read-only; the blank form opens editable.
        EnableFields(o Is Nothing)
        Cursor = Cursors.Default
        txt_WDeptName.Focus()
    End Sub

    Public Overloads Sub InitData(ByVal o As WDept)
        Read_Actions()
        If o Is Nothing Then o = New WDept
        ' An empty ID text marks an unsaved department for SaveRecord and DeleteRecord.
        txt_ID.Text = "" & o.WDeptID
        txt_WDeptName.Text = "" & o.WDeptName
        txt_WDeptDescr.Text = "" & o.WDeptDescr
        txt_WDeptTel.Text = "" & o.WDeptTel
        ' The name is only displayed; SaveRecord reads back only BoundID.
        cmb_WResp.BoundText = "" & o.WRespName
        cmb_WResp.BoundID = o.WRespID
        EnableNavigation()
        ShowRec()
    End Sub

    ''' <summary>
    ''' An empty ID inserts (the new ID is appended to IDs and made current), otherwise updates.
    ''' </summary>
    Public Overrides Function SaveRecord() As Boolean
        Dim o As New WDept
        o.WDeptID = txt_ID.Text
        o.WDeptName = txt_WDeptName.Text
        o.WDeptDescr = txt_WDeptDescr.Text
        o.WDeptTel = txt_WDeptTel.Text
        ' Only the lookup's ID is saved, not its displayed name.
        o.WRespID = cmb_WResp.BoundID
        Try
            ' Save_Data's return is needed only for a new department, whose ID it supplies.
            Dim n As Integer = BR_WDept.Save_Data(o)
            If txt_ID.Text = "" Then
                txt_ID.Text = n
                ' Grows IDs by one so that IDs(IDs.Length - 1) can take the new ID; with IDs {4,
                ' 6}, n lands at index 2.
                If IDs Is Nothing Then ReDim IDs(0) Else ReDim Preserve IDs(IDs.Length)
                IDs(IDs.Length - 1) = n
                CurrentIndex = IDs.Length - 1
            End If
            ChangesMade = True
            Return True
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbNewLine & vbNewLine & ex.Message, _
                "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sTag As API.ButtonTag) Handles Toolbar1.ButtonClick
        Select Case sTag
            Case API.ButtonTag.tagFirst : MoveTo(0)
            Case API.ButtonTag.tagPrevious : MoveTo(CurrentIndex - 1)
            Case API.ButtonTag.tagNext : MoveTo(CurrentIndex + 1)
            Case API.ButtonTag.tagLast : MoveTo(IDs.Length - 1)
            Case API.ButtonTag.tagDelete : DeleteRecord()
            Case API.ButtonTag.tagEdit
                If Toolbar1.bt_Edit.Enabled Then EnableFields(True)
            Case API.ButtonTag.tagNew
                CheckForChanges()
                NewRecord()
            Case API.ButtonTag.tagSave
                ' CInt of the ID text reloads the saved department, which then shows read-only.
                If SaveRecord() Then InitData(CInt(txt_ID.Text))
            Case API.ButtonTag.tagClose : Close()
            Case API.ButtonTag.tagSearch
                Close()
                SendKeys.Send("{F8}")
            Case API.ButtonTag.tagHelp : API.ShowHelp("Gen_Form")
        End Select
    End Sub

    Private Sub NewRecord()
        If Toolbar1.bt_New.Enabled Then
            Dim o As WDept = Nothing
            InitData(o)
            Changed = False
            EnableFields(True)
            ' -1 keeps navigation consistent for the unsaved department: Next leads to IDs(0).
            CurrentIndex = -1
            EnableNavigation()
            ShowRec()
            txt_WDeptName.Focus()
        End If
    End Sub

    Private Sub DeleteRecord()
        ' A department with no ID has not been stored, so there is nothing to delete.
        If txt_ID.Text = "" Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If
        If MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Try
            ' On success ChangesMade is set and the form closes, so the deleted ID is not
            ' navigated to.
            Provide_Data.DeleteSqlWDept(txt_ID.Text)
            ChangesMade = True
            Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' First, Previous, Next and Last: asks to save pending changes, then shows IDs(i).
    ''' </summary>
    Private Sub MoveTo(ByVal i As Integer)
        ' Nothing, out-of-range and current indexes all return early.
        If IDs Is Nothing OrElse i < 0 OrElse i > IDs.Length - 1 OrElse i = CurrentIndex Then Exit Sub
        CheckForChanges()
        CurrentIndex = i
        InitData(IDs(CurrentIndex))
    End Sub

    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
        txt_WDeptName.ReadOnly = Not bEnable
        txt_WDeptDescr.ReadOnly = Not bEnable
        txt_WDeptTel.ReadOnly = Not bEnable
        ' The responsible-person lookup follows the same editable state as the text fields.
        cmb_WResp.ReadOnly = Not bEnable
    End Sub

    Private Sub EnableNavigation()
        Dim n As Integer = If(IDs Is Nothing, 0, IDs.Length)
        ' For example, with five IDs at index 4, First and Previous are on while Next and Last are
        ' off.
        Toolbar1.FirstEnabled = n > 0 And CurrentIndex > 0
        Toolbar1.PreviousEnabled = Toolbar1.FirstEnabled
        Toolbar1.NextEnabled = CurrentIndex < n - 1
        Toolbar1.LastEnabled = Toolbar1.NextEnabled
    End Sub

    Private Sub ShowRec()
        Toolbar1.TotalRec = If(IDs Is Nothing, 0, IDs.Length)
        ' -1 is passed through while an unsaved department is shown.
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

    Private Sub frm_EditWDept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F2 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSave)
            ' F10 and F1 are the only keys marked as handled.
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagHelp)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSearch)
        End If
    End Sub

End Class
