' Edit form for one subfolder record: it loads a record by key, shows its description and parent
' folder, saves it as an insert or an update, deletes it, and steps through a list of keys set by
' the caller. The caller fills IDs and CurrentIndex and then calls InitData with a key. Each
' navigation step calls CheckForChanges, moves CurrentIndex, reloads through InitData(Integer) and
' refreshes the toolbar. Changed tracks unsaved edits to the shown record, while ChangesMade tells
' the caller that the table was altered.
Imports CitizenServ.Objects
Imports CitizenServ.DAL
Imports CitizenServ.BLL


Public Class frm_EditSubFolder
    Inherits frm_EditBase

    ''' <summary>
    ''' Record keys in navigation order. Nothing turns off all navigation buttons, and saving a new
    ''' record appends its returned key here.
    ''' </summary>
    Public IDs() As Integer
    ''' <summary>
    ''' Zero-based position in IDs of the shown record. NewRecord sets it to -1 while an unsaved
    ''' entry is being typed.
    ''' </summary>
    Public CurrentIndex As Integer

    '********************************************************************
    'Οταν αλλάζει κάποιο στοιχείο το Changed γίνεται true 
    'και όταν φορτώνει νέα εγγραφή γίνεται false
    'Χρησιμοποιείται για να ελέγξει αν υπάρχουν μη αποθηκευμένες
    'αλλαγές και ρωτά το χρήστη για αποθήκευση πριν αλλάξει εγγραφή
    '********************************************************************

    Public Changed As Boolean = False

    '*********************************************************************
    'Το ChangesMade ξέρει αν έγινε κάποια αλλαγή στον πίνακα
    'έτσι ώστε να επαναφορτώσει και να ενημερώσει τη φόρμα
    '*********************************************************************

    Public ChangesMade As Boolean = False
    

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Load From Master"

    ''' <summary>
    ''' The key is passed to the loader as a string, with empty filters and -1. Exactly one match
    ''' fills the fields read-only. Zero or several matches clear the fields and leave them
    ''' editable, as for a new entry. Changed is reset in both cases.
    ''' </summary>
    Public Overloads Sub InitData(ByVal pID As Integer)
        Me.Cursor = Cursors.WaitCursor

        ' get sql data source

        Dim tmpSrc As SubFolder() = _
                Load_Data.LoadAllSubFolderFromDb(CType(pID, String), _
                                             "", "", -1).ToArray

        If tmpSrc.Length = 1 Then
            InitData(tmpSrc(0))

            Changed = False
            EnableFields(False)

        Else
            Dim tmp As SubFolder = Nothing
            InitData(tmp)
            Changed = False
            EnableFields(True)
        End If

        Me.Cursor = Cursors.Default
        txt_Descr.Focus()

    End Sub

    ''' <summary>
    ''' Fills the controls from o, or clears them when o is Nothing. The folder combo is initialised
    ''' again on every call, before its bound text and ID are set. It ends by refreshing the
    ''' navigation buttons and the record counter.
    ''' </summary>
    Public Overloads Sub InitData(ByVal o As SubFolder)

        Read_Actions()
        cmb_Folder.Init("Folder", False, "", "", "")

        If Not o Is Nothing Then
            txt_ID.Text = o.SF_ID
            txt_Descr.Text = o.SF_Descr
            cmb_Folder.BoundText = o.F_Descr
            cmb_Folder.BoundID = o.F_ID
        Else
            txt_ID.Text = ""
            txt_Descr.Text = ""
            cmb_Folder.BoundText = ""
            cmb_Folder.BoundID = Nothing
        End If


        EnableNavigation()
        ShowRec()

    End Sub

#End Region

#Region "Save Data .."

    Public Overrides Function SaveRecord() As Boolean

        Dim o As New SubFolder

        Try

            ' An empty txt_ID means the record has never been saved, so it is an insert.
            If txt_ID.Text = "" Then
                ' add
                o.SF_ID = txt_ID.Text
                o.SF_Descr = txt_Descr.Text
                o.F_ID = cmb_Folder.BoundID

                ' The value returned by Save_Data is taken as the new key. It is written back to
                ' txt_ID, so the Save toolbar case can reload the record with CInt(txt_ID.Text).
                Dim n As Integer = BR_SubFolder.Save_Data(o)
                txt_ID.Text = n
                o.SF_ID = txt_ID.Text


                ' If IDs holds 3 keys, ReDim Preserve IDs(3) gives 4 slots, the new key goes to
                ' index 3 and CurrentIndex becomes 3. If IDs is Nothing, ReDim IDs(0) gives a
                ' single slot at index 0.
                If IDs Is Nothing Then
                    ReDim IDs(0)
                Else
                    ReDim Preserve IDs(IDs.Length)
                End If
                IDs(IDs.Length - 1) = n
                CurrentIndex = IDs.Length - 1
            Else
                ' update
                o.SF_ID = txt_ID.Text
                o.SF_Descr = txt_Descr.Text
                o.F_ID = cmb_Folder.BoundID
                BR_SubFolder.Save_Data(o)
            End If

            ' Set after both inserts and updates. A thrown error skips this line and returns
            ' False.
            ChangesMade = True
            Return True

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbNewLine & vbNewLine & ex.Message, _
                "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

