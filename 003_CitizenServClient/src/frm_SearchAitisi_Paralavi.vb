' Search form for receipt applications that lists database records in a grid and opens them for
' editing, creation or bulk deletion. ShowData is the single path that reloads the grid from the
' data layer: loading, searching, refreshing, and returning from the edit dialog with changes all
' go through it. It keeps the highlighted record across reloads by remembering its ID.
' Read_Actions runs once at load and uses the user's permissions to decide which toolbar buttons
' are enabled and whether the delete menu entry exists.
Imports CitizenServ.BLL
Imports CitizenServ.DAL
Imports CitizenServ.DAL.Const
Imports CitizenServ.Objects

Public Class frm_SearchAitisi_Paralavi
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    Private Sub frm_SearchAitisi_Paralavi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' With no item selected the combo text is empty, so the first ShowData call falls back to
        ' its 1,000,000-row limit.
        cmb_Count.SelectedIndex = -1

        'Ψαξιμο
        ShowData()

        ' Shows the results tab after the initial search.
        TabControl1.SelectedIndex = 1

        Read_Actions()
    End Sub

    ''' <summary>
    ''' Wired up only by Read_Actions, and only when the user may delete. Deletes each selected row
    ''' by its ID one call at a time, then reloads once after the loop.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As System.Object, ByVal s As System.EventArgs)

        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                Dim i As Integer
                Dim grdr As Janus.Windows.GridEX.GridEXRow
                Dim aitisi As Aitisi_Paralavi
                For i = 0 To GridEX1.SelectedItems.Count - 1
                    grdr = GridEX1.SelectedItems(i).GetRow
                    If Not grdr Is Nothing Then
                        aitisi = CType(grdr.DataRow, Aitisi_Paralavi)
                        DAL.Provide_Data.DeleteSqlAitisi_Paralavi(CStr(aitisi.AParalaviID))
                    End If
                Next

                ShowData()
            Catch ex As Exception
                ' A foreign-key violation message from the database is reported as the record
                ' still being in use. A failure stops the loop: rows deleted before it stay
                ' deleted, and the grid is not reloaded.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Else
                    System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & ControlChars.NewLine & ControlChars.NewLine & ex.Message)
                End If
            End Try

        End If
    End Sub

    Private Sub Read_Actions()
        ' The menu entry is added instead of being enabled, so without the permission no delete
        ' command is reachable.
        If API.HasAction(API.Actions.Delete_Aitisi_Paralavi) Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)
        End If

        If API.HasAction(API.Actions.Add_Aitisi_Paralavi) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If
        If API.HasAction(API.Actions.Modify_Aitisi_Paralavi) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If
    End Sub
    Private Sub ShowData()
        ' Captures the current record's ID before rebinding, because assigning a new data source
        ' loses the grid position.
        Dim Row_ID As Long = -1
        Dim grdr As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If grdr IsNot Nothing Then
            Row_ID = grdr.Cells("AParalaviID").Value
        End If

        Dim i_Count As Integer
        Try
            ' A numeric count is used as the row limit. Non-numeric or empty text means
            ' effectively unlimited (1,000,000). Text that passes IsNumeric but fails Int32
            ' conversion, such as "1e3" or "99999999999", drops to 50.
            If IsNumeric(cmb_Count.Text) Then
                i_Count = Convert.ToInt32(cmb_Count.Text)
            Else
                i_Count = 1000000
            End If
        Catch ex As Exception
            i_Count = 50
        End Try

        Try
            ' The first filter argument is always empty here; only the name box and the row limit
            ' narrow the search.
            Dim aitisis() As Objects.Aitisi_Paralavi = DAL.Load_Data.LoadAll_Aitisi_Paralavi_FromDb("", txt_Name.Text, i_Count).ToArray
            GridEX1.DataSource = aitisis
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & ControlChars.NewLine & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Re-selects the previously current record if it is still in the new result set.
        If Row_ID <> -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("AParalaviID"), Janus.Windows.GridEX.ConditionOperator.Equal, Row_ID, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab 0 holds the search criteria, so switching to it puts the cursor in the name box.
        If TabControl1.SelectedIndex = 0 Then
            txt_Name.Focus()
        End If
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        ' Both the index and the text are cleared, because typed text in the combo survives a
        ' selection reset.
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Toolbar buttons are told apart by their Tag strings, so any new button needs a matching
        ' Tag branch here.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditAitisi_Paralavi()
        ElseIf e.Button.Tag = "NEW" Then
            NewAitisi_Paralavi()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            API.ShowHelp("Gen_Form")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    Private Sub EditAitisi_Paralavi()
        Dim grdr As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If grdr Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        ' Collects every grid row's ID in display order, together with the current row index, so
        ' the edit form can step through the same list.
        Dim IDs(GridEX1.RowCount - 1) As Integer
        Dim i As Integer
        For i = 0 To GridEX1.RowCount - 1
            IDs(i) = GridEX1.GetRow(i).Cells("AParalaviID").Value
        Next

        Dim aitisi As Aitisi_Paralavi = grdr.DataRow

        Try
            Dim frm_Edit As New frm_EditAitisi_Paralavi
            frm_Edit.CurrentIndex = GridEX1.Row
            frm_Edit.IDs = IDs
            frm_Edit.InitData(aitisi.AParalaviID)

            ' The wait cursor is reset before the modal dialog opens. Otherwise it would remain
            ' while the user edits.
            Me.Cursor = Cursors.Default
            Dim dlgr As DialogResult = frm_Edit.ShowDialog(Me)
            ' Reloads only when the dialog reports a change, which avoids an unnecessary database
            ' query.
            If frm_Edit.ChangesMade Then
                ShowData()
            End If
            frm_Edit.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & ControlChars.NewLine & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub NewAitisi_Paralavi()
        Try
            Dim frm_Edit As New frm_EditAitisi_Paralavi
            ' An ID of -1 opens the edit form for a new record instead of an existing one.
            frm_Edit.InitData(-1)

            Dim dlgr As DialogResult = frm_Edit.ShowDialog(Me)
            If frm_Edit.ChangesMade Then
                ShowData()
            End If
            frm_Edit.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & ControlChars.NewLine & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchAitisi_Paralavi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F8 jumps back to the search criteria tab and Escape closes the form. F1 is caught but
        ' does nothing.
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then

        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditAitisi_Paralavi()
    End Sub
    ''' <summary>
    ''' Escape also closes the form while the grid has focus.
    ''' </summary>
    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then

        End If
    End Sub

End Class
