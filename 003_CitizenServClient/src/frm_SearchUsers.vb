Imports CitizenServ.Objects
Imports CitizenServ.DAL
Imports CitizenServ.BLL
Imports Janus.Windows.GridEX

''' <summary>
''' Search screen for the users (Torlafen_User). New and Edit open the third tab with the user's
''' name, full name, password (the DAL stores it encrypted) and roles; saving goes through
''' BR_Torlafen_User, which refuses a new user whose name exists, then adds and removes the roles.
''' </summary>
Public Class frm_SearchUsers
    ''' <summary>
    ''' CurrUser is the user being edited on the third tab. Nothing means no edit is in progress,
    ''' and then selecting that tab starts a new user. bt_Save_Click sets it back to Nothing after a
    ''' successful save.
    ''' </summary>
    Private CurrUser As AppUser

    Private Sub frm_SearchUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        cmb_Count.SelectedIndex = -1
        ' Unlike the other toolbar actions, only the delete menu entry depends on a permission
        ' here.
        ShowData()
        If HasAction(Actions.DELETE) Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", New EventHandler(AddressOf Mass_Del))
        End If
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Each selected row's AppUser is removed by UserID through DeleteSqlAppUserTrans. An exception
    ''' ends the loop, leaving earlier deletions done and skipping the reload.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As Object, ByVal s As EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                For i As Integer = 0 To GridEX1.SelectedItems.Count - 1
                    Dim row As GridEXRow = GridEX1.SelectedItems(i).GetRow
                    If Not row Is Nothing Then
                        Dim u As AppUser = row.DataRow
                        Provide_Data.DeleteSqlAppUserTrans(u.UserID)
                    End If
                Next
                ShowData()
            Catch ex As Exception
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the users whose full name starts with the filter, keeping the current row.
    ''' </summary>
    Private Sub ShowData()
        ' The current UserID is kept across the reload so ShowData can return to that row; -1
        ' means none.
        Dim lID As Long = -1
        Dim row As GridEXRow = GridEX1.GetRow
        If Not row Is Nothing Then lID = row.Cells("UserID").Value

        ' The limit follows the same rule as the other search forms: numeric text is used as is,
        ' other text gives 1000000, and an Int32 overflow gives 50.
        Dim lCount As Integer
        Try
            If IsNumeric(cmb_Count.Text) Then
                lCount = Convert.ToInt32(cmb_Count.Text)
            Else
                lCount = 1000000
            End If
        Catch ex As Exception
            lCount = 50
        End Try

        Try
            ' Only the fourth filter, the full-name text, is filled; every other filter is passed
            ' empty.
            GridEX1.DataSource = Load_Data.LoadAllAppUserFromDb("", "", "", txt_Name.Text, "", "", lCount).ToArray
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If lID <> -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("UserID"), ConditionOperator.Equal, lID, -1, 1)
        End If
    End Sub

    ''' <summary>
    ''' Shows o (a new user when Nothing) on the third tab, with every role checked that it holds.
    ''' </summary>
    Private Sub EditUser(ByVal o As AppUser)
        Try
            ' A fresh AppUser has UserID Nothing. That skips the role lookup below and tells
            ' bt_Save_Click to take the id returned by Save_Data.
            If o Is Nothing Then o = New AppUser
            CurrUser = o
            ' Prefixing with "" shows a Nothing field as an empty text box.
            txt_UserName.Text = "" & o.UserName
            txt_UserFullName.Text = "" & o.UserFullName
            txt_UserPass.Text = "" & o.UserPass
            Dim Held As New List(Of Integer)
            If Not o.UserID Is Nothing Then
                ' Held collects the RoleIDs of the user's stored UserRole rows, queried by the
                ' UserID as a string.
                For Each ur As UserRole In Load_Data.LoadAllUserRoleFromDb(CStr(o.UserID), "", -1).ToArray
                    Held.Add(ur.RoleID)
                Next
            End If
            chk_Roles.Items.Clear()
            ' Every role is listed, and a role is checked when its RoleID is in Held. For example,
            ' with Held = {2, 5} and roles 1 to 5, only roles 2 and 5 start checked.
            For Each r As Role In Load_Data.LoadAllRoleFromDb("", "", "", -1).ToArray
                chk_Roles.Items.Add(r, Held.Contains(r.RoleID))
            Next
            ' CurrUser is set before the switch to tab 2. The SelectedIndexChanged handler
            ' therefore sees a user and does not call EditUser(Nothing) over it.
            TabControl1.SelectedIndex = 2
            txt_UserName.Focus()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Χρήστης...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the user (a new one gets its UserID back), then adds the newly checked roles and
    ''' removes the unchecked ones.
    ''' </summary>
    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        CurrUser.UserName = txt_UserName.Text
        CurrUser.UserFullName = txt_UserFullName.Text
        CurrUser.UserPass = txt_UserPass.Text
        Try
            ' n becomes the UserID only for a new user. For an existing user the returned value is
            ' ignored. The new id must be in place before the role rows below are read and
            ' written.
            Dim n As Integer = BR_Torlafen_User.Save_Data(CurrUser)
            If CurrUser.UserID Is Nothing Then CurrUser.UserID = n
            ' This is the role sync. Checked starts as the ticked RoleIDs. Each stored role still
            ' ticked is dropped from Checked, each stored role no longer ticked is deleted, and
            ' what remains is added. For example, stored {1, 3} and ticked {3, 4}: role 1 is
            ' deleted, 3 is kept and 4 is added.
            Dim Checked As New List(Of Integer)
            For Each r As Role In chk_Roles.CheckedItems
                Checked.Add(r.RoleID)
            Next
            For Each ur As UserRole In Load_Data.LoadAllUserRoleFromDb(CStr(CurrUser.UserID), "", -1).ToArray
                If Checked.Contains(ur.RoleID) Then
                    Checked.Remove(ur.RoleID)
                Else
                    Provide_Data.DeleteSqlUserRole(CurrUser.UserID, ur.RoleID)
                End If
            Next
            For Each RoleID As Integer In Checked
                Dim ur As New UserRole
                ur.UserID = CurrUser.UserID
                ur.RoleID = RoleID
                Provide_Data.AddSqlUserRole(ur)
            Next
            ' Clearing CurrUser makes the next visit to tab 2 start a new user.
            CurrUser = Nothing
            ShowData()
            TabControl1.SelectedIndex = 1
        Catch ex As Exception
            ' On failure CurrUser is kept and the editor stays open, so Save can be pressed again.
            ' If Save_Data already ran for a new user, UserID is set, so a retry saves that same
            ' user again instead of starting a new one.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbNewLine & vbNewLine & ex.Message, "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Edit and New are enabled only while the results tab is shown.
        ToolBarButton2.Enabled = TabControl1.SelectedIndex = 1
        ToolBarButton3.Enabled = TabControl1.SelectedIndex = 1
        If TabControl1.SelectedIndex = 0 Then txt_Name.Focus()
        ' Choosing the edit tab with no user in progress opens a blank new user.
        If TabControl1.SelectedIndex = 2 And CurrUser Is Nothing Then EditUser(Nothing)
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button.Tag = "CARD" Then
            GridEX1.View = IIf(GridEX1.View = View.TableView, View.CardView, View.TableView)
        ElseIf e.Button.Tag = "EDIT" Then
            Dim row As GridEXRow = GridEX1.GetRow
            ' row.DataRow is the AppUser object bound by ShowData's array.
            If Not row Is Nothing Then EditUser(row.DataRow)
        ElseIf e.Button.Tag = "NEW" Then
            EditUser(Nothing)
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            ShowHelp("manage")
        ElseIf e.Button.Tag = "CLOSE" Then
            Close()
        End If
    End Sub

    Private Sub frm_SearchUsers_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each key is tested separately: F8 goes to the filter tab, Escape closes the form, and F1
        ' opens help.
        If e.KeyCode = Keys.F8 Then TabControl1.SelectedIndex = 0
        If e.KeyCode = Keys.Escape Then Close()
        If e.KeyCode = Keys.F1 Then ShowHelp("manage")
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        Dim row As GridEXRow = GridEX1.GetRow
        If Not row Is Nothing Then EditUser(row.DataRow)
    End Sub

End Class
