Imports CitizenServ.Objects
Imports CitizenServ.DAL

''' <summary>
''' Shows one holiday; its date is the key, editable only on a new record. Steps through IDs (dates)
''' by CurrentIndex; saving (Provide_Data) or deleting sets ChangesMade.
''' </summary>
Public Class frm_EditTorlafen_Argies
    Inherits frm_EditBase

    ''' <summary>
    ''' Dates of the holidays the toolbar steps through; the date itself serves as the record key.
    ''' </summary>
    Public IDs() As Date
    Public CurrentIndex As Integer
    Public Changed As Boolean = False
    ''' <summary>
    ''' Set True only after a successful save or delete; nothing in this form clears it.
    ''' </summary>
    Public ChangesMade As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' sDate as yyyy-MM-dd: a stored holiday is shown read-only; "" or no match gives a blank,
    ''' editable form.
    ''' </summary>
    Public Overloads Sub InitData(ByVal sDate As String)
        Cursor = Cursors.WaitCursor
        Dim o As Torlafen_Argies = Nothing
        ' An empty sDate skips loading entirely and leads straight to the blank form.
        If sDate <> "" Then o = Load_Data.LoadTorlafen_ArgiesFromDb(CDate(sDate))
        ' A returned object without Arg_Date counts as no match, just like no object at all.
        If Not o Is Nothing AndAlso o.Arg_Date Is Nothing Then o = Nothing
        InitData(o)
        Changed = False
        ' On a blank form, EnableFields(True) also makes the date editable, and SaveRecord treats
        ' that as the insert case.
        EnableFields(o Is Nothing)
        Cursor = Cursors.Default
    End Sub

    Public Overloads Sub InitData(ByVal o As Torlafen_Argies)
        Read_Actions()
        If o Is Nothing Then
            ' DBNull.Value clears the date control.
            dt_Arg_Date.BindableValue = DBNull.Value
            txt_Descr.Text = ""
        Else
            dt_Arg_Date.BindableValue = o.Arg_Date
            txt_Descr.Text = "" & o.Arg_Descr
        End If
        EnableNavigation()
        ShowRec()
    End Sub

    ''' <summary>
    ''' A date still editable means a new holiday: it is inserted and appended to IDs; otherwise the
    ''' description of the shown date is updated.
    ''' </summary>
    Public Overrides Function SaveRecord() As Boolean
        Dim o As New Torlafen_Argies
        ' An empty date control leaves Arg_Date unset. Otherwise .Date drops the time part, so
        ' only the day is stored.
        If Not dt_Arg_Date.BindableValue Is DBNull.Value Then o.Arg_Date = CDate(dt_Arg_Date.BindableValue).Date
        o.Arg_Descr = txt_Descr.Text
        Try
            ' Edit keeps the date read-only, so an editable date can only come from NewRecord or
            ' from a blank InitData.
            If Not dt_Arg_Date.ReadOnly Then
                Provide_Data.AddSqlTorlafen_Argies(o)
                If IDs Is Nothing Then ReDim IDs(0) Else ReDim Preserve IDs(IDs.Length)
                ' IDs grows by one element, and the new date becomes the current entry.
                IDs(IDs.Length - 1) = o.Arg_Date
                CurrentIndex = IDs.Length - 1
            Else
                Provide_Data.UpdateSqlTorlafen_Argies(o)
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
                ' The date is the key, so it stays read-only and Save takes the update path.
                If Toolbar1.bt_Edit.Enabled Then
                    EnableFields(True)
                    ' EnableFields(True) has just made the date editable; setting it back to
                    ' read-only keeps the key fixed and sends Save down the update path.
                    dt_Arg_Date.ReadOnly = True
                End If
            Case API.ButtonTag.tagNew
                CheckForChanges()
                NewRecord()
            Case API.ButtonTag.tagSave
                ' The reload uses the same yyyy-MM-dd text that MoveTo passes, so both reach
                ' InitData(sDate) the same way.
                If SaveRecord() Then InitData(CDate(dt_Arg_Date.BindableValue).ToString("yyyy-MM-dd"))
            Case API.ButtonTag.tagClose : Close()
            Case API.ButtonTag.tagSearch
                Close()
                SendKeys.Send("{F8}")
            Case API.ButtonTag.tagHelp : API.ShowHelp("Gen_Form")
        End Select
    End Sub

    Private Sub NewRecord()
        If Toolbar1.bt_New.Enabled Then
            Dim o As Torlafen_Argies = Nothing
            InitData(o)
            Changed = False
            EnableFields(True)
            ' Set after InitData, so the toolbar is refreshed with -1 rather than the previous
            ' index.
            CurrentIndex = -1
            EnableNavigation()
            ShowRec()
            ' Focus goes to the date, the key a new holiday needs first.
            dt_Arg_Date.Focus()
        End If
    End Sub

    Private Sub DeleteRecord()
        ' A read-only date means a stored holiday, whether it is being viewed or edited; an
        ' editable date means nothing is stored yet.
        If Not dt_Arg_Date.ReadOnly Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If
        If MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Try
            ' The delete is keyed by the date alone.
            Provide_Data.DeleteSqlTorlafen_Argies(CDate(dt_Arg_Date.BindableValue))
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
        ' Guards against a missing array, an out-of-range index and the index already shown.
        If IDs Is Nothing OrElse i < 0 OrElse i > IDs.Length - 1 OrElse i = CurrentIndex Then Exit Sub
        CheckForChanges()
        CurrentIndex = i
        ' Dates are passed as yyyy-MM-dd text because InitData takes a string.
        InitData(IDs(CurrentIndex).ToString("yyyy-MM-dd"))
    End Sub

    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
        ' Re-enabling makes the date editable too, which is why the Edit branch resets it.
        dt_Arg_Date.ReadOnly = Not bEnable
        txt_Descr.ReadOnly = Not bEnable
    End Sub

    Private Sub EnableNavigation()
        Dim n As Integer = If(IDs Is Nothing, 0, IDs.Length)
        ' With two dates at index 1, First and Previous are on and Next and Last are off; at -1,
        ' only Next and Last are on.
        Toolbar1.FirstEnabled = n > 0 And CurrentIndex > 0
        Toolbar1.PreviousEnabled = Toolbar1.FirstEnabled
        Toolbar1.NextEnabled = CurrentIndex < n - 1
        Toolbar1.LastEnabled = Toolbar1.NextEnabled
    End Sub

    Private Sub ShowRec()
        Toolbar1.TotalRec = If(IDs Is Nothing, 0, IDs.Length)
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

    Private Sub frm_EditTorlafen_Argies_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F2 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSave)
            ' Only F10 and F1 set Handled.
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagHelp)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSearch)
        End If
    End Sub

End Class
