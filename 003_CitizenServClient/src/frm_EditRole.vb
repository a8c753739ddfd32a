Imports CitizenServ.Objects
Imports CitizenServ.DAL

''' <summary>
''' Shows one role of an application with its rights: the actions of that application, checked when
''' the role holds them. Steps through IDs by CurrentIndex; saving (Provide_Data: the role, then the
''' rights added and removed) or deleting sets ChangesMade.
''' </summary>
Public Class frm_EditRole
    Inherits frm_EditBase

    ''' <summary>
    ''' IDs of the roles the toolbar steps through; SaveRecord appends a newly inserted role, and
    ''' MoveTo shows IDs(CurrentIndex).
    ''' </summary>
    Public IDs() As Integer
    ''' <summary>
    ''' Position in IDs of the shown role. NewRecord sets it to -1 for an unsaved role, which leaves
    ''' Next and Last enabled whenever IDs is not empty.
    ''' </summary>
    Public CurrentIndex As Integer
    ''' <summary>
    ''' Reset to False after every load and every blank form.
    ''' </summary>
    Public Changed As Boolean = False
    ''' <summary>
    ''' Set True only after a save or delete succeeds, and nothing here clears it, so it tells
    ''' whether anything was written while the form was open.
    ''' </summary>
    Public ChangesMade As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Must run before InitData. Without this data source, setting SelectedValue selects nothing
    ''' and LoadRights leaves the list empty.
    ''' </summary>
    Public Sub PreloadData()
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DisplayMember = "AppText"
        ' DisplayMember and ValueMember are set before binding, so the list shows AppText and
        ' SelectedValue yields AppID.
        cmb_Application.DataSource = Load_Data.LoadAllApplicationFromDb("", "", "", "", "", "", -1).ToArray()
    End Sub

    ''' <summary>
    ''' A stored role is shown read-only; no match (as for -1) gives a blank, editable form.
    ''' </summary>
    Public Overloads Sub InitData(ByVal pID As Integer)
        Cursor = Cursors.WaitCursor
        Dim tmp As Role() = Load_Data.LoadAllRoleFromDb(CStr(pID), "", "", -1).ToArray
        Dim o As Role = Nothing
        ' Any count other than exactly one, whether no match or several, leaves o as Nothing and
        ' gives the blank form.
        If tmp.Length = 1 Then o = tmp(0)
        InitData(o)
        Changed = False
        ' A found role gets EnableFields(False) and is read-only; a blank form gets Save enabled
        ' and editable fields.
        EnableFields(o Is Nothing)
        Cursor = Cursors.Default
        txt_Descr.Focus()
    End Sub

    Public Overloads Sub InitData(ByVal o As Role)
        Read_Actions()
        If o Is Nothing Then o = New Role
        ' An empty txt_ID is what SaveRecord and DeleteRecord read as a role that is not yet
        ' stored.
        txt_ID.Text = "" & o.RoleID
        txt_Descr.Text = "" & o.RoleDescr
        ' Setting SelectedValue can raise SelectedIndexChanged, which reloads rights only while
        ' Save is enabled; the explicit LoadRights call below also covers the read-only case.
        cmb_Application.SelectedValue = o.AppID
        LoadRights()
        EnableNavigation()
        ShowRec()
    End Sub

    ''' <summary>
    ''' Lists the actions of the chosen application, checking those the stored role holds.
    ''' </summary>
    Private Sub LoadRights()
        ' Clearing first keeps the actions of a previously shown role or application from
        ' lingering in the lists.
        sel_Rights.Clear()
        sel_Rights.lstSource.DisplayMember = "ActionDescr"
        sel_Rights.lstTarget.DisplayMember = "ActionDescr"
        ' With no application chosen there are no actions to list.
        If cmb_Application.SelectedIndex = -1 Then Exit Sub
        Dim Rights As UserRightCollection = Nothing
        ' Only a stored role can hold rights, so on a blank form every action is listed unchecked.
        If txt_ID.Text <> "" Then Rights = Load_Data.LoadAllUserRightFromDb(txt_ID.Text, "", "", -1)
        For Each a As CitizenServ.Objects.Action In Load_Data.LoadAllActionFromDb("", "", CStr(cmb_Application.SelectedValue), "", -1).ToArray
            Dim bHas As Boolean = False
            If Not Rights Is Nothing Then
                ' Each action is compared with every stored right. For example, actions 5, 7 and 9
                ' with a stored right for 7 set bHas only for 7, which is then also placed in
                ' lstTarget.
                For i As Integer = 0 To Rights.Count - 1
                    If Rights(i).ActionID = a.ActionID Then bHas = True
                Next
            End If
            sel_Rights.Add(a)
            If bHas Then sel_Rights.lstTarget.Items.Add(a)
        Next
    End Sub

    Private Sub cmb_Application_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Application.SelectedIndexChanged
        ' Reloads only while the form is editable, so choosing another application swaps in that
        ' application's actions; in read-only mode nothing is reloaded.
        If Toolbar1.SaveEnabled Then LoadRights()
    End Sub

    ''' <summary>
    ''' An empty ID inserts the role (the new ID is appended to IDs and made current), otherwise
    ''' updates it; then rights are added for newly checked actions and removed for the rest.
    ''' </summary>
    Public Overrides Function SaveRecord() As Boolean
        Dim o As New Role
        o.RoleDescr = txt_Descr.Text
        o.AppID = cmb_Application.SelectedValue
        Try
            If txt_ID.Text = "" Then
                Dim n As Integer = Provide_Data.AddSqlRole(o)
                txt_ID.Text = n
                ' ReDim Preserve IDs(IDs.Length) raises the upper bound to the old length and so
                ' grows the array by one: IDs {3, 8} becomes {3, 8, n}, and CurrentIndex becomes
                ' 2.
                If IDs Is Nothing Then ReDim IDs(0) Else ReDim Preserve IDs(IDs.Length)
                IDs(IDs.Length - 1) = n
                CurrentIndex = IDs.Length - 1
            Else
                ' Relies on implicit conversion of the ID text to the role's ID.
                o.RoleID = txt_ID.Text
                Provide_Data.UpdateSqlRole(o)
            End If
            ' Collects the IDs of the checked actions without duplicates, so no action is added
            ' twice.
            Dim Checked As New List(Of Integer)
            For i As Integer = 0 To sel_Rights.SelectedCount - 1
                If Not Checked.Contains(sel_Rights(i).ActionID) Then Checked.Add(sel_Rights(i).ActionID)
            Next
            ' Stored rights are read after the role is saved, so a new role reads none and every
            ' checked action is added.
            Dim Rights As UserRightCollection = Load_Data.LoadAllUserRightFromDb(txt_ID.Text, "", "", -1)
            For i As Integer = 0 To Rights.Count - 1
                ' Compares stored rights with checked actions. For example, checked {2, 5} against
                ' stored {5, 9}: 5 is already stored and is dropped from Checked, 9 is deleted,
                ' and 2 is left to be added below.
                If Checked.Contains(Rights(i).ActionID) Then
                    Checked.Remove(Rights(i).ActionID)
                Else
                    Provide_Data.DeleteSqlUserRight(txt_ID.Text, Rights(i).ActionID)
                End If
            Next
            For Each ActionID As Integer In Checked
                Dim r As New UserRight
                r.RoleID = txt_ID.Text
                r.ActionID = ActionID
                Provide_Data.AddSqlUserRight(r)
            Next
            ' Reached only when the role and every change to its rights have succeeded.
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
            ' MoveTo ignores indexes outside IDs, so Previous at index 0 or Next at the end does
            ' nothing.
            Case API.ButtonTag.tagPrevious : MoveTo(CurrentIndex - 1)
            Case API.ButtonTag.tagNext : MoveTo(CurrentIndex + 1)
            Case API.ButtonTag.tagLast : MoveTo(IDs.Length - 1)
            Case API.ButtonTag.tagDelete : DeleteRecord()
            Case API.ButtonTag.tagEdit
                If Toolbar1.bt_Edit.Enabled Then EnableFields(True)
            Case API.ButtonTag.tagNew
                ' Runs before NewRecord clears the fields.
                CheckForChanges()
                NewRecord()
            Case API.ButtonTag.tagSave
                ' Reloading by ID shows the stored role and its rights and puts the form back into
                ' read-only mode.
                If SaveRecord() Then InitData(CInt(txt_ID.Text))
            Case API.ButtonTag.tagClose : Close()
            Case API.ButtonTag.tagSearch
                ' The form closes first, and the F8 keystroke then goes to whichever window
                ' becomes active.
                Close()
                SendKeys.Send("{F8}")
            Case API.ButtonTag.tagHelp : API.ShowHelp("manage")
        End Select
    End Sub

    Private Sub NewRecord()
        ' Because the check is on the New button's state, F3 is governed by it as well.
        If Toolbar1.bt_New.Enabled Then
            Dim o As Role = Nothing
            InitData(o)
            Changed = False
            EnableFields(True)
            ' Set after InitData, whose navigation update used the old index, so the toolbar is
            ' refreshed for -1. With four IDs, First and Previous are off while Next and Last lead
            ' to IDs(0) and IDs(3).
            CurrentIndex = -1
            EnableNavigation()
            ShowRec()
            txt_Descr.Focus()
        End If
    End Sub

    Private Sub DeleteRecord()
        If txt_ID.Text = "" Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If
        If MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Try
            ' On success the form closes instead of moving on, so this form never shows the
            ' deleted ID again.
            Provide_Data.DeleteSqlRole(txt_ID.Text)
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
        ' A missing array, an index out of range or an unchanged index returns before any prompt
        ' or reload.
        If IDs Is Nothing OrElse i < 0 OrElse i > IDs.Length - 1 OrElse i = CurrentIndex Then Exit Sub
        CheckForChanges()
        CurrentIndex = i
        InitData(IDs(CurrentIndex))
    End Sub

    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        ' An enabled Save also serves as the editable flag that the application combo's
        ' SelectedIndexChanged handler reads.
        Toolbar1.SaveEnabled = bEnable
        txt_Descr.ReadOnly = Not bEnable
        cmb_Application.ReadOnly = Not bEnable
        sel_Rights.Enabled = bEnable
    End Sub

    Private Sub EnableNavigation()
        Dim n As Integer = If(IDs Is Nothing, 0, IDs.Length)
        ' With three IDs: at index 0, First and Previous are off and Next and Last are on; at
        ' index 2 it is the reverse. With no IDs and index -1, all four are off.
        Toolbar1.FirstEnabled = n > 0 And CurrentIndex > 0
        Toolbar1.PreviousEnabled = Toolbar1.FirstEnabled
        Toolbar1.NextEnabled = CurrentIndex < n - 1
        Toolbar1.LastEnabled = Toolbar1.NextEnabled
    End Sub

    Private Sub ShowRec()
        Toolbar1.TotalRec = If(IDs Is Nothing, 0, IDs.Length)
        ' Holds -1 while an unsaved role is shown.
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

    Private Sub frm_EditRole_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F2 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSave)
            ' Only F10 and F1 mark the key as handled.
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagHelp)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSearch)
        End If
    End Sub

End Class
