' Searches work types in the database by name text, department and a maximum result count, shows
' them in a grid, and lets the user create, edit or mass-delete them depending on the user's
' actions. ShowData is the single refresh path: load, search, toolbar refresh, deletion and any
' edit or new dialog that reports ChangesMade all call it. The grid's DataSource is an array of
' WorkType objects, so each grid row's DataRow is a WorkType, and that is how deletion and editing
' reach the WTypeID. Load fills the count list before ShowData reads it, and Read_Actions runs
' last to control the delete menu and the New and Edit buttons.
Imports CitizenServ.Objects
Imports Janus.Windows.GridEX
Public Class frm_SearchWorkType

    ''' <summary>
    ''' Runs once when the form opens: the criteria controls are set up first, an initial search
    ''' fills the grid, the results tab is shown, and only then are the user's actions applied.
    ''' </summary>
    Private Sub frm_SearchWorkType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmb_WDeptID.Init("WDept", False, "", "", "")

        '-----------------------------------------------------------
        'Προσθέτουμε τα διαθέσιμα πλήθη
        '-----------------------------------------------------------
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' With no item selected the count text is empty, which is not numeric, so the first
        ' ShowData asks for up to 1000000 rows rather than any of the listed sizes.
        cmb_Count.SelectedIndex = -1

        '-----------------------------------------------------------
        'Δείχνουμε τα στοιχεία της Βάσης
        '-----------------------------------------------------------
        ShowData()

        '-----------------------------------------------------------
        'Ανοίγουμε την κατάλληλη καρτέλα και εμφάνιζουμε τα αποτελέσματα
        '-----------------------------------------------------------
        TabControl1.SelectedIndex = 1

        '-----------------------------------------------------------
        'Read user Actions
        '-----------------------------------------------------------
        Read_Actions()
    End Sub

    ''' <summary>
    ''' Context-menu handler attached in Read_Actions. It deletes each selected grid row one at a
    ''' time by its WTypeID and then reloads the grid.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As System.Object, ByVal s As System.EventArgs)
        Dim k As Integer
        Dim row As Janus.Windows.GridEX.GridEXRow
        Dim loc_worktype As WorkType


        '-------------------------------------------------
        'Μήνυμα επιβεβαίωσης διαγραφής
        '-------------------------------------------------
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", _
                   System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            ' A single Try covers the whole loop, so if one deletion throws, the remaining
            ' selected rows are not attempted, rows already deleted stay deleted, and ShowData is
            ' skipped.
            Try

                '---------------------------------------------------------------
                'Περνάμε μέσα από όλα τα επιλεγμένα elements
                '---------------------------------------------------------------
                For k = 0 To Me.GridEX1.SelectedItems.Count - 1

                    '-----------------------------------------------
                    'Βρίσκουμε την άμεση αναφορά στην εγγραφή
                    '-----------------------------------------------
                    row = Me.GridEX1.SelectedItems(k).GetRow

                    '-----------------------------------------------
                    'Αν όντως υπάρχει μία τέτοια εγγραφή
                    '-----------------------------------------------
                    If Not row Is Nothing Then
                        '------------------------------------
                        'Παίρνουμε το αντικεμενικό object
                        '------------------------------------
                        loc_worktype = row.DataRow
                        '----------------------------------------------------
                        'Διαγράφουμε από τη Βάση την τρέχουσα εγγραφή
                        '-----------------------------------------------------
                        CitizenServ.DAL.Provide_Data.DeleteSqlWorkType(loc_worktype.WTypeID)
                    End If
                Next

                '----------------------------------------------------
                'Ανανεώνουμε τα στοιχεία
                '----------------------------------------------------
                ShowData()

            Catch ex As Exception

                ' The database error text is matched as a substring. A foreign-key conflict gets a
                ' short "record in use" message, and any other error shows the raw exception
                ' message.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
                End If
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Called once at the end of Load. The menu item is appended, so calling this again would add a
    ''' second delete entry. The New and Edit buttons are set in both branches, so their state
    ''' always follows the current actions.
    ''' </summary>
    Private Sub Read_Actions()
        '-------------------------------------
        'User Action for 'Content Menu Delete'
        '-------------------------------------
        If API.HasAction(0) = True Then
            ' The handler is wired here at run time, so without this action the delete entry does
            ' not exist at all.
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)
        End If
        '----------------------------------------
        'User Action for 'Toolbar buttons 'New'
        '----------------------------------------
        If API.HasAction(5) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If
        '----------------------------------------
        'User Action for 'Toolbar buttons 'Edit'
        '----------------------------------------
        If API.HasAction(6) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid from the current criteria while keeping the user's place. It remembers the
    ''' WTypeID of the current row, replaces the DataSource, then looks for that ID among the new
    ''' rows. Search errors are shown in a message box instead of being passed to the caller.
    ''' </summary>
    Private Sub ShowData()
        Dim loc_current_ID As Long = -1
        Dim row As Janus.Windows.GridEX.GridEXRow
        Dim count As Integer
        Dim loc_dept_id As String
        '-----------------------------------------------------
        'Κρατάμε το ID της τρέχουσας εγγραφής
        '-----------------------------------------------------
        row = GridEX1.GetRow

        If row Is Nothing = False Then

            ' -1 remains as the "no current row" marker and is replaced only when the grid already
            ' has a current row, so the first load skips the repositioning step.
            loc_current_ID = row.Cells("WTypeID").Value

        End If

        loc_dept_id = ""

        '--------------------------------
        'Πλήθος Αποτελεσμάτων
        '--------------------------------
        Try
            ' For example, "500" gives 500, and empty or non-numeric text gives 1000000. Text that
            ' IsNumeric accepts but Convert.ToInt32 rejects, such as a fraction or a value beyond
            ' Integer range, throws and falls back to 50.
            If IsNumeric(Me.cmb_Count.Text) = True Then
                count = Convert.ToInt32(Me.cmb_Count.Text)
            Else
                count = 1000000
            End If
        Catch ex As Exception
            count = 50
        End Try

        ' An unselected department becomes an empty string, passed in the same position as a real
        ' department ID.
        If cmb_WDeptID.BoundID Is Nothing = True Then
            loc_dept_id = ""
        Else
            loc_dept_id = cmb_WDeptID.BoundID
        End If


        '-----------------------------------------------------------
        'Εκτελούμε την SQL και γεμίζουμε το DataGrid
        '-----------------------------------------------------------
        Try
            ' The loader's result is turned into an array before binding. On failure the
            ' assignment is never reached, so the previous results stay bound and the error text
            ' is shown.
            Dim wt_array() As WorkType = DAL.Load_Data.LoadAll_WorkType_FromDb("", txt_Name.Text, loc_dept_id, count).ToArray
            GridEX1.DataSource = wt_array

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        '-----------------------------------------------------------------------------------------
        'Επανατοποθετουμέ το δείκτη στην εγγραφή που ήταν πριν την ανανέωση
        '-----------------------------------------------------------------------------------------
        If loc_current_ID <> -1 Then
            ' Moves the current row back to the remembered WTypeID among the reloaded rows.
            GridEX1.Find(GridEX1.RootTable.Columns("WTypeID"), ConditionOperator.Equal, loc_current_ID, -1, 1)

        End If

    End Sub

    ''' <summary>
    ''' Runs the search with the current criteria and switches to the results tab, the same tab Load
    ''' opens on.
    ''' </summary>
    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1

    End Sub
    ''' <summary>
    ''' Selecting the criteria tab, by click or by F8, puts the cursor in the name box.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            Me.txt_Name.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Resets only the criteria, and the grid keeps its results until the next search. Clearing
    ''' both BoundText and BoundID makes the next ShowData treat the department as unselected, and
    ''' the empty count text again means up to 1000000 rows.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click

        txt_Name.Text = ""
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
        cmb_WDeptID.BoundText = ""
        cmb_WDeptID.BoundID = Nothing

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Buttons are told apart by their Tag strings. CARD switches between table and card views
        ' without reloading data.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = View.TableView Then
                GridEX1.View = View.CardView
            Else
                GridEX1.View = View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditWorkType()

        ElseIf e.Button.Tag = "NEW" Then
            NewWorkType()

        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()

        ElseIf e.Button.Tag = "HELP" Then
            API.ShowHelp("Gen_Form")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the current grid row. Along with that row's WTypeID, it passes the
    ''' IDs of all grid rows in grid order and the current position, so the dialog receives the
    ''' whole result list.
    ''' </summary>
    Private Sub EditWorkType()
        Dim count As Integer
        Dim ids() As Integer
        Dim row As Janus.Windows.GridEX.GridEXRow
        Dim loc_worktype As WorkType

        row = GridEX1.GetRow
        '-------------------------------------
        'Αν δεν έχει επιλεγεί κάποια εγγραφή
        '-------------------------------------
        If row Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        '------------------------------------------------------
        'dimensioning και  χτίζουμε τον πίνακα των I.D
        '------------------------------------------------------
        ReDim ids(GridEX1.RowCount - 1)
        For count = 0 To GridEX1.RowCount - 1
            ids(count) = GridEX1.GetRow(count).Cells("WTypeID").Value
        Next

        loc_worktype = row.DataRow


        Try
            '----------------------------------------------
            'Δημιουργούμε ένα instance της φόρμας Τύπου Αιτήματος
            '----------------------------------------------
            Dim frm As New frm_EditWorkType
            ' GridEX1.Row is the current row's position, and it is read from the same grid that
            ' filled ids.
            frm.CurrentIndex = GridEX1.Row
            '------------------------------------------------
            'Περνάμε το array τον IDs στη φόρμα Τύπου Αιτήματος
            '------------------------------------------------
            frm.IDs = ids
            ' Preload_Data is called before InitData, the same order NewWorkType uses.
            frm.Preload_Data()
            frm.InitData(loc_worktype.WTypeID)
            '----------------------------------------------
            'Ανοίγουμε την φόρμα καταχώρησης Τύπου Αιτήματος
            '----------------------------------------------
            Me.Cursor = Cursors.Default
            ' The wait cursor is cleared before the modal dialog opens, and also in the Catch, so
            ' it is reset whether preparation succeeds or throws.
            Dim result As DialogResult = frm.ShowDialog(Me)
            '----------------------------------------------------------
            'Αν είχαμε αλλαγές τότε ξαναδιαβάζουμε τη Βάση
            '-----------------------------------------------------------
            If frm.ChangesMade = True Then
                ' The grid is reloaded only when the dialog reports changes, and ShowData then
                ' puts the current row back by WTypeID.
                ShowData()
            End If
            frm.Dispose()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the same edit dialog with -1 in place of an existing WTypeID and without the ID list
    ''' or position that EditWorkType supplies, so it needs no selected row.
    ''' </summary>
    Private Sub NewWorkType()

        Try
            '----------------------------------------------
            'Δημιουργούμε ένα instance της φόρμας Τύπου Αιτήματος
            '----------------------------------------------
            Dim frm As New frm_EditWorkType
            frm.Preload_Data()
            frm.InitData(-1)
            '----------------------------------------------
            'Ανοίγουμε την φόρμα καταχώρησης Τύπου Αιτήματος
            '----------------------------------------------
            Dim result As DialogResult = frm.ShowDialog(Me)
            '----------------------------------------------------------
            'Αν είχαμε αλλαγές τότε ξαναδιαβάζουμε τη Βάση
            '-----------------------------------------------------------
            If frm.ChangesMade = True Then
                ShowData()
            End If
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' F8 jumps back to the criteria tab and Escape closes the form.
    ''' </summary>
    Private Sub frm_SearchWorkType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the grid edits the current row. With no current row, EditWorkType returns at
    ''' once.
    ''' </summary>
    Private Sub GridEX1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditWorkType()
    End Sub

    ''' <summary>
    ''' Escape is handled here too, so it closes the form while the grid has focus.
    ''' </summary>
    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

End Class
