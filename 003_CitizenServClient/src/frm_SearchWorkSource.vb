' Searches work-source records by name, shows them in a grid, and lets the user add, edit or
' bulk-delete them. ShowData is the one reload path: it reads the criteria, fills the grid with an
' array from Load_Data and puts the cursor back on the row that was current, by its T_ID. The
' toolbar, the double-click, the edit dialog and the delete action all return through it.
' Read_Actions must run once at load, because it is what attaches the delete menu item and sets
' the toolbar buttons by permission.
Imports CitizenServ.DAL, CitizenServ.Objects
Imports Janus.Windows.GridEX

Public Class frm_SearchWorkSource
    ''' <summary>
    ''' No count preset is selected, so cmb_Count.Text is empty and the first ShowData uses the
    ''' unbounded limit of 1000000. The results tab is then shown, and permissions are applied last.
    ''' </summary>
    Private Sub frm_SearchWorkSource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        cmb_Count.SelectedIndex = -1

        ShowData()
        TabControl1.SelectedIndex = 1

        Read_Actions()
    End Sub

    ''' <summary>
    ''' Reached only through the menu item that Read_Actions adds, so it exists only for users with
    ''' delete permission. It deletes one record per call, keyed by each selected row's T_ID.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As Object, ByVal s As EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = _
        Windows.Forms.DialogResult.Yes Then
            Try
                For k As Integer = 0 To (GridEX1.SelectedItems.Count - 1)
                    Dim x As GridEXRow = GridEX1.SelectedItems(k).GetRow
                    ' Selected items without a data row are skipped.
                    If Not x Is Nothing Then
                        Dim c As Table_TwoFields = x.DataRow
                        Provide_Data.DeleteSqlWorkSource(c.T_ID)
                    End If
                Next
                ShowData()
            Catch ex As Exception
                ' Deletion blocked by references is detected only by this text in the error
                ' message. The loop stops at the first failure and the grid is then reloaded, so
                ' rows deleted before it no longer appear.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", _
                   "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
                End If
                ShowData()

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds the delete menu item only when the user has that permission. Calling this twice would
    ''' add a duplicate item.
    ''' </summary>
    Private Sub Read_Actions()
        If HasAction(Actions.DELETE_RECORD) = True Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", New EventHandler(AddressOf Mass_Del))
        End If

        If HasAction(Actions.NEW_RECORD) = True Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If

        If HasAction(Actions.EDIT_RECORD) = True Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the current row's T_ID before reloading. For example, if the row with T_ID 42 was
    ''' current, Find puts the cursor back on 42 if that record is still in the new results.
    ''' </summary>
    Private Sub ShowData()
        Dim selID As Long = -1
        Dim x As GridEXRow = GridEX1.GetRow
        If Not x Is Nothing Then selID = x.Cells("T_ID").Value

        Dim iCount As Integer
        Try
            ' "500" gives 500, and empty or non-numeric text gives 1000000. Text that is numeric
            ' but too large for Int32, such as "99999999999", makes Convert throw, which gives 50.
            If IsNumeric(cmb_Count.Text) Then
                iCount = Convert.ToInt32(cmb_Count.Text)
            Else
                iCount = 1000000
            End If
        Catch ex As Exception
            iCount = 50
        End Try

        Try
            ' The first filter is always passed empty. Only the name text and the row limit vary.
            GridEX1.DataSource = _
            Load_Data.LoadAll_WorkSource_FromDb("", txt_Name.Text, iCount).ToArray
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & Chr(13) & Chr(10) & _
                            "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' -1 means no row was current before the reload.
        If selID <> -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("T_ID"), ConditionOperator.Equal, selID, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab 0 holds the search criteria, so the name box gets focus for typing.
        If TabControl1.SelectedIndex = 0 Then
            txt_Name.Focus()
        End If
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        ' Only clears the criteria. The grid keeps its rows until the next search.
        txt_Name.Text = ""
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Dispatches on the button's Tag string. Tags that match no branch do nothing.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = View.TableView Then
                GridEX1.View = View.CardView
            Else
                GridEX1.View = View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditWorkSource()
        ElseIf e.Button.Tag = "NEW" Then
            NewWorkSource()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            ShowHelp("Gen_Form")
        ElseIf e.Button.Tag = "CLOSE" Then
            Close()
        End If
    End Sub

    Private Sub EditWorkSource()
        Dim x As GridEXRow = GridEX1.GetRow

        If x Is Nothing Then Exit Sub
        Cursor = Cursors.WaitCursor

        ' Collects every grid row's T_ID in display order. Together with CurrentIndex, this lets
        ' the edit form move between the listed records.
        Dim IDs(GridEX1.RowCount - 1) As Integer
        For i As Integer = 0 To GridEX1.RowCount - 1
            IDs(i) = GridEX1.GetRow(i).Cells("T_ID").Value
        Next
        Dim c As Table_TwoFields = x.DataRow

        Try
            Dim frmNew As New frm_EditWorkSource
            frmNew.CurrentIndex = GridEX1.Row
            frmNew.IDs = IDs
            ' Existing records are opened by their T_ID, whereas NewWorkSource passes -1.
            frmNew.InitData(c.T_ID)
            Cursor = Cursors.Default

            Dim dlgR As DialogResult = frmNew.ShowDialog(Me)

            ' Reloads only when the dialog reports changes, so the current selection and position
            ' are kept otherwise.
            If frmNew.ChangesMade = True Then ShowData()
            frmNew.Dispose()

        Catch ex As Exception
            ' The cursor is reset here as well, because InitData can throw before the reset in the
            ' Try block runs.
            Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & Chr(13) & Chr(10) & _
                            "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NewWorkSource()
        Try
            Dim frmNew As New frm_EditWorkSource
            frmNew.InitData(-1)
            Dim dlgR As DialogResult = frmNew.ShowDialog(Me)

            If frmNew.ChangesMade = True Then ShowData()
            frmNew.Dispose()

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & Chr(13) & Chr(10) & _
                              "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchWorkSource_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 returns to the search criteria tab.
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditWorkSource()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' Escape closes the form here as well, when the grid has the focus.
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

End Class
