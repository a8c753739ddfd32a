Imports CitizenServ.Objects
Imports CitizenServ.DAL

''' <summary>
''' Shows one report entry of Torlafen_Reports with its parameters (Torlafen_Report_Parameters) and
''' its tag: the stored one, or for a new report the one Globals.MaxReport_TagName gives it. Steps
''' through IDs by CurrentIndex; saving (Provide_Data: the report, then its parameters written
''' anew) or deleting sets ChangesMade.
''' </summary>
Public Class frm_EditReport
    Inherits frm_EditBase

    ''' <summary>
    ''' The report IDs this form steps through, set from outside; SaveRecord appends a newly
    ''' inserted report's ID.
    ''' </summary>
    Public IDs() As Integer
    ''' <summary>
    ''' Zero-based position in IDs of the report on screen, or -1 while a new report is being
    ''' entered.
    ''' </summary>
    Public CurrentIndex As Integer
    Public Changed As Boolean = False
    ''' <summary>
    ''' Set True after a successful save or delete and never cleared inside this form.
    ''' </summary>
    Public ChangesMade As Boolean = False
    ''' <summary>
    ''' The parameter rows bound to grd_Parameters. InitData replaces this collection on every load,
    ''' so bt_AddParam and bt_DelParam always work on the current report's list.
    ''' </summary>
    Private Params As ReportParameterCollection

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adds the single type item "GENERAL". InitData selects the type by value, so this item has to
    ''' be in the list before a report's type can show.
    ''' </summary>
    Public Sub PreloadData()
        cmb_ReportType.Items.Add(New Janus.Windows.EditControls.UIComboBoxItem("Γενικά", "GENERAL"))
    End Sub

    ''' <summary>
    ''' A stored report is shown read-only; no match (as for -1) gives a blank, editable form.
    ''' </summary>
    Public Overloads Sub InitData(ByVal pID As Integer)
        Cursor = Cursors.WaitCursor
        ' Filters by the ID as text, with the remaining filter arguments passed as they stand.
        Dim tmp As Report() = Load_Data.LoadAllReportsFromDb(CStr(pID), "", "", "", -1).ToArray
        Dim o As Report = Nothing
        ' Only exactly one result counts as a match; none or several leave o Nothing, which gives
        ' a blank, editable form.
        If tmp.Length = 1 Then o = tmp(0)
        InitData(o)
        Changed = False
        ' The InitData overload receives o ByVal, so o here is still Nothing after a miss.
        EnableFields(o Is Nothing)
        Cursor = Cursors.Default
        txt_Title.Focus()
    End Sub

    Public Overloads Sub InitData(ByVal o As Report)
        Read_Actions()
        ' A fresh collection means a new report starts with no parameters rather than those of the
        ' report shown before.
        Params = New ReportParameterCollection
        If o Is Nothing Then
            o = New Report
            o.ReportType = "GENERAL"
            ' A new report's tag comes from MaxReport_TagName; a stored report's tag is read from
            ' Torlafen_Reports in the Else branch.
            txt_Tag.Text = MaxReport_TagName()
        Else
            Params = Load_Data.LoadAllReportParametersFromDb("", o.ReportID, "", "", "", "", -1)
            ' ExecuteScalar runs without an Open call here, so GetNewConnection has to hand back
            ' an open connection.
            Dim cn As SqlClient.SqlConnection = GetNewConnection()
            Dim cm As New SqlClient.SqlCommand("SELECT Tag_Name FROM Torlafen_Reports WHERE ReportID=@ReportID", cn)
            cm.Parameters.AddWithValue("@ReportID", o.ReportID)
            ' ExecuteScalar gives Nothing when no row matches, and "" & turns that into an empty
            ' tag.
            txt_Tag.Text = "" & cm.ExecuteScalar()
            cn.Close()
        End If
        txt_ID.Text = "" & o.ReportID
        txt_Title.Text = "" & o.ReportTitle
        cmb_ReportType.SelectedValue = o.ReportType
        txt_Category.Text = "" & o.ReportCategory
        txt_Sequence.Text = "" & o.Sequence
        txt_FileName.Text = "" & o.ReportFileName
        txt_SQLQuery.Text = "" & o.SQLQuery
        ' Binding happens after Params is replaced, so the grid always shows the collection that
        ' SaveRecord will write.
        grd_Parameters.DataSource = Params
        EnableNavigation()
        ShowRec()
    End Sub

    Private Sub bt_AddParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_AddParam.Click
        Dim p As New ReportParameter
        ' Numbers the new row one past the current count: with 2 parameters it gets Sequence 3.
        p.Sequence = Params.Count + 1
        Params.Add(p)
        ' Setting DataSource again makes the grid pick up the added row.
        grd_Parameters.DataSource = Params
    End Sub

    Private Sub bt_DelParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_DelParam.Click
        Dim row As Janus.Windows.GridEX.GridEXRow = grd_Parameters.GetRow
        ' If no row is current in the grid, nothing is removed.
        If row Is Nothing Then Exit Sub
        ' Removes the bound object behind the row. Other rows keep their Sequence, so deleting 2
        ' of 1, 2, 3 leaves 1 and 3.
        CType(Params, IList).Remove(row.DataRow)
        grd_Parameters.DataSource = Params
    End Sub

    ''' <summary>
    ''' An empty ID inserts (the new ID is appended to IDs and made current), otherwise updates; the
    ''' report's parameters are then deleted and added again as the grid holds them.
    ''' </summary>
    Public Overrides Function SaveRecord() As Boolean
        ' Commits any cell still being edited in the grid into Params, so the parameter loop below
        ' sees the latest values.
        grd_Parameters.UpdateData()
        Dim o As New Report
        o.ReportTitle = txt_Title.Text
        o.ReportType = cmb_ReportType.SelectedValue
        o.ReportCategory = txt_Category.Text
        ' Val reads the leading number and CInt rounds it, so "12abc" gives 12 and an empty box
        ' gives 0.
        o.Sequence = CInt(Val(txt_Sequence.Text))
        o.ReportFileName = txt_FileName.Text
        o.SQLQuery = txt_SQLQuery.Text
        Try
            If txt_ID.Text = "" Then
                ' The insert's return value becomes the text of txt_ID, which the parameter writes
                ' below then use as their ReportID.
                Dim n As Integer = Provide_Data.AddSqlReport(o)
                txt_ID.Text = n
                ' Grows IDs by one: 3 IDs become 4, the new report takes index 3 and becomes
                ' current; with no array, a single slot is made.
                If IDs Is Nothing Then ReDim IDs(0) Else ReDim Preserve IDs(IDs.Length)
                IDs(IDs.Length - 1) = n
                CurrentIndex = IDs.Length - 1
            Else
                ' The ID is set only on the update path, because the insert call hands back the
                ' new ID instead.
                o.ReportID = txt_ID.Text
                Provide_Data.UpdateSqlReport(o)
            End If
            ' The stored parameters are deleted and then re-added one by one, so rows removed in
            ' the grid disappear from storage too.
            Provide_Data.DeleteSqlReportParametersForReport(txt_ID.Text)
            For Each p As ReportParameter In Params
                p.ReportID = txt_ID.Text
                ' If a call here throws, the writes already made stay in place, and the Catch
                ' reports the error and returns False.
                Provide_Data.AddSqlReportParameter(p)
            Next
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
                ' Reloading by txt_ID, which after an insert holds the new ID, shows the report
                ' read-only with its parameters as stored.
                If SaveRecord() Then InitData(CInt(txt_ID.Text))
            Case API.ButtonTag.tagClose : Close()
            Case API.ButtonTag.tagSearch
                Close()
                ' Sends an F8 keystroke to whatever window is active once this form has closed.
                SendKeys.Send("{F8}")
            ' This form opens the "SearchReports" help topic, unlike the "Gen_Form" topic of the
            ' other edit forms.
            Case API.ButtonTag.tagHelp : API.ShowHelp("SearchReports")
        End Select
    End Sub

    Private Sub NewRecord()
        ' F3 calls this without a button press, so the New right is checked here.
        If Toolbar1.bt_New.Enabled Then
            ' A typed Nothing binds the call to the Report overload, which also fills in the new
            ' tag and GENERAL type.
            Dim o As Report = Nothing
            InitData(o)
            Changed = False
            EnableFields(True)
            ' InitData ran EnableNavigation and ShowRec with the old index, so both repeat after
            ' -1 is set; with 4 IDs the label reads "* / 4".
            CurrentIndex = -1
            EnableNavigation()
            ShowRec()
            txt_Title.Focus()
        End If
    End Sub

    Private Sub DeleteRecord()
        ' Without an ID the report was never stored, so deleting is refused.
        If txt_ID.Text = "" Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If
        If MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Try
            Provide_Data.DeleteSqlReport(txt_ID.Text)
            ChangesMade = True
            ' Closing after the delete keeps the deleted ID in IDs from being navigated to again.
            Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' First, Previous, Next and Last: asks to save pending changes, then shows IDs(i).
    ''' </summary>
    Private Sub MoveTo(ByVal i As Integer)
        ' Targets outside 0 to IDs.Length - 1 and the current index return before any save prompt.
        If IDs Is Nothing OrElse i < 0 OrElse i > IDs.Length - 1 OrElse i = CurrentIndex Then Exit Sub
        ' Runs before the index changes, so a Yes saves the report and parameters on screen, not
        ' the target's.
        CheckForChanges()
        CurrentIndex = i
        InitData(IDs(CurrentIndex))
    End Sub

    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
        txt_Title.ReadOnly = Not bEnable
        cmb_ReportType.ReadOnly = Not bEnable
        txt_Category.ReadOnly = Not bEnable
        txt_Sequence.ReadOnly = Not bEnable
        txt_FileName.ReadOnly = Not bEnable
        txt_SQLQuery.ReadOnly = Not bEnable
        ' The grid takes Janus's InheritableBoolean rather than a Boolean, so the flag is mapped
        ' to True or False explicitly.
        grd_Parameters.AllowEdit = IIf(bEnable, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.False)
        ' The parameter add and delete buttons follow edit mode, so the parameter list can only
        ' change while Save is enabled.
        bt_AddParam.Enabled = bEnable
        bt_DelParam.Enabled = bEnable
    End Sub

    Private Sub EnableNavigation()
        Dim n As Integer = If(IDs Is Nothing, 0, IDs.Length)
        ' With 4 IDs at index 3, First and Previous are on and Next and Last are off.
        Toolbar1.FirstEnabled = n > 0 And CurrentIndex > 0
        Toolbar1.PreviousEnabled = Toolbar1.FirstEnabled
        Toolbar1.NextEnabled = CurrentIndex < n - 1
        Toolbar1.LastEnabled = Toolbar1.NextEnabled
    End Sub

    Private Sub ShowRec()
        Toolbar1.TotalRec = If(IDs Is Nothing, 0, IDs.Length)
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

    Private Sub frm_EditReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F2 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSave)
            ' Marks F10 as handled so the form does no further processing of the key after the
            ' save.
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagHelp)
            ' Marks F1 as handled once the help topic has been opened.
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSearch)
        End If
    End Sub

End Class
