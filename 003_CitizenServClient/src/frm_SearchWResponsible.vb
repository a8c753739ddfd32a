' Lets the user search for WResponsible records, list them in a Janus grid, and open them for
' editing, for creating, or for bulk deletion. On load, the form restores a per-user grid layout
' file, fills the row-limit choices, runs a first search and sets up the context menu and toolbar
' from HasAction. ShowData is the single reload path, and it is called after every search, edit,
' insert and delete. On close, the layout is saved again only if the column set still matches the
' one captured at load; otherwise the file is deleted.
Imports CitizenServ.DAL
Imports CitizenServ.DAL.Provide_Data
Imports CitizenServ.DAL.Retrieve_Data
Imports CitizenServ.DAL.Load_Data
Imports Janus.Windows.GridEX

Public Class frm_SearchWResponsible

    Dim colDropDown As GridEXColumn
    Private OLD_No_GrideExColumns As Integer
    Private OLD_RootTable As GridEXColumnCollection

    ''' <summary>
    ''' Compares the root table's columns with OLD_RootTable, first by count and then by DataMember
    ''' at each position. Any mismatch deletes the user's layout file so that a stale layout is not
    ''' reloaded next time. Any exception, including a failed delete or write, is swallowed, so
    ''' closing the form never fails here.
    ''' </summary>
    Private Sub Save_Gridex_Layout()
        Try
            Dim Changes_Occured As Boolean
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                For i As Integer = 0 To OLD_RootTable.Count - 1
                    If Not GridEX1.RootTable.Columns(i).DataMember = OLD_RootTable(i).DataMember Then
                        Changes_Occured = True
                    End If
                Next
                If Changes_Occured Then
                    System.IO.File.Delete(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WResponsible.gxl")
                Else
                    Dim newXMLStream As System.IO.Stream = System.IO.File.Create(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WResponsible.gxl")
                    GridEX1.SaveLayoutFile(newXMLStream)
                    newXMLStream.Flush()
                    newXMLStream.Close()
                End If
            Else
                System.IO.File.Delete(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WResponsible.gxl")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_SearchWResponsible_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Save_Gridex_Layout()
    End Sub

    Private Sub frm_SearchWResponsible_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These are captured before LoadLayoutFile runs, so Save_Gridex_Layout can compare against
        ' the columns the form was designed with.
        OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
        OLD_RootTable = GridEX1.RootTable.Columns

        ' Dir returns an empty string when the file does not exist, so layout loading only happens
        ' for a user who already has a saved layout.
        If Dir(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WResponsible.gxl") <> "" Then
            Try
                Using newXMLStream As System.IO.Stream = System.IO.File.OpenRead(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WResponsible.gxl")
                    GridEX1.LoadLayoutFile(newXMLStream)
                End Using
            Catch ex As Exception

            End Try

            ' Column 0 being hidden but still offered in the field chooser is the trigger. When
            ' that holds, every hidden column is removed from the field chooser too.
            If GridEX1.RootTable.Columns(0).Visible = False AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser = True Then
                For i As Integer = 0 To GridEX1.RootTable.Columns.Count - 1
                    If GridEX1.RootTable.Columns(i).Visible = False AndAlso GridEX1.RootTable.Columns(i).ShowInFieldChooser = True Then
                        GridEX1.RootTable.Columns(i).ShowInFieldChooser = False
                    End If
                Next
            End If

        End If

        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")

        ' With no selection and no text, the first ShowData sees a non-numeric count and uses the
        ' 1000000 limit.
        cmb_Count.SelectedIndex = -1
        ShowData()
        ' Switches to the results tab. Index 0 is the search tab that F8 and the TabControl
        ' handler return to.
        TabControl1.SelectedIndex = 1
        Read_Actions()
    End Sub

    Private Sub Mass_Del(ByVal sender As Object, ByVal s As System.EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Try
            ' Rows are deleted one at a time. If a delete throws, the loop stops there, and the
            ' rows already deleted stay deleted; the Catch then reloads the grid so it matches the
            ' database.
            For i As Integer = 0 To GridEX1.SelectedItems.Count - 1
                Dim row As Janus.Windows.GridEX.GridEXRow
                row = GridEX1.SelectedItems(i).GetRow
                If Not row Is Nothing Then
                    Dim x_UserType As CitizenServ.Objects.WResponsible = CType(row.DataRow, CitizenServ.Objects.WResponsible)
                    DeleteSqlWResponsible(x_UserType.WRespID)
                End If
            Next

            ShowData()
        Catch ex As Exception
            ' The message is chosen by looking for a foreign-key constraint text in the exception.
            ' Any other error shows the raw message.
            If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
            End If
            ShowData()
        End Try

    End Sub

    ''' <summary>
    ''' Menu items are appended rather than replaced, so this runs once, from Load. The delete entry
    ''' and the two toolbar buttons depend on HasAction results for 0, 5 and 6.
    ''' </summary>
    Private Sub Read_Actions()
        mnu_Delete.MenuItems.Add("Απόκρυψη Στήλης", New System.EventHandler(AddressOf Hide_Column))
        If HasAction(0) Then
            mnu_Delete.MenuItems.Add("-")
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", New System.EventHandler(AddressOf Mass_Del))
        End If

        If HasAction(5) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If
        If HasAction(6) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If
    End Sub

    Private Sub ShowData()
        ' -1 marks "no current row", so no reselection is attempted after the reload.
        Dim CurRecId As Long = -1

        Dim Selected As GridEXRow = GridEX1.GetRow
        If Not Selected Is Nothing Then CurRecId = Selected.Cells("WRespID").Value

        Dim No_Items As Integer
        Try
            ' The row limit comes from the combo text. For example, "500" gives 500, and empty
            ' text (after Clear) gives 1000000. A numeric string too large for Int32 makes Convert
            ' throw, which falls back to 50.
            If IsNumeric(cmb_Count.Text) Then
                No_Items = Convert.ToInt32(cmb_Count.Text)
            Else
                No_Items = 1000000
            End If
        Catch ex As Exception
            No_Items = 50
        End Try

        Try
            ' The name filter and the limit are passed to the loader, and the result is bound as
            ' an array. On failure the old data source stays bound.
            GridEX1.DataSource = LoadAll_WResponsible_FromDb("", txt_Name.Text, No_Items).ToArray
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If CurRecId <> -1 Then
            ' Moves the grid back to the row whose WRespID was current before the reload, if that
            ' row is still in the new result.
            GridEX1.Find(GridEX1.RootTable.Columns("WRespID"), Janus.Windows.GridEX.ConditionOperator.Equal, CurRecId, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            txt_Name.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only resets the criteria. The grid keeps its rows until the next search or refresh.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Toolbar buttons are told apart by their Tag strings, so a button with an unmatched Tag
        ' does nothing.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.Table Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.Table
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditWResponsible()
        ElseIf e.Button.Tag = "NEW" Then
            NewWResponsible()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            ShowHelp("Gen_Form")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    Private Sub EditWResponsible()
        Dim Selected As GridEXRow = GridEX1.GetRow
        If Selected Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' Collects the WRespID of every grid row in display order. Together with CurrentIndex,
        ' this lets the edit form step through the same list the user sees.
        Dim Ids(GridEX1.RowCount - 1) As Integer
        For i As Integer = 0 To GridEX1.RowCount - 1
            Ids(i) = GridEX1.GetRow(i).Cells("WRespID").Value
        Next

        'Get Current ID
        Dim x_UserType As CitizenServ.Objects.WResponsible = Selected.DataRow
        Try
            Using x_Form As New frm_EditWResponsible
            x_Form.CurrentIndex = GridEX1.Row
            x_Form.IDs = Ids
            x_Form.Preload_Data()
            x_Form.InitData(x_UserType.WRespID)
            ' The cursor is restored before ShowDialog so the modal form is not shown with the
            ' wait cursor.
            Me.Cursor = Cursors.Default
            Dim dr As DialogResult = x_Form.ShowDialog(Me)
            ' The list is reloaded only when the edit form reports changes, whatever DialogResult
            ' it returned.
            If x_Form.ChangesMade Then
                ShowData()
            End If
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub NewWResponsible()
        Try
            Using x_Form As New frm_EditWResponsible
            x_Form.Preload_Data()
            ' -1 is passed instead of an existing WRespID, and no ID list is supplied.
            x_Form.InitData(-1)
            Dim dr As DialogResult = x_Form.ShowDialog(Me)
            If x_Form.ChangesMade Then
                ShowData()
            End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchWResponsible_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 returns to the search tab, where the tab handler puts focus in the name box.
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub


    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditWResponsible()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    Private Sub bt_Show_Columns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Show_Columns.Click
        Try
            GridEX1.ShowFieldChooser(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the column recorded by the last mouse-up on the grid. It does nothing if that point
    ''' was not over a column.
    ''' </summary>
    Private Sub Hide_Column(ByVal sender As Object, ByVal s As System.EventArgs)
        If colDropDown IsNot Nothing Then
            colDropDown.Visible = False
        End If
    End Sub

    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        Dim x, y As Integer
        x = e.X
        y = e.Y
        ' Stored on every mouse-up, including the right-click that opens the context menu, so
        ' Hide_Column acts on the column under the pointer.
        colDropDown = GridEX1.ColumnFromPoint(x, y)
    End Sub

End Class
