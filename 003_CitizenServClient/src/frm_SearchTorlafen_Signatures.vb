Imports CitizenServ.DAL, CitizenServ.Objects
Imports Janus.Windows.GridEX

''' <summary>
''' Lists the signature forms by title; new, edit (frm_EditTorlafen_Signatures) and delete.
''' </summary>
Public Class frm_SearchTorlafen_Signatures
    ''' <summary>
    ''' Load leaves the row-limit combo with no selection, so the first ShowData finds no numeric
    ''' text and uses its 1000000 fallback. The form then opens on the results tab, index 1.
    ''' </summary>
    Private Sub frm_SearchTorlafen_Signatures_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
    ''' Mass_Del is attached to the context menu only by Read_Actions. Each selected row is deleted
    ''' by its S_ID, and the grid reloads once after the loop. An exception from any delete ends the
    ''' loop: rows already deleted stay deleted, the rest are left, and ShowData is not reached.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As Object, ByVal s As EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                For k As Integer = 0 To GridEX1.SelectedItems.Count - 1
                    Dim x As GridEXRow = GridEX1.SelectedItems(k).GetRow
                    If Not x Is Nothing Then
                        ' The cast to Torlafen_Signatures works because ShowData binds the array
                        ' from LoadAllTorlafen_SignaturesFromDb, so each grid row's DataRow is one
                        ' of those objects.
                        Dim c As Torlafen_Signatures = x.DataRow
                        Provide_Data.DeleteSqlTorlafen_Signatures(c.S_ID)
                    End If
                Next
                ShowData()
            Catch ex As Exception
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Permissions decide what is offered: the delete right adds the mass-delete menu entry, and
    ''' the new and edit rights enable toolbar buttons 1 and 2.
    ''' </summary>
    Private Sub Read_Actions()
        If HasAction(Actions.DELETE_RECORD) Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", New EventHandler(AddressOf Mass_Del))
        End If
        ToolBarButton1.Enabled = HasAction(Actions.NEW_RECORD)
        ToolBarButton2.Enabled = HasAction(Actions.EDIT_RECORD)
    End Sub

    ''' <summary>
    ''' Loads the forms whose title starts with the filter, keeping the current row.
    ''' </summary>
    Private Sub ShowData()
        ' The current row's S_ID is read before the data source is replaced, so the same record
        ' can be made current again afterwards; -1 means there was no current row.
        Dim selID As Long = -1
        Dim x As GridEXRow = GridEX1.GetRow
        If Not x Is Nothing Then selID = x.Cells("S_ID").Value

        ' The row limit is chosen here. Text "500" gives 500. Empty or non-numeric text gives
        ' 1000000. Numeric text too large for Int32, such as "99999999999", makes Convert.ToInt32
        ' throw, so 50 is used.
        Dim iCount As Integer
        Try
            If IsNumeric(cmb_Count.Text) Then
                iCount = Convert.ToInt32(cmb_Count.Text)
            Else
                iCount = 1000000
            End If
        Catch ex As Exception
            iCount = 50
        End Try

        Try
            ' The first filter is passed empty, and txt_Name.Text is the title filter.
            GridEX1.DataSource = Load_Data.LoadAllTorlafen_SignaturesFromDb("", txt_Name.Text, iCount).ToArray
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & _
                            "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Only a remembered S_ID leads to a search of that column for the old record.
        If selID <> -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("S_ID"), ConditionOperator.Equal, selID, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then txt_Name.Focus()
    End Sub

    ''' <summary>
    ''' Clear only resets the filters; nothing is searched until the user searches again, and then
    ''' the empty limit text gives 1000000 rows.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Toolbar buttons are told apart by their Tag string. CARD switches the grid between table
        ' view and card view.
        If e.Button.Tag = "CARD" Then
            GridEX1.View = IIf(GridEX1.View = View.TableView, View.CardView, View.TableView)
        ElseIf e.Button.Tag = "EDIT" Then
            EditSignature()
        ElseIf e.Button.Tag = "NEW" Then
            NewSignature()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            ShowHelp("Gen_Form")
        ElseIf e.Button.Tag = "CLOSE" Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the current row in the edit form with the S_IDs of all rows, in grid order, to step
    ''' through; reloads when it reports changes.
    ''' </summary>
    Private Sub EditSignature()
        Dim x As GridEXRow = GridEX1.GetRow
        If x Is Nothing Then Exit Sub
        Cursor = Cursors.WaitCursor

        ' The editor receives every row's S_ID and the current position. For example, with rows
        ' whose S_IDs are 7, 4 and 9 and the second row current, IDs is {7, 4, 9}, CurrentIndex is
        ' 1 and InitData gets 4.
        Dim IDs(GridEX1.RowCount - 1) As Integer
        For i As Integer = 0 To GridEX1.RowCount - 1
            IDs(i) = GridEX1.GetRow(i).Cells("S_ID").Value
        Next
        Dim c As Torlafen_Signatures = x.DataRow

        Try
            Dim frm As New frm_EditTorlafen_Signatures
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = IDs
            frm.InitData(c.S_ID)
            ' The wait cursor covers gathering the IDs and loading the record. It is reset before
            ' the modal dialog opens, and in Catch when loading fails.
            Cursor = Cursors.Default
            frm.ShowDialog(Me)
            If frm.ChangesMade Then ShowData()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' once the caller has read ChangesMade.
            frm.Dispose()
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & _
                            "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NewSignature()
        Try
            Dim frm As New frm_EditTorlafen_Signatures
            ' InitData(-1) opens the editor for a new record, and no IDs list is given for it.
            frm.InitData(-1)
            frm.ShowDialog(Me)
            If frm.ChangesMade Then ShowData()
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & _
                            "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchTorlafen_Signatures_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 returns to the filter tab, where the tab handler focuses txt_Name; Escape closes the
        ' form.
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditSignature()
    End Sub

End Class
