''' <summary>
''' A Windows form that shows one action record at a time and lets the user step through a set of
''' action IDs, edit a record, save it or delete it. The caller fills IDs and CurrentIndex, calls
''' PreloadData to fill the application list, then calls InitData. Toolbar clicks and function keys
''' both go through ToolBar1_ButtonClick, which calls the Move methods, DeleteAction or SaveRecord.
''' Each Move method reloads the record at the new index through InitData, and EnableNavigation and
''' ShowRec keep the toolbar in step with IDs and CurrentIndex. ChangesMade is set after a
''' successful save or delete.
''' </summary>
Public Class frm_EditAction
    Inherits CitizenServ.Client.frm_EditBase
    ''============================================================================================ 
    ''' <summary> 
    ''' Ο πίνακας με τους σχετικούς δείκτες 
    ''' </summary> 
    ''' <remarks></remarks> 
    Public IDs() As Integer
    ''============================================================================================ 
    ''' <summary> 
    ''' Ο τρέχων δείκτης 
    ''' </summary> 
    ''' <remarks></remarks> 
    Public CurrentIndex As Integer
    ''============================================================================================ 
    ''' <summary> 
    ''' Αν έχουν γίνει αλλαγές 
    ''' </summary> 
    ''' <remarks></remarks> 
    Public Changed As Boolean = False

    ''============================================================================================ 
    ''' <summary> 
    ''' Αν έχουν γίνει αλλαγές στα πεδία 
    ''' </summary> 
    ''' <remarks></remarks> 
    Public ChangesMade As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer. 
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Loads the action by its ID from the database and shows it read-only. The new, edit and
    ''' delete buttons are turned off here, and InitData(Action) turns them off again.
    ''' </summary>
    Public Sub InitData(ByVal ActionID As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim Actions() As CitizenServ.Objects.Action = CitizenServ.DAL.Load_Data.LoadAllActionFromDb(CStr(ActionID), "", "", "", -1).ToArray()
        Toolbar1.bt_Delete.Enabled = False
        Toolbar1.bt_Edit.Enabled = False
        Toolbar1.bt_New.Enabled = False
        EnableFields(False)
        ' Only an exact single match is shown. No match, or more than one, clears the form through
        ' the Nothing overload.
        If Actions.Length = 1 Then
            InitData(Actions(0))
        Else
            Dim NoAction As CitizenServ.Objects.Action = Nothing
            InitData(NoAction)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the fields from an action object, or clears them when it is Nothing. Every path leaves
    ''' the fields locked, then refreshes the navigation buttons and the record counter.
    ''' </summary>
    Public Sub InitData(ByVal o As CitizenServ.Objects.Action)
        Toolbar1.bt_Delete.Enabled = False
        Toolbar1.bt_Edit.Enabled = False
        Toolbar1.bt_New.Enabled = False
        EnableFields(False)
        If Not o Is Nothing Then
            txt_ActionID.Text = CStr(o.ActionID)
            txt_ActionDescr.Text = CStr(o.ActionDescr)
            ' This needs LoadApps to have bound the list already, or no item can match.
            cmb_Application.SelectedValue = o.AppID
            ' A missing date is shown as DBNull in the date box, the same convention SaveRecord
            ' reads back.
            If o.ActionDateIn_IsNull Then
                txt_ActionDateIn.BindableValue = DBNull.Value
            Else
                txt_ActionDateIn.Value = CDate(o.ActionDateIn)
            End If
        Else
            txt_ActionID.Text = ""
            txt_ActionDescr.Text = ""
            cmb_Application.SelectedValue = Nothing
            ' The text is cleared as well as the value, so no stale name stays visible.
            cmb_Application.Text = ""
            txt_ActionDateIn.BindableValue = DBNull.Value
        End If
        EnableNavigation()
        ShowRec()
    End Sub

    ''' <summary>
    ''' Binds the application list with AppID as the value and AppText as the display text. It must
    ''' run before InitData sets SelectedValue.
    ''' </summary>
    Public Sub LoadApps()
        Dim Apps() As CitizenServ.Objects.Application = CitizenServ.DAL.Load_Data.LoadAllApplicationFromDb("", "CitizenServ", "", "", "", "", -1).ToArray()
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DisplayMember = "AppText"
        cmb_Application.DataSource = Apps
    End Sub

    ''' <summary>
    ''' Each navigation button moves first and then updates the counter, so the counter shows the
    ''' new index.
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
                DeleteAction()
            Case API.ButtonTag.tagEdit
                ' Unlocking everything makes the ID box editable, and it is then locked again. A
                ' locked ID box is how SaveRecord and DeleteAction tell an existing record from a
                ' new one.
                EnableFields(True)
                txt_ActionID.ReadOnly = True
            Case API.ButtonTag.tagNew
            Case API.ButtonTag.tagSave
                ' After a successful save, the record is reloaded by the ID in the box, which puts
                ' the form back into the locked view.
                If SaveRecord() Then InitData(CInt(txt_ActionID.Text))
            Case API.ButtonTag.tagHelp
                API.ShowHelp("manage")
            Case API.ButtonTag.tagClose
                Close()
            Case API.ButtonTag.tagSearch
                ' The form closes first, and F8 is then sent to whichever window has focus next.
                Close()
                SendKeys.Send("{F8}")
        End Select
    End Sub

    Private Sub DeleteAction()
        Dim Answer As DialogResult
        Dim oAction As CitizenServ.Objects.Action
        ' Deletion is refused when the ID is empty or the ID box is still editable.
        If txt_ActionID.Text = "" Or Not txt_ActionID.ReadOnly Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
        Else
            Answer = MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Answer <> System.Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            Try
                CitizenServ.DAL.Provide_Data.DeleteSqlAction(txt_ActionID.Text, Nothing, Nothing)
                oAction = New CitizenServ.Objects.Action()
                oAction.ActionID = txt_ActionID.Text
                ChangesMade = True
                Close()
            Catch ex As Exception
                ' A foreign-key violation in the error text means other data still uses this
                ' action, and it gets a friendlier message.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' CheckForChanges runs before the index changes, while the current record is still shown. The
    ''' index test is then repeated before moving.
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
    ''' Jumps to the last ID in the array. With an array of 5 IDs, CurrentIndex becomes 4.
    ''' </summary>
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
            ' With IDs holding 3 entries and CurrentIndex at 1, the move goes to index 2. At index
            ' 2 the outer test fails and nothing happens.
            If CurrentIndex < IDs.Length - 1 Then CurrentIndex = CurrentIndex + 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MovePrevious()
        If CurrentIndex > 0 Then
            CheckForChanges()
            If CurrentIndex > 0 Then CurrentIndex = CurrentIndex - 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    ''============================================================================================ 
    ''' <summary> 
    ''' Ενεργοποιεί τα πεδία 
    ''' </summary> 
    ''' <param name="bEnable"></param> 
    ''' <remarks></remarks> 
    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        ' Save is available only while editing, and Help only while viewing.
        Toolbar1.SaveEnabled = bEnable
        Toolbar1.HelpEnabled = Not bEnable
        txt_ActionID.ReadOnly = Not bEnable
        txt_ActionDescr.ReadOnly = Not bEnable
        txt_ActionDateIn.Enabled = bEnable
        cmb_Application.Enabled = bEnable
    End Sub
    ''============================================================================================ 
    ''' <summary> 
    ''' Ενεργοποιεί τα κουμπία πλοήγησης 
    ''' </summary> 
    ''' <remarks></remarks> 
    Private Sub EnableNavigation()
        ' With no ID list, every navigation button is turned off.
        If IDs Is Nothing Then
            Toolbar1.FirstEnabled = False
            Toolbar1.LastEnabled = False
            Toolbar1.NextEnabled = False
            Toolbar1.PreviousEnabled = False
        Else
            ' First and previous depend on being past index 0, and last and next on being before
            ' the final index. For 3 IDs at index 0, only next and last are on.
            Toolbar1.FirstEnabled = (CurrentIndex > 0)
            Toolbar1.LastEnabled = (CurrentIndex < (IDs.Length - 1))
            Toolbar1.NextEnabled = (CurrentIndex < (IDs.Length - 1))
            Toolbar1.PreviousEnabled = (CurrentIndex > 0)
        End If
    End Sub
    ''============================================================================================ 
    ''' <summary> 
    ''' Φορτώνει τις προεπιλογές 
    ''' </summary> 
    ''' <remarks></remarks> 
    Public Sub PreloadData()
        ' Call this before InitData, so the application list exists when a record is shown.
        LoadApps()
    End Sub

    ''' <summary>
    ''' Escape closes the form, and F2, F3, F10 and F1 map to edit, new, save and help. Only F10 and
    ''' F1 mark the key as handled.
    ''' </summary>
    Private Sub frm_EditAction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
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
        End If
    End Sub

    ''' <summary>
    ''' The zero-based CurrentIndex is passed to the toolbar unchanged. A missing ID list counts as
    ''' zero records.
    ''' </summary>
    Private Sub ShowRec()
        If IDs Is Nothing Then
            Toolbar1.TotalRec = 0
        Else
            Toolbar1.TotalRec = IDs.Length
        End If
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

    Public Overrides Function SaveRecord() As Boolean
        Dim oAction As New CitizenServ.Objects.Action()
        Dim bResult As Boolean
        Try
            ' An editable ID box means a new record. After saving, its ID is appended to IDs and
            ' becomes the current position.
            If Not txt_ActionID.ReadOnly Then
                oAction.ActionID = txt_ActionID.Text
                oAction.ActionDescr = txt_ActionDescr.Text
                oAction.AppID = cmb_Application.SelectedValue
                ' A DBNull date box is stored as Nothing. Any other value is copied from the date
                ' box.
                If txt_ActionDateIn.BindableValue Is DBNull.Value Then
                    oAction.ActionDateIn = Nothing
                Else
                    oAction.ActionDateIn = txt_ActionDateIn.Value
                End If
                CitizenServ.BLL.BR_Torlafen_Action.Save_Data(oAction)
                If IDs Is Nothing Then
                    ' With no array yet, a one-element array is created. Otherwise it grows by
                    ' one; for example, 2 IDs become 3 slots, the new ID goes to index 2, and
                    ' CurrentIndex becomes 2.
                    ReDim IDs(0)
                Else
                    ReDim Preserve IDs(IDs.Length)
                End If
                IDs(IDs.Length - 1) = CInt(txt_ActionID.Text)
                CurrentIndex = IDs.Length - 1
            Else
                ' An existing record is saved with the same field mapping, and IDs and
                ' CurrentIndex stay unchanged.
                oAction.ActionID = txt_ActionID.Text
                oAction.ActionDescr = txt_ActionDescr.Text
                oAction.AppID = cmb_Application.SelectedValue
                If txt_ActionDateIn.BindableValue Is DBNull.Value Then
                    oAction.ActionDateIn = Nothing
                Else
                    oAction.ActionDateIn = txt_ActionDateIn.Value
                End If
                CitizenServ.BLL.BR_Torlafen_Action.Save_Data(oAction)
            End If
            ChangesMade = True
            bResult = True
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbCrLf & vbCrLf & ex.Message, "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            bResult = False
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Every key press is discarded, so an application can only be picked from the list, never
    ''' typed.
    ''' </summary>
    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        e.Handled = True
    End Sub

End Class
