' Searches reports by title text with a row limit, shows them in a Janus GridEX grid, and opens
' frm_EditReport to edit an existing report or create a new one. ShowData is the one refresh path:
' it remembers the current ReportID, reloads through Load_Data, rebinds the grid and re-finds that
' row. Load, search, the refresh button, mass delete and any dialog that reports changes all end
' in ShowData. Apps holds the application list bound to cmb_Application. The delete menu entry
' exists only when API.HasAction(0) is true.
Imports CitizenServ.DAL
Imports CitizenServ.Objects

Public Class frm_SearchReports
    ''' <summary>
    ''' Filled in LoadReportTypes and used as the DataSource of cmb_Application.
    ''' </summary>
    Dim Apps() As Application

    Private Sub frm_Search_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' With no item selected the text is empty, so on first load ShowData's IsNumeric check
        ' fails and the limit falls back to 1000000.
        cmb_Count.SelectedIndex = -1
        LoadReportTypes()

        ShowData()

        ' Mass_Del is reachable only through this menu entry, so users without action 0 cannot
        ' bulk delete.
        If API.HasAction(0) Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)
        End If

        TabControl1.SelectedIndex = 1

    End Sub

    Private Sub Mass_Del(ByVal sender As Object, ByVal s As EventArgs)
        If System.Windows.Forms.MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                Dim X As Integer
                Dim Row As Janus.Windows.GridEX.GridEXRow
                Dim Rep As Report
                ' Rows that resolve to Nothing are skipped; the rest are cast to Report so their
                ' ReportID can be passed as a string.
                For X = 0 To GridEX1.SelectedItems.Count - 1
                    Row = GridEX1.SelectedItems(X).GetRow
                    If Not Row Is Nothing Then
                        Rep = Row.DataRow
                        ' An exception ends the loop, so earlier deletions stay done, later ones
                        ' are not tried, and the grid is not refreshed.
                        Provide_Data.DeleteSqlReport(CStr(Rep.ReportID), Nothing, Nothing)
                    End If
                Next
                Me.ShowData()
            Catch ex As Exception
                MessageBox.Show(ex.Message())
            End Try
        End If
    End Sub

    Private Sub LoadReportTypes()
        Try
            Apps = Load_Data.LoadAllApplicationFromDb("", "", "", "", "", "", -1).ToArray()
            cmb_Application.DisplayMember = "AppName"
            cmb_Application.ValueMember = "AppID"
            ' DisplayMember and ValueMember are set before DataSource so the binding uses AppName
            ' and AppID from the start.
            cmb_Application.DataSource = Apps
            ' Clearing both the index and the text leaves no application shown as chosen after
            ' binding.
            cmb_Application.SelectedIndex = -1
            cmb_Application.Text = ""

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message() & "]", "Πρόβλημα...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ShowData()
        ' -1 marks "no current row"; the id is read before the grid is rebound because rebinding
        ' replaces the rows.
        Dim _curInternalID As Long = -1
        Dim rw As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow

        If Not rw Is Nothing Then
            _curInternalID = rw.Cells("ReportID").Value
        End If
        Dim _RepTitle As String = txt_Name.Text

        Dim MaxCount As Integer
        Try
            ' "500" gives 500; empty or non-numeric text gives 1000000; "99999999999" passes
            ' IsNumeric but overflows Int32 in Convert, so the catch sets 50.
            If IsNumeric(cmb_Count.Text) Then
                MaxCount = Convert.ToInt32(cmb_Count.Text)
            Else
                MaxCount = 1000000
            End If
        Catch ex As Exception
            MaxCount = 50
        End Try
        Try
            Dim _Reports() As Report = Nothing
            _Reports = Load_Data.LoadAllReportsFromDb("", _RepTitle, "", "", MaxCount).ToArray()
            Dim _ReportCol As New ReportCollection
            ' Results are wrapped in a ReportCollection before binding; on failure the grid keeps
            ' its previous DataSource.
            _ReportCol.AddArray(_Reports)
            GridEX1.DataSource = _ReportCol
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message() & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Find moves to the row whose ReportID equals the remembered id; if that report is gone,
        ' no row matches.
        If Not _curInternalID = -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("ReportID"), Janus.Windows.GridEX.ConditionOperator.Equal, _curInternalID, -1, 1)
        End If

    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Card and edit buttons work only on tab 1, the results grid; tab 0 holds the criteria and
        ' gets focus on the name box.
        tbt_Card.Enabled = (TabControl1.SelectedIndex = 1)
        tbt_Edit.Enabled = (TabControl1.SelectedIndex = 1)

        If TabControl1.SelectedIndex = 0 Then
            txt_Name.Focus()
        End If
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click

        ' Only the criteria are reset; the grid stays as it is until the next search.
        txt_Name.Text = ""
        cmb_Application.SelectedIndex = -1
        cmb_Application.Text = ""

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their Tag string; a tag not listed here does nothing.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditAction()
        ElseIf e.Button.Tag = "NEW" Then
            NewAction()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            API.ShowHelp("SearchReports")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    Private Sub EditAction()

        Dim Row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If Row Is Nothing Then Exit Sub
        Cursor = Cursors.WaitCursor

        Dim AllIDS As Integer()
        ' Every grid row's ReportID is collected in display order and the current row index passed
        ' alongside, so the dialog knows the list and position it was opened from.
        ReDim AllIDS(Me.GridEX1.RowCount - 1)

        For I As Integer = 0 To Me.GridEX1.RowCount - 1
            AllIDS(I) = GridEX1.GetRow(I).Cells("ReportID").Value
        Next
        Dim pers As Report = Row.DataRow
        Try
            Dim f As New frm_EditReport()
            f.CurrentIndex = GridEX1.Row
            f.IDs = AllIDS
            ' PreloadData runs before InitData here and in NewAction.
            f.PreloadData()
            f.InitData(pers.ReportID)
            Cursor = Cursors.Default
            Dim dlgr As DialogResult = f.ShowDialog(Me)
            ' The grid is reloaded only when the dialog reports changes; the DialogResult itself
            ' is not used.
            If f.ChangesMade Then
                ShowData()
            End If
            f.Dispose()
        Catch ex As Exception
            ' Resetting here covers exceptions thrown before the cursor was restored at the normal
            ' path.
            Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message() & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub NewAction()
        Try
            Dim f As New frm_EditReport()
            f.PreloadData()
            ' -1 opens the dialog for a new report rather than an existing id.
            f.InitData(-1)
            Dim dlgr As DialogResult = f.ShowDialog(Me)
            If f.ChangesMade Then
                ShowData()
            End If
            f.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message() & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchUsers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 returns to the criteria tab, Escape closes the form and F1 opens help for this
        ' screen.
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("SearchReports")
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditAction()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' Escape inside the grid also closes the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        ' Marking every key press handled blocks typing, so an application can only be picked from
        ' the list.
        e.Handled = True

    End Sub
End Class
