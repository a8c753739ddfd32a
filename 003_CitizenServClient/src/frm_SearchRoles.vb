' Provides a role search window in which criteria on one tab (name text, application and result
' count) filter roles, which are loaded through DAL.Load_Data into a GridEX on the results tab.
' ShowData is the single reload path. Form load, Search, Refresh, bulk deletion and a modal
' frm_EditRole that reports changes all call it, and afterwards it reselects the role that was
' current. Editing hands that dialog every role ID in grid order. Bulk deletion is added to a menu
' only when HasAction accepts the delete action.
Option Explicit On
Imports CitizenServ.Objects
Imports Janus.Windows

Public Class frm_SearchRoles
    ''' <summary>
    ''' Holds the applications bound as cmb_Application's data source for as long as the form is
    ''' open.
    ''' </summary>
    Private Apps() As CitizenServ.Objects.Application

    Private Sub frm_SearchActions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' With no entry selected the count text is normally empty, so the first ShowData call
        ' falls to the non-numeric branch and uses the 1000000 limit.
        cmb_Count.SelectedIndex = -1
        LoadApps()
        'Initialize grid
        ShowData()
        ' Without this the form offers no bulk delete, because Mass_Del is reachable only through
        ' this menu item.
        If HasAction(ACTIONS.DELETE) Then  'DELETE
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", New EventHandler(AddressOf Mass_Del))
        End If
        ' Opening on the results tab also raises SelectedIndexChanged when the index changes,
        ' which sets the card and edit buttons.
        TabControl1.SelectedIndex = 1

    End Sub

    Private Sub Mass_Del(ByVal sender As Object, ByVal s As EventArgs)

        ' Nothing is deleted unless the user answers Yes.
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim row As GridEX.GridEXRow
                Dim l_Roles As Role
                ' Each selected row is deleted on its own. If one fails, earlier deletions stay
                ' and the grid is reloaded after the error is shown.
                For i As Integer = 0 To GridEX1.SelectedItems.Count - 1
                    row = GridEX1.SelectedItems(i).GetRow
                    If Not row Is Nothing Then
                        l_Roles = row.DataRow
                        'Delete
                        DAL.Provide_Data.DeleteSqlRole(l_Roles.RoleID, Nothing, Nothing)
                    End If
                Next
                ShowData()
            Catch ex As Exception
                ' InStr returns a position above zero when the foreign key text appears, and VB
                ' treats that as True. Such a failure means the role is still referenced, so the
                ' user gets a specific message instead of the raw exception text.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
                End If
                ShowData()
            End Try
        End If
    End Sub
    Private Sub LoadApps()
        ' Loads every application with empty filters and -1.
        Apps = DAL.Load_Data.LoadAllApplicationFromDb("", "", "", "", "", "", -1).ToArray

        cmb_Application.DisplayMember = "AppText"
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DataSource = Apps
        ' Binding a data source selects the first item, so the selection is cleared and ShowData
        ' sees -1 and applies no application filter.
        cmb_Application.SelectedIndex = -1
        cmb_Application.Text = ""
    End Sub

    Private Sub ShowData()
        Dim lCount As Integer
        Dim lID As Long = -1

        ' The current role's ID is remembered before the reload so it can be found again
        ' afterwards, and -1 means no row was current.
        Dim row As GridEX.GridEXRow = GridEX1.GetRow
        If Not row Is Nothing Then
            lID = row.Cells("RoleID").Value
        End If

        Dim lName As String = txt_Name.Text
        Dim lAppID As String = ""
        If cmb_Application.SelectedIndex <> -1 Then lAppID = cmb_Application.SelectedValue
        Try
            ' For example, "500" gives 500, empty text gives 1000000, and a numeric text too large
            ' for Int32 makes Convert throw, which falls back to 50.
            If IsNumeric(cmb_Count.Text) Then
                lCount = Convert.ToInt32(cmb_Count.Text)
            Else
                lCount = 1000000
            End If
        Catch ex As Exception
            lCount = 50
        End Try

        Try
            Dim l_Roles() As Role
            ' If loading fails, the error is shown and the grid keeps its previous data source.
            l_Roles = DAL.Load_Data.LoadAllRoleFromDb("", lName, lAppID, lCount).ToArray

            'Load Collection
            Dim lAccountingAccountCollection As New RoleCollection
            lAccountingAccountCollection.AddArray(l_Roles)

            'Bind GridEX
            GridEX1.DataSource = lAccountingAccountCollection
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." + vbCrLf + "[" + ex.Message + "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If lID <> -1 Then
            ' Moves the current row back to the remembered role if that role is still in the new
            ' results.
            GridEX1.Find(GridEX1.RootTable.Columns("RoleID"), GridEX.ConditionOperator.Equal, lID, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Card view and editing are available only on the results tab, and switching to the
        ' criteria tab puts focus in the name box.
        tbt_Card.Enabled = TabControl1.SelectedIndex = 1
        tbt_Edit.Enabled = TabControl1.SelectedIndex = 1
        If TabControl1.SelectedIndex = 0 Then txt_Name.Focus()
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""

        cmb_Application.SelectedIndex = -1
        cmb_Application.Text = ""

        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Toolbar buttons are told apart only by their Tag strings, so a button with any other tag
        ' does nothing.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = GridEX.View.TableView Then
                GridEX1.View = GridEX.View.CardView
            Else
                GridEX1.View = GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditRecord()
        ElseIf e.Button.Tag = "NEW" Then
            NewRecord()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            CitizenServ.Client.API.ShowHelp("manage")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    Private Sub EditRecord()
        Dim row As GridEX.GridEXRow = GridEX1.GetRow

        If row Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        'Load all ids
        Dim l_IDs(GridEX1.RowCount - 1) As Integer

        For i As Integer = 0 To GridEX1.RowCount - 1
            l_IDs(i) = GridEX1.GetRow(i).Cells("RoleID").Value
        Next

        Dim l_Role As Role = row.DataRow
        Try
            Using frm As New frm_EditRole
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = l_IDs
            frm.PreloadData()
            frm.InitData(l_Role.RoleID)
            ' The cursor is restored before the modal dialog opens, and the Catch block restores
            ' it if setup fails.
            Me.Cursor = Cursors.Default
            Dim res As DialogResult = frm.ShowDialog(Me)

            ' The grid is reloaded only when the dialog reports changes, which avoids a needless
            ' query.
            If frm.ChangesMade Then
                'refresh data
                ShowData()
            End If
            End Using


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." + vbCrLf + "[" + ex.Message + "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NewRecord()
        Try
            Using frm As New frm_EditRole
            frm.PreloadData()
            ' Passes -1 instead of a role ID, after the same PreloadData step that EditRecord
            ' uses.
            frm.InitData(-1)
            Dim res As DialogResult = frm.ShowDialog(Me)

            If frm.ChangesMade Then
                'refresh data
                ShowData()
            End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." + vbCrLf + "[" + ex.Message + "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub frm_SearchUsers_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then TabControl1.SelectedIndex = 0
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then CitizenServ.Client.API.ShowHelp("manage")
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditRecord()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F1 Then CitizenServ.Client.API.ShowHelp("manage")

    End Sub

    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        ' Marking every key press as handled blocks typing, so an application can only be picked
        ' from the list, and SelectedIndex and SelectedValue stay consistent for ShowData's
        ' filter.
        e.Handled = True
    End Sub

End Class
