' A search form for folders: loading fills the row-limit list, runs a first search, switches to
' the results tab and applies permission checks. ShowData is the one path that queries the data
' layer with the name filter and row limit, binds the result to the grid and then reselects the
' previously current folder by F_ID. Editing, creating, toolbar refresh and mass delete all end by
' calling ShowData so the grid reflects changes. Editing and creating both open frm_EditFolder
' modally and reload only when that form reports ChangesMade.
Imports Janus.Windows.GridEX

Public Class frm_SearchProt_Folder

    Private Sub frm_SearchProt_Folder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' With no item selected the combo text is empty, so the first ShowData takes the
        ' non-numeric branch and asks for up to 1000000 rows.
        cmb_Count.SelectedIndex = -1
        Call ShowData()
        Me.TabControl1.SelectedIndex = 1
        ' Read_Actions adds a menu item rather than toggling one, so it must run only once, here,
        ' or the delete entry would appear twice.
        Call Read_Actions()
    End Sub

    Private Sub Mass_Del(ByVal sender As Object, ByVal s As EventArgs)
        Dim iResp As Boolean = MessageBox.Show("Να διαγραφούν οι επιλεγμένοι Φάκελοι μαζί με τους Υποφακέλους τους;", "Διαγραφή...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes
        If iResp = True Then
            Try
                ' Each selected folder has its subfolders deleted before the folder itself; an
                ' exception stops the loop, keeps deletions already made and skips the ShowData
                ' refresh.
                For I As Integer = 0 To GridEX1.SelectedItems.Count - 1
                    Dim Row As Janus.Windows.GridEX.GridEXRow = GridEX1.SelectedItems(I).GetRow
                    If Not Row Is Nothing Then
                        Dim obj As CitizenServ.Objects.Folder = Row.DataRow
                        CitizenServ.DAL.Provide_Data.DeleteSqlSubFolder("", obj.F_ID) ' με το που διαγράψουμε τον φάκελο, θα διαγραφούν και οι υποφάκελοι του 
                        CitizenServ.DAL.Provide_Data.DeleteSqlFolder(obj.F_ID)
                    End If
                Next
                Call Me.ShowData()
            Catch ex As Exception
                ' Matching the foreign-key constraint text in the message separates "record in
                ' use" from any other failure.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
                End If
            End Try
        End If
    End Sub

#Region " Διαχείριση Ενεργειών "

    Private Sub Read_Actions()

        ' Action 0 adds the mass-delete menu entry, action 5 enables ToolBarButton1 and action 6
        ' enables ToolBarButton2.
        If API.HasAction(0) Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)
        End If

        If API.HasAction(5) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If

        If API.HasAction(6) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If
    End Sub

#End Region

    Private Sub ShowData()

        Dim iId As Long = -1, Count As Integer

        ' The current row's F_ID is saved before rebinding so the same folder can be found again
        ' afterwards; -1 means no row was current.
        Dim Row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If Not Row Is Nothing Then iId = Row.Cells("F_ID").Value

        Try
            ' For example "500" gives 500, an empty or non-numeric text gives 1000000, and a
            ' numeric text too large for Int32 makes Convert throw and falls back to 50.
            If IsNumeric(cmb_Count.Text) Then
                Count = Convert.ToInt32(cmb_Count.Text)
            Else : Count = 1000000
            End If
        Catch ex As Exception
            Count = 50
        End Try

        Try
            ' On failure the message is shown and the grid keeps whatever data it was bound to
            ' before.
            Dim ListOfFolderTypes() As Objects.Folder = CitizenServ.DAL.Load_Data.LoadAllFolderFromDb("", txt_Name.Text, Count).ToArray
            GridEX1.DataSource = ListOfFolderTypes
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Searches the F_ID column for the saved id to restore the user's position after the
        ' reload.
        If Not iId = -1 Then GridEX1.Find(GridEX1.RootTable.Columns("F_ID"), ConditionOperator.Equal, iId, -1, 1)
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        Me.TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab 0 holds the search criteria, so focus goes straight to the name box; F8 on the form
        ' switches to it.
        If TabControl1.SelectedIndex = 0 Then txt_Name.Focus()
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        cmb_Count.SelectedIndex = -1
        ' Only the criteria are reset; the grid keeps its rows until the next search.
        cmb_Count.Text = ""
    End Sub

#Region " Toolbar and shortcuts - Usefull Procedures "

    ' Δεδομένα από το Toolbar

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their Tag string; HELP does nothing.
        If e.Button.Tag = "CARD" Then
            ' CARD toggles the grid between the full list and a single-record view.
            If GridEX1.View = View.AllRecords Then GridEX1.View = View.SingleRecord Else GridEX1.View = View.AllRecords
        ElseIf e.Button.Tag = "EDIT" Then
            Call EditProt_Folder()
        ElseIf e.Button.Tag = "NEW" Then
            Call NewProt_Folder()
        ElseIf e.Button.Tag = "REFRESH" Then
            Call ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            Exit Sub
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    Private Sub EditProt_Folder()
        Dim Row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If Row Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' Snapshot of every grid row's F_ID in display order, passed with CurrentIndex so the edit
        ' form can step between rows.
        Dim ProtFolders As Integer()
        ReDim ProtFolders(GridEX1.RowCount - 1)
        For i As Integer = 0 To GridEX1.RowCount - 1
            ProtFolders(i) = GridEX1.GetRow(i).Cells("F_ID").Value
        Next

        Dim obj As CitizenServ.Objects.Folder = Row.DataRow


        Try
            Dim frm As New frm_EditFolder
            Dim rslt As DialogResult
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = ProtFolders
            frm.InitData(obj.F_ID)
            ' The wait cursor is cleared before the modal dialog opens, and the Catch clears it
            ' too if loading fails.
            Me.Cursor = Cursors.Default
            rslt = frm.ShowDialog(Me)
            ' The reload depends on ChangesMade, not on the dialog result.
            If frm.ChangesMade Then
                Call ShowData()
            End If
            frm.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NewProt_Folder()
        Try
            Dim frm As New frm_EditFolder
            Dim rslt As DialogResult
            ' -1 is passed in place of a folder's F_ID, whereas editing passes the current row's
            ' F_ID.
            frm.InitData(-1)
            rslt = frm.ShowDialog(Me)
            If frm.ChangesMade Then
                Call ShowData()
            End If
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Συμβάντα από το Form

    Private Sub frm_SearchProt_Folder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 jumps to the criteria tab, Escape closes the form, and F1 does nothing.
        If e.KeyCode = Windows.Forms.Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            Exit Sub
        End If
    End Sub

#End Region

#Region " Συμβάντα προερχόμενα από το GridEX "

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' Opens the editor for the current row; nothing happens if no row is current.
        EditProt_Folder()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' The grid handles Escape itself so the form also closes while the grid has focus.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            Exit Sub
        End If
    End Sub

#End Region

End Class
