Imports CitizenServ.BLL
Imports CitizenServ.DAL
Imports CitizenServ.Objects

''' <summary>
''' Search screen for work requests. Filters are on the first tab and the result grid is on the
''' second; a row opens in frm_EditWorkRequest.
''' </summary>
Public Class frm_SearchWorkRequest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' colDropDown is the grid column under the pointer at the last MouseUp. Hide_Column hides it
    ''' and does nothing while it is Nothing.
    ''' </summary>
    Private colDropDown As Janus.Windows.GridEX.GridEXColumn
    ''' <summary>
    ''' OLD_RootTable is the grid's column collection, taken in Load before any saved layout is
    ''' applied. Save_Gridex_Layout compares against it.
    ''' </summary>
    Private OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection
    ''' <summary>
    ''' The one ToolTip is cleared and set again on each MouseEnter, so its text is not added twice.
    ''' </summary>
    Private Tp As New ToolTip
    Private Layout_File As String = Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_WorkRequest.gxl"

    ''' <summary>
    ''' Keeps the user's layout only while the grid has the columns it loaded with, as the sibling
    ''' search forms do; file errors are swallowed.
    ''' </summary>
    Private Sub Save_Gridex_Layout()
        Try
            ' A different column count marks a change at once. OrElse then skips the per-column
            ' read, which keeps Columns(N_Count) from being indexed past the end when the grid has
            ' fewer columns.
            Dim Found_Change As Boolean = GridEX1.RootTable.Columns.Count <> OLD_RootTable.Count
            For N_Count As Integer = 0 To OLD_RootTable.Count - 1
                If Found_Change OrElse GridEX1.RootTable.Columns(N_Count).DataMember <> OLD_RootTable.Item(N_Count).DataMember Then Found_Change = True
            Next
            If Found_Change Then
                ' When the columns changed, the saved layout is deleted, so the next Load keeps
                ' the grid's own columns.
                System.IO.File.Delete(Layout_File)
            Else
                ' File.Create overwrites any earlier layout file.
                Dim objStream As System.IO.Stream = System.IO.File.Create(Layout_File)
                GridEX1.SaveLayoutFile(objStream)
                objStream.Close()
            End If
        Catch ex As Exception
            ' Do Nothing
        End Try
    End Sub

    Private Sub frm_SearchWorkRequest_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Save_Gridex_Layout()
    End Sub

    Private Sub bt_Show_Columns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Show_Columns.Click
        Try
            GridEX1.ShowFieldChooser(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Hide_Column(ByVal sender As Object, ByVal s As System.EventArgs)
        If colDropDown IsNot Nothing Then colDropDown.Visible = False
    End Sub

    Private Sub GridEX1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.MouseEnter
        Tp.RemoveAll()
        Tp.SetToolTip(GridEX1, "01. Διπλό κλίκ για Διαχείριση Εγγραφής" & vbNewLine & _
                               "02. Δεξί κλίκ για Επιλογές")
    End Sub

    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        ' The column is recorded on every mouse button. The context menu's Hide Column therefore
        ' acts on the column where the click happened.
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub

    Private Sub frm_SearchWorkRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The column set is captured before LoadLayoutFile so that Save_Gridex_Layout can compare
        ' against it.
        OLD_RootTable = GridEX1.RootTable.Columns
        ' Dir returns "" when the file is missing. A layout that fails to load is ignored, and the
        ' stream is closed either way.
        If Dir(Layout_File) <> "" Then
            Dim objStream As System.IO.Stream = System.IO.File.OpenRead(Layout_File)
            Try
                GridEX1.LoadLayoutFile(objStream)
            Catch ex As Exception
            Finally
                objStream.Close()
            End Try
        End If

        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        cmb_Count.SelectedIndex = -1

        cmd_StatusID.Init("WorkStatus", False, "", "", "")
        cmb_WUserID.Init("PortalMembers", True, "", "", "")
        cmb_WSource.Init("WorkSource", False, "", "", "")
        cmb_WType.Init("WorkType", False, "", "", "")
        cmb_ReceiveSource.Init("ReceiveSource", False, "", "", "")

        ' The date filters start empty before the first search.
        dt_DateIn_From.BindableValue = Nothing
        dt_DateIn_To.BindableValue = Nothing

        ' The form opens with an unfiltered search already shown on the results tab.
        ShowData()
        TabControl1.SelectedIndex = 1

        Read_Actions()

    End Sub

    Private Sub Read_Actions()
        ' Hide Column is always offered. Delete, the separators and Record History need the delete
        ' right.
        mnu_Delete.MenuItems.Add("Απόκρυψη Στήλης", AddressOf Hide_Column)
        If API.HasAction(Actions.DeleteRecord) Then
            mnu_Delete.MenuItems.Add("-")
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)
            mnu_Delete.MenuItems.Add("-")
            mnu_Delete.MenuItems.Add("Ιστορικό Εγγραφής", AddressOf Record_Statistics)
        End If
        ToolBarButton1.Enabled = API.HasAction(Actions.NewRecord)
        ToolBarButton2.Enabled = API.HasAction(Actions.EditRecord)
    End Sub

    ''' <summary>
    ''' Deletes the selected requests with their stored files; the first error stops the loop.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As Object, ByVal s As System.EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Try
            For i As Integer = 0 To GridEX1.SelectedItems.Count - 1
                ' For each selected row, the request is deleted first, then its stored files by
                ' WorkID and Table_Name, and then a "D_R" audit entry is written.
                Dim CurrObj As WorkRequest = GridEX1.SelectedItems(i).GetRow().DataRow
                Provide_Data.DeleteSqlWorkRequest(CurrObj.WorkID, "")
                Globals.DeleteSqlTorlafen_Pic(CurrObj.WorkID, CurrObj.Table_Name)
                Globals.AuditLog(CurrObj.Table_Name, Nothing, "D_R", CurrObj.WorkID)
            Next
            ShowData()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub Record_Statistics(ByVal sender As Object, ByVal s As System.EventArgs)
        Dim frm As New frm_Record_History
        ' With an empty grid the history form opens without Init_Data.
        If GridEX1.RowCount > 0 Then frm.Init_Data(GridEX1.GetRow.Cells("WorkID").Text, "WorkRequest")
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads each filter, an empty string when it is unset, loads the matching requests and
    ''' reselects the row that was current.
    ''' </summary>
    Private Sub ShowData()

        Dim TopRecords As Integer
        Dim Found_ID As Long = -1
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow()
        ' The current WorkID is kept so the same request can be made current again after the
        ' reload.
        If Not row Is Nothing Then Found_ID = row.Cells("WorkID").Value

        Try
            ' The limit rule is the same as in the other search forms: numeric text is used, other
            ' text gives 1000000, and an overflow gives 50.
            If IsNumeric(cmb_Count.Text) Then
                TopRecords = Convert.ToInt32(cmb_Count.Text)
            Else
                TopRecords = 1000000
            End If
        Catch ex As Exception
            TopRecords = 50
        End Try

        Try
            ' The Greek and Latin "A" prefixes are stripped, so "Α125" searches for request 125.
            GridEX1.DataSource = Load_Data.LoadAll_WorkRequest_FromDb(txt_AA.Text.Replace("Α", "").Replace("A", "") _
                            , IIf(dt_DateIn_From.BindableValue Is DBNull.Value, "", dt_DateIn_From.BindableValue) _
                            , IIf(dt_DateIn_To.BindableValue Is DBNull.Value, "", dt_DateIn_To.BindableValue) _
                            , "" & cmb_WSource.BoundID _
                            , "" & cmb_WType.BoundID _
                            , "" & cmd_StatusID.BoundID _
                            , "" & cmb_WUserID.BoundID _
                            , "" & cmb_ReceiveSource.BoundID _
                            , TopRecords).ToArray
        Catch ex As Exception
            ' As in the certificates' search, a missing users view is offered to be created to
            ' users with the delete right.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbNewLine & _
                            "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' UCase makes the match on the view name ignore case. After the mapping form closes,
            ' the search is not repeated; the user must search again.
            If InStr(UCase(ex.Message), "LINK_PORTALMEMBERS") > 0 AndAlso API.HasAction(Actions.DeleteRecord) Then
                Dim X As New frm_Map_PortalMembers
                X.StartPosition = FormStartPosition.CenterScreen
                X.ShowDialog()
            End If
        End Try

        If Found_ID <> -1 Then
            ' Only a remembered WorkID leads to a search for the old row.
            GridEX1.Find(GridEX1.RootTable.Columns("WorkID"), Janus.Windows.GridEX.ConditionOperator.Equal, Found_ID, -1, 1)
        End If

    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        ' Each lookup box loses both its shown text and its bound id, so ShowData then sends ""
        ' for it.
        For Each c As TorlafenSelectTextBox In New TorlafenSelectTextBox() {cmd_StatusID, cmb_WUserID, cmb_WSource, cmb_WType, cmb_ReceiveSource}
            c.BoundText = ""
            c.BoundID = Nothing
        Next
        dt_DateIn_From.BindableValue = Nothing
        dt_DateIn_To.BindableValue = Nothing
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
        ' The request number box is reset to the Greek "Α" with the caret after it, so a number
        ' typed next reads "Α125". ShowData strips the prefix, so "Α" alone sends an empty number
        ' filter.
        txt_AA.Text = "Α"
        txt_AA.Focus()
        txt_AA.Select(txt_AA.Text.Length, 0)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditWorkRequest()
        ElseIf e.Button.Tag = "NEW" Then
            NewWorkRequest()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            API.ShowHelp("workrequests")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The editor gets every listed WorkID in grid order and the current row, so it can move
    ''' between the results; the list reloads when it reports changes.
    ''' </summary>
    Private Sub EditWorkRequest()
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow()
        If row Is Nothing Then Exit Sub
        ' For example, with rows whose WorkIDs are 12, 30 and 7 and the third row current, IDs is
        ' {12, 30, 7}, CurrentIndex is 2 and InitData gets 7.
        Dim IDs(GridEX1.RowCount - 1) As Integer
        For I As Integer = 0 To GridEX1.RowCount - 1
            IDs(I) = CInt(GridEX1.GetRow(I).Cells("WorkID").Value)
        Next
        Try
            Dim frm As New frm_EditWorkRequest
            ' Preload_Data is called before InitData in both the edit and the new path.
            frm.Preload_Data()
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = IDs
            frm.InitData(CInt(row.Cells("WorkID").Value))
            frm.ShowDialog(Me)
            If frm.ChangesMade Then ShowData()
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbNewLine & _
                            "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NewWorkRequest()
        Try
            ' Demo mode allows at most 10 requests.
            If Globals.Mode_Demo And Globals.Demo_Count("WorkRequest") > 9 Then
                ' The limit is reached when Demo_Count returns 10 or more. For example, with 10
                ' stored requests the 11th is refused, and with 9 the 10th is allowed.
                MessageBox.Show("Δεν επιτρέπεται η εισαγωγή περισσότερων από 10 εγγραφών.", "Περιορισμένη Λειτουργικότητα...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim frm As New frm_EditWorkRequest
            frm.Preload_Data()
            ' InitData(-1) opens an empty request, and no IDs list is passed.
            frm.InitData(-1)
            frm.ShowDialog(Me)
            If frm.ChangesMade Then ShowData()
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbNewLine & _
                            "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchWorkRequest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            ' F8 returns to the filter tab and Escape closes the form.
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' A double-click opens the current row, as the toolbar's EDIT button does.
        EditWorkRequest()
    End Sub

End Class
