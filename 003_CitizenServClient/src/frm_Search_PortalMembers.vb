' A search screen for portal member records. It filters by name fields, e-mail, card number, an
' entry-date range and a row limit, then loads the matching PortalMembers objects from the data
' layer into a Janus GridEX grid. It also opens an edit form for the current row or for a new
' record. Load captures the grid's column collection and then restores a per-user layout file;
' closing compares the grid's columns with those captured and either saves or deletes that file.
' ShowData is the one refresh path, used by search, refresh, delete and any edit that reports
' changes, and it tries to keep the previously current row selected.
Imports CitizenServ.Objects
Imports CitizenServ.BLL
Imports CitizenServ.DAL

Imports Janus.Windows.GridEX
Public Class frm_Search_PortalMembers
    ''' <summary>
    ''' Column under the pointer at the last mouse-up in the grid, read by the hide-column menu
    ''' item.
    ''' </summary>
    Dim colDropDown As GridEXColumn
    Private OLD_No_GrideExColumns As Integer
    Private OLD_RootTable As GridEXColumnCollection
    ''' <summary>
    ''' Saves the layout only when the column count matches the load-time collection and every
    ''' DataMember matches position by position. Any mismatch deletes the file, so the next load
    ''' starts from the designer layout. All errors are swallowed, so a failed write or delete
    ''' leaves whatever file already exists.
    ''' </summary>
    Private Sub Save_Gridex_Layout()
        Try

            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                Dim L_Flag As Boolean
                For I As Integer = 0 To OLD_RootTable.Count - 1
                    ' L_Flag is never reset, so one mismatched position is enough to discard the
                    ' layout.
                    If GridEX1.RootTable.Columns(I).DataMember <> OLD_RootTable(I).DataMember Then
                        L_Flag = True
                    End If
                Next
                If L_Flag Then
                    'Διαγραφή αρχείου Layout
                    System.IO.File.Delete(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_PortalMembers.gxl")
                Else
                    Dim fs As System.IO.Stream
                    ' File.Create overwrites an existing layout file for this user.
                    fs = System.IO.File.Create(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_PortalMembers.gxl")
                    Me.GridEX1.SaveLayoutFile(fs)
                    fs.Flush()
                    fs.Close()
                    fs = Nothing
                End If
            Else
                'Διαγραφή αρχείου Layout
                System.IO.File.Delete(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_PortalMembers.gxl")
            End If
        Catch cEx As Exception
        End Try
    End Sub
    Private Sub bt_Show_Columns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Show_Columns.Click
        Try
            ' Columns the user shows or hides here persist through the layout saved on closing.
            Me.GridEX1.ShowFieldChooser(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub frm_Search_PortalMembers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Save_Gridex_Layout()
    End Sub
    ''' <summary>
    ''' Menu handler that hides the column recorded by the last mouse-up; it does nothing when no
    ''' column was recorded.
    ''' </summary>
    Private Sub Hide_Column(ByVal sender As System.Object, ByVal s As System.EventArgs)
        If colDropDown IsNot Nothing Then
            colDropDown.Visible = False
        End If
    End Sub

    Dim Tp As New ToolTip
    Private Sub GridEX1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.MouseEnter
        ' Clearing first keeps a single tooltip text on the grid however often the pointer
        ' re-enters.
        Tp.RemoveAll()
        Tp.SetToolTip(Me.GridEX1, "Διπλό κλίκ για Διαχείριση Εγγραφής")
    End Sub
    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        ' Records the column at the click point so the hide-column menu item knows which column to
        ' act on.
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub
    Private Sub frm_Search_PortalMembers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The columns are captured before the layout file is loaded, so Save_Gridex_Layout can
        ' detect a saved layout that no longer matches the designer columns.
        OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
        OLD_RootTable = GridEX1.RootTable.Columns

        ' Dir returns an empty string when the file is missing; the path is the startup folder,
        ' subfolder 1032, then the user name and a fixed suffix.
        If Dir(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_PortalMembers.gxl") <> "" Then
            Dim fs As System.IO.Stream
            fs = System.IO.File.OpenRead(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_PortalMembers.gxl")
            ' A layout that fails to load is ignored, and the stream is closed in either case.
            Try
                Me.GridEX1.LoadLayoutFile(fs)
            Catch ex As Exception
            Finally
                fs.Close()
            End Try
            fs = Nothing

            ' Only the first column is tested as the trigger; when it is hidden but still offered
            ' in the field chooser, every hidden column is removed from the chooser.
            If Not GridEX1.RootTable.Columns(0).Visible AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser Then
                For I As Integer = 0 To GridEX1.RootTable.Columns.Count - 1
                    If Not GridEX1.RootTable.Columns(I).Visible AndAlso GridEX1.RootTable.Columns(I).ShowInFieldChooser Then
                        GridEX1.RootTable.Columns(I).ShowInFieldChooser = False
                    End If
                Next
            End If
        End If

        ' Row-limit choices; leaving no item selected keeps the text empty, so ShowData falls back
        ' to its 1000000 limit.
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        cmb_Count.SelectedIndex = -1

        Me.dt_DateIn_From.BindableValue = Nothing
        Me.dt_DateIn_To.BindableValue = Nothing
        ' Runs an initial search with empty filters and then shows the results tab.
        ShowData()
        Me.TabControl1.SelectedIndex = 1

        Read_Actions()
    End Sub
    ''' <summary>
    ''' For each selected row this checks constraints, deletes the record and writes a "D_R" audit
    ''' entry. An exception ends the loop, so rows already deleted stay deleted, and the grid is
    ''' refreshed only when every deletion succeeds.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As System.Object, ByVal s As System.EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            Try
                For x As Integer = 0 To GridEX1.SelectedItems.Count - 1
                    Dim r As Janus.Windows.GridEX.GridEXRow = GridEX1.SelectedItems(x).GetRow
                    If Not r Is Nothing Then
                        Dim Obj As PortalMembers = r.DataRow

                        BR_PortalMembers.Check_Constraint(Obj.EDUserID)
                        Provide_Data.DeleteSqlPortalMembers(Obj.EDUserID)
                        Globals.AuditLog(Obj.Table_Name, Nothing, "D_R", Obj.EDUserID)
                    End If
                Next
                ShowData()

            Catch Er As Exception
                ' A foreign-key message from the database gets the "record in use" text; any other
                ' error shows the raw message.
                If InStr(Er.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & Er.Message)
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The hide-column item is always added. The delete and history items appear only with the
    ''' Delete_Record action, and ToolBarButton1 and ToolBarButton2 follow the New_Record and
    ''' Edit_Record actions.
    ''' </summary>
    Private Sub Read_Actions()
        mnu_Delete.MenuItems.Add("Απόκρυψη Στήλης", New EventHandler(AddressOf Hide_Column))

        If API.HasAction(Actions.Delete_Record) Then
            mnu_Delete.MenuItems.Add("-")
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", New EventHandler(AddressOf Mass_Del))
            mnu_Delete.MenuItems.Add("-")
            mnu_Delete.MenuItems.Add("Ιστορικό Εγγραφής", New EventHandler(AddressOf Record_Statistics))
        End If

        If API.HasAction(Actions.New_Record) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If

        If API.HasAction(Actions.Edit_Record) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If
    End Sub
    Private Sub Record_Statistics(ByVal sender As System.Object, ByVal s As System.EventArgs)
        Dim frm As New frm_Record_History
        ' With an empty grid the history form still opens, but Init_Data is not called.
        If GridEX1.RowCount > 0 Then
            frm.Init_Data(GridEX1.GetRow.Cells("EDUserID").Text, "PortalMembers")
        End If
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Remembers the current row's EDUserID, builds the filters, reloads the grid and then searches
    ''' for the remembered id again.
    ''' </summary>
    Private Sub ShowData()
        Dim id As Long = -1
        Dim r As GridEXRow = GridEX1.GetRow
        Dim FromApplicationDate As String = ""
        Dim ToApplicationDate As String = ""
        Dim Count As Integer
        If Not r Is Nothing Then
            id = r.Cells("EDUserID").Value
        End If

        ' A date whose BindableValue is DBNull is passed as an empty string; any other value is
        ' passed as its string form.
        If Not dt_DateIn_From.BindableValue Is System.DBNull.Value Then
            FromApplicationDate = dt_DateIn_From.BindableValue
        Else
            FromApplicationDate = ""
        End If

        If Not dt_DateIn_To.BindableValue Is System.DBNull.Value Then
            ToApplicationDate = dt_DateIn_To.BindableValue
        Else
            ToApplicationDate = ""
        End If
        Try
            ' Empty or non-numeric text gives a limit of 1000000. Text such as "99999999999"
            ' passes IsNumeric but overflows Int32, so Convert throws and the limit becomes 50.
            If IsNumeric(cmb_Count.Text) Then
                Count = Convert.ToInt32(cmb_Count.Text)
            Else
                Count = 1000000
            End If
        Catch ex As Exception
            Count = 50
        End Try

        Try
            Dim Tbl As PortalMembers() = CitizenServ.DAL.Load_Data.LoadAll_PortalMembers_FromDb("", txt_FirstName.Text, txt_LastName.Text, txt_FatherName.Text, txt_Name.Text, FromApplicationDate, ToApplicationDate, txt_EMail.Text, txt_CardNum.Text, Count).ToArray

            ' If the load fails, the previous DataSource stays bound.
            GridEX1.DataSource = Tbl

        Catch Er As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & Er.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If id <> -1 Then
            ' Re-finds the remembered record by EDUserID; if the new results no longer contain it,
            ' the grid keeps its own current row.
            GridEX1.Find(GridEX1.RootTable.Columns("EDUserID"), Janus.Windows.GridEX.ConditionOperator.Equal, id, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        Me.TabControl1.SelectedIndex = 1
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If Me.TabControl1.SelectedIndex = 0 Then
            Me.txt_Name.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only resets the criteria; no new search runs until Search or Refresh is used.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        Me.txt_Name.Text = ""
        Me.txt_LastName.Text = ""
        Me.txt_FirstName.Text = ""
        Me.txt_FatherName.Text = ""
        Me.txt_EMail.Text = ""
        Me.txt_CardNum.Text = ""
        Me.dt_DateIn_From.BindableValue = Nothing
        Me.dt_DateIn_To.BindableValue = Nothing
        Me.cmb_Count.SelectedIndex = -1
        Me.cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are dispatched by Tag; CARD toggles between table and card views.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditPortalMembers()
        ElseIf e.Button.Tag = "NEW" Then
            NewPortalMembers()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            API.ShowHelp("portalmembers")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Collects the EDUserID of every grid row in display order and passes it, with the current row
    ''' position, to the edit form; the grid reloads only when the form reports ChangesMade.
    ''' </summary>
    Private Sub EditPortalMembers()
        Dim r As Janus.Windows.GridEX.GridEXRow
        r = GridEX1.GetRow
        ' With no current row nothing opens, so the array below is never sized from an empty grid.
        If r Is Nothing Then Exit Sub

        Dim frm As frm_Edit_PortalMembers

        Me.Cursor = Cursors.WaitCursor
        Dim E() As Integer
        ReDim E(GridEX1.RowCount - 1)
        For i As Integer = 0 To GridEX1.RowCount - 1
            E(i) = GridEX1.GetRow(i).Cells("EDUserID").Value
        Next

        Dim Obj As PortalMembers = r.DataRow

        Try
            frm = New frm_Edit_PortalMembers
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = E
            frm.InitData(Obj.EDUserID)

            ' The wait cursor covers building the id list and InitData, and it is reset before the
            ' modal dialog opens.
            Me.Cursor = Cursors.Default
            Dim d As Windows.Forms.DialogResult = frm.ShowDialog(Me)
            If frm.ChangesMade Then ShowData()
            frm.Dispose()
        Catch Er As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & Er.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub NewPortalMembers()

        Dim frm As frm_Edit_PortalMembers
        Try
            ' In demo mode a count above 9 blocks insertion: with 10 records already present, the
            ' warning shows and no form opens.
            If Globals.Mode_Demo And Globals.Demo_Count("PortalMembers") > 9 Then
                MessageBox.Show("Δεν επιτρέπεται η εισαγωγή περισσότερων από 10 εγγραφών.", "Περιορισμένη Λειτουργικότητα...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            frm = New frm_Edit_PortalMembers
            ' -1 is passed as the id for a new record, matching the -1 ShowData uses for "no row".
            frm.InitData(-1)
            Dim d As Windows.Forms.DialogResult = frm.ShowDialog(Me)
            If frm.ChangesMade Then ShowData()
            frm.Dispose()
        Catch Er As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & Er.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_Search_PortalMembers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 returns to the criteria tab, Escape closes the form, and F1 has no action here.
        If e.KeyCode = Keys.F8 Then
            Me.TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditPortalMembers()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' Escape inside the grid also closes the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub
End Class
