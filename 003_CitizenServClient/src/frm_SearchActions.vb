' Lets a user search stored actions by name text and chosen application, capped at a chosen row
' count, and shows the results in a Janus GridEX grid, from which rows can be edited or deleted.
' ShowData is the central refresh: form load, the search button, the refresh toolbar button, mass
' delete and an edit that made changes all call it. After rebinding, it reselects the row that was
' current before, matched by ActionID. Apps is loaded once at form load and is the data source of
' the application combo, whose AppID value feeds the search filter. Tab index 1 holds the results;
' tab 0 holds the search fields.
Imports CitizenServ.BLL
Imports CitizenServ.Objects
Imports CitizenServ.DAL.Load_Data
Imports CitizenServ.DAL.Provide_Data
Imports System.Data.SqlClient

Public Class frm_SearchActions
    ''' <summary>
    ''' Application list filled by LoadApps and bound to cmb_Application, so SelectedValue yields an
    ''' AppID.
    ''' </summary>
    Dim Apps As Objects.Application()

    Private Sub frm_SearchActions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' No count is preselected, so ShowData uses its default cap until the user picks or types
        ' one.
        cmb_Count.SelectedIndex = -1

        LoadApps()
        ShowData()

        ' The delete menu entry is added only when HasAction(0) returns true; Mass_Del is wired
        ' here rather than through Handles.
        If HasAction(0) Then mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)

        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub LoadApps()
        Apps = LoadAllApplicationFromDb("", "", "", "", "", "", -1).ToArray
        cmb_Application.DisplayMember = "AppText"
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DataSource = Apps
        ' Clearing the selection and text after binding leaves the combo empty, so the first
        ' search is not filtered by application.
        cmb_Application.SelectedIndex = -1
        cmb_Application.Text = ""
    End Sub

    Private Sub Mass_Del(ByVal sender As Object, ByVal s As System.EventArgs)
        ' Nothing is deleted unless the user answers Yes to the confirmation.
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim i As Integer
        Dim dr As Janus.Windows.GridEX.GridEXRow
        Dim Act As Objects.Action

        Try
            ' Each selected grid item is deleted one at a time by its ActionID. An exception ends
            ' the loop, so earlier deletions stay and ShowData is skipped.
            For i = 0 To GridEX1.SelectedItems.Count - 1
                dr = GridEX1.SelectedItems(i).GetRow
                If Not dr Is Nothing Then
                    Act = dr.DataRow
                    DeleteSqlAction(Act.ActionID, Nothing, Nothing)
                End If
            Next
            ShowData()
        Catch ex As Exception
            ' A foreign-key constraint message means the action is still referenced elsewhere, so
            ' a specific "record in use" message replaces the raw error text.
            If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") Then
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

    Private Sub ShowData()
        ' Remembers the current row's ActionID so the same row can be reselected after the grid is
        ' rebound; -1 means no row was current.
        Dim ID As Long = -1
        Dim dr As Janus.Windows.GridEX.GridEXRow
        dr = GridEX1.GetRow
        If Not dr Is Nothing Then
            ID = dr.Cells("ActionID").Value
        End If

        Dim SearchName As String = txt_Name.Text
        Dim AppID As String = ""
        Dim ActCol As ActionCollection
        Dim ActArray() As Objects.Action

        If cmb_Application.SelectedIndex <> -1 Then AppID = cmb_Application.SelectedValue

        ' Numeric text becomes the cap, so "500" gives 500. Blank or non-numeric text gives
        ' 1000000. A number too large for Int32, such as "99999999999", makes Convert throw, and
        ' the cap falls back to 50.
        Dim MaxCount As Integer
        Try
            If IsNumeric(cmb_Count.Text) Then
                MaxCount = Convert.ToInt32(cmb_Count.Text)
            Else
                MaxCount = 1000000
            End If
        Catch ex As Exception
            MaxCount = 50
        End Try


        Try
            ' Only the name text and AppID are passed as criteria; AppID stays empty when no
            ' application is selected.
            ActArray = LoadAllActionFromDb("", SearchName, AppID, "", MaxCount).ToArray
            ActCol = New ActionCollection

            ActCol.AddArray(ActArray)
            GridEX1.DataSource = ActCol

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If Not ID = -1 Then
            ' Reselects the previously current action if it is still among the results.
            GridEX1.Find(GridEX1.RootTable.Columns("ActionID"), Janus.Windows.GridEX.ConditionOperator.Equal, ID, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The card-view and edit buttons are enabled only on the results tab.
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

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If

        ElseIf e.Button.Tag = "EDIT" Then
            EditAction()
        ElseIf e.Button.Tag = "NEW" Then

        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            ShowHelp("manage")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    Private Sub EditAction()
        Dim i As Integer
        Dim dr As Janus.Windows.GridEX.GridEXRow
        dr = GridEX1.GetRow
        If dr Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' Collects the ActionIDs of all grid rows in display order, so the edit form can move
        ' through the result set starting from CurrentIndex.
        Dim IDs(GridEX1.RowCount - 1) As Integer
        For i = 0 To GridEX1.RowCount - 1
            IDs(i) = GridEX1.GetRow(i).Cells("ActionID").Value
        Next

        Dim Actn As Objects.Action = dr.DataRow

        Try
            Dim f As New frm_EditAction
            f.CurrentIndex = GridEX1.Row
            f.IDs = IDs
            ' PreloadData runs before InitData and ShowDialog, and the results are reloaded only
            ' when the dialog reports changes.
            f.PreloadData()
            f.InitData(Actn.ActionID)

            Me.Cursor = Cursors.Default
            Dim c As DialogResult = f.ShowDialog(Me)
            If f.ChangesMade Then ShowData()
            f.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchUsers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            ShowHelp("manage")
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditAction()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            ShowHelp("manage")
        End If
    End Sub

    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        ' Swallowing every key press blocks typing into the application combo, so a value can only
        ' be chosen from the list.
        e.Handled = True
    End Sub
End Class