#End Region

#Region " Toolbar actions.. "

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
                ' Shortcut keys reach this handler directly, so the Edit button's state is checked
                ' here.
                If Toolbar1.bt_Edit.Enabled Then
                    EnableFields(True)
                End If

            Case API.ButtonTag.tagNew
                CheckForChanges()
                NewRecord()

            Case API.ButtonTag.tagSave
                ' After a successful save, the record is reloaded by its key. A single match puts
                ' the fields back to read-only.
                If SaveRecord() Then
                    InitData(CInt(txt_ID.Text))
                End If

            Case API.ButtonTag.tagClose
                Close()

            Case API.ButtonTag.tagSearch

                Me.Close()
                ' The keystroke is sent after the form is closed, so it goes to whichever window
                ' is active next.
                SendKeys.Send("{F8}")

            Case API.ButtonTag.tagHelp
                Call API.ShowHelp("Gen_Form")
        End Select

    End Sub

    Private Sub NewRecord()

        ' This check makes the F3 shortcut follow the state of the New button.
        If Toolbar1.bt_New.Enabled Then

            Dim obj As SubFolder = Nothing
            InitData(obj)
            Changed = False
            EnableFields(True)
            ' With index -1 and 3 keys, First and Previous are off, and Next and Last are on
            ' because -1 < 2. MoveNext then loads IDs(0).
            CurrentIndex = -1
            EnableNavigation()
            txt_Descr.Focus()

        End If
    End Sub

    Private Sub DeleteRecord()

        ' Only saved records can be deleted. A successful delete sets ChangesMade and closes the
        ' form.
        If txt_ID.Text = "" Then

            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", _
            "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If result <> DialogResult.Yes Then
            Exit Sub
        End If

        Try

            CitizenServ.DAL.Provide_Data.DeleteSqlSubFolder(txt_ID.Text, "")
            Dim o As New SubFolder
            o.SF_ID = txt_ID.Text
            ChangesMade = True
            Close()

        Catch ex As Exception
            ' A database error whose text contains this foreign-key constraint message is shown as
            ' "record in use". Other errors show their raw message.
            If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then

                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", _
                    "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The outer test avoids reloading when the form is already at the target. The test is made
    ''' again after CheckForChanges, before the index moves.
    ''' </summary>
    Public Sub MoveFirst()

        If CurrentIndex <> 0 Then

            CheckForChanges()

            If CurrentIndex <> 0 Then
                CurrentIndex = 0
            End If

            InitData(IDs(CurrentIndex))
            EnableNavigation()

        End If

    End Sub

    Public Sub MoveLast()

        ' This relies on IDs being set. EnableNavigation turns this button off when IDs is
        ' Nothing.
        If CurrentIndex <> IDs.Length - 1 Then

            CheckForChanges()

            If CurrentIndex <> IDs.Length - 1 Then
                CurrentIndex = IDs.Length - 1
            End If

            InitData(IDs(CurrentIndex))
            EnableNavigation()

        End If

    End Sub

    Public Sub MoveNext()

        ' With 3 keys and CurrentIndex 1: 1 < 2, so the index becomes 2 and IDs(2) is loaded. Next
        ' is then turned off.
        If CurrentIndex < IDs.Length - 1 Then

            CheckForChanges()

            If CurrentIndex < IDs.Length - 1 Then
                CurrentIndex += 1
            End If

            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If

    End Sub

    Public Sub MovePrevious()

        If CurrentIndex > 0 Then

            CheckForChanges()

            If CurrentIndex > 0 Then
                CurrentIndex -= 1
            End If

            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If

    End Sub

    ''' <summary>
    ''' Switches between view and edit mode. txt_ID is never made editable.
    ''' </summary>
    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)

        Toolbar1.SaveEnabled = bEnable
        txt_Descr.ReadOnly = Not bEnable
        cmb_Folder.ReadOnly = Not bEnable

    End Sub

    ''' <summary>
    ''' First and Previous are on whenever the index is past 0. Next and Last are on whenever it is
    ''' before the last slot. With a single key at index 0, all four are off.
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
    ''' Routes keyboard shortcuts through the toolbar handler. Only F10 and F1 mark the key as
    ''' handled.
    ''' </summary>
    Private Sub frm_EditProt_SubFolder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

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

    Private Sub ShowRec()

        If IDs Is Nothing Then
            Toolbar1.TotalRec = 0

        Else
            Toolbar1.TotalRec = IDs.Length
        End If

        ' The zero-based index is passed as it stands, which is -1 while a new record is being
        ' entered.
        Toolbar1.CurrentRecord = CurrentIndex

    End Sub

#End Region


End Class
