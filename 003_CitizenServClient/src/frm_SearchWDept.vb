' Lists WDept records in a Janus GridEX grid, filtered by the name in txt_Name and capped by the
' row count in cmb_Count. On load the form restores the user's saved grid layout, loads the data
' and enables the toolbar and delete menu by the user's actions. On closing it saves the layout
' only if the grid's columns still match the ones captured at load. ShowData is the one reload
' path, used by search, refresh, mass delete and the edit/new dialogs when they report changes,
' and it returns the cursor to the previously current WDeptID.
Imports System.IO


Public Class frm_SearchWDept
    Inherits System.Windows.Forms.Form

    Dim colDropDown As Janus.Windows.GridEX.GridEXColumn
    Private OLD_No_GrideExColumns As Integer
    ''' <summary>
    ''' Column collection taken in Load before any saved layout is applied; Save_Gridex_Layout
    ''' checks the grid's columns against it.
    ''' </summary>
    Private OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection

#Region " Private Functions/Sub "


    ''' <summary>
    ''' Writes the layout to StartupPath\1032\&lt;UserName&gt;_WDept.gxl, or deletes that file when
    ''' the columns differ so the next Load keeps the designer layout. Every exception is swallowed,
    ''' so a file error never stops the form from closing.
    ''' </summary>
    Private Sub Save_Gridex_Layout()
        Try
            Dim MisMatched As Boolean
            Dim i As Integer
            '-----------------------------------
            'ELENXO AN EXEI KANEI MPEI NEA STILH
            '-----------------------------------
            If GridEX1.RootTable.Columns.Count = Me.OLD_RootTable.Count Then
                ' Compares DataMember position by position, so a single difference is enough. For
                ' example, with 5 columns on both sides and only column 3 different, the file is
                ' deleted.
                For i = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(i).DataMember <> OLD_RootTable(i).DataMember Then
                        MisMatched = True
                    End If
                Next
                If MisMatched = True Then
                    IO.File.Delete(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WDept.gxl")
                Else
                    'OK Save Layout
                    Using stream As Stream = System.IO.File.Create(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WDept.gxl")
                        ' File.Create overwrites any earlier file, so it holds only this save.
                        GridEX1.SaveLayoutFile(stream)
                        stream.Flush()
                        stream.Close()
                    End Using
                End If
            Else
                'Dims Don't Match Delete Glx
                IO.File.Delete(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WDept.gxl")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_SearchWDept_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Save_Gridex_Layout()
    End Sub

    Private Sub frm_SearchWDept_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim str As IO.Stream
        Dim i As Integer
        ' Captured before LoadLayoutFile, so these reflect the designer columns, not the restored
        ' layout.
        OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
        OLD_RootTable = GridEX1.RootTable.Columns
        'Check gridex layout file
        If Dir(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WDept.gxl") <> "" Then
            str = IO.File.OpenRead(Application.StartupPath & "\1032\" & DAL.Globals.UserName & "_WDept.gxl")
            Try
                ' A layout file that fails to load is ignored and the grid keeps its current
                ' layout; Finally always releases the file.
                GridEX1.LoadLayoutFile(str)
            Catch ex As Exception
            Finally
                str.Close()
            End Try
            ' Only when the first column is hidden but offered in the field chooser are all hidden
            ' columns removed from the chooser.
            If (Not GridEX1.RootTable.Columns(0).Visible AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser) Then
                For i = 0 To GridEX1.RootTable.Columns.Count - 1
                    If (Not GridEX1.RootTable.Columns(i).Visible AndAlso GridEX1.RootTable.Columns(i).ShowInFieldChooser) Then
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
        ' Leaves no count selected, so the first ShowData normally finds no number and uses the
        ' 1,000,000 cap.
        cmb_Count.SelectedIndex = -1
        ShowData()
        TabControl1.SelectedIndex = 1
        ' Runs after the first ShowData; it must run only once, because each call adds another
        ' delete menu item.
        Read_Actions()
    End Sub
    ''' <summary>
    ''' Wired to the menu only when the user has the DELETE action. It deletes each selected row
    ''' through the DAL, then reloads. An exception ends the loop, rows already deleted stay
    ''' deleted, and the grid is not reloaded in that case.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As Object, ByVal s As EventArgs)
        Dim i As Integer
        Dim grEx As Janus.Windows.GridEX.GridEXRow
        Dim oWDept As Objects.WDept
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                For i = 0 To GridEX1.SelectedItems.Count - 1
                    grEx = GridEX1.SelectedItems(i).GetRow
                    If Not grEx Is Nothing Then
                        oWDept = grEx.DataRow
                        DAL.Provide_Data.DeleteSqlWDept(oWDept.WDeptID)
                    End If
                Next
                ShowData()
            Catch ex As Exception
                ' A foreign key error in the message text means the record is still referenced, so
                ' the user gets the "in use" message instead of the raw error.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
                End If
            End Try
        End If
    End Sub
    Private Sub Read_Actions()
        If HasAction(ACTIONS.DELETE) Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", New EventHandler(AddressOf Mass_Del))
        End If
        If HasAction(ACTIONS.NEW) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If
        If HasAction(ACTIONS.EDIT) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If


    End Sub

    Private Sub ShowData()
        Dim NoItems As Integer
        Dim grEx As Janus.Windows.GridEX.GridEXRow
        ' -1 marks that there was no current row, so no reselect is attempted after the reload.
        Dim CurrentID As Long = -1
        grEx = GridEX1.GetRow
        If Not grEx Is Nothing Then
            CurrentID = grEx.Cells("WDeptID").Value
        End If
        Try
            ' Works out the cap. "500" gives 500; empty or non-numeric text gives 1,000,000. Text
            ' that IsNumeric accepts but Int32 cannot hold, such as "1e10", throws in Convert and
            ' falls back to 50.
            If IsNumeric(cmb_Count.Text) Then
                NoItems = Convert.ToInt32(cmb_Count.Text)
            Else
                NoItems = 1000000
            End If
        Catch ex As Exception
            NoItems = 50
        End Try
        Try
            ' On failure the error is shown and the grid keeps its previous data source.
            GridEX1.DataSource = DAL.Load_Data.LoadAll_WDept_FromDb("", txt_Name.Text, NoItems).ToArray
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If CurrentID <> -1 Then
            ' Moves the cursor back to the record that was current before, e.g. after editing
            ' WDeptID 42 the grid returns to 42 rather than the first row.
            GridEX1.Find(GridEX1.RootTable.Columns("WDeptID"), Janus.Windows.GridEX.ConditionOperator.Equal, CurrentID, -1, 1)
        End If
    End Sub
#End Region

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab 0 holds the search criteria, so switching to it puts the cursor in the name box.
        If TabControl1.SelectedIndex = 0 Then
            txt_Name.Focus()
        End If
    End Sub


    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        ' Clearing both the index and the text makes the next search fall back to the 1,000,000
        ' cap.
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub


    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Toolbar buttons are told apart by their Tag string.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditWDept()
        ElseIf e.Button.Tag = "NEW" Then
            NewWDept()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            ShowHelp("Gen_Form")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Collects the WDeptID of every grid row in display order and passes it with the current row
    ''' index, then opens the edit dialog for the current record. The grid is reloaded only if the
    ''' dialog reports changes.
    ''' </summary>
    Private Sub EditWDept()
        Dim oWDept As CitizenServ.Objects.WDept
        Dim grEx As Janus.Windows.GridEX.GridEXRow
        Dim i As Integer
        Dim IDs() As Integer
        grEx = GridEX1.GetRow()
        If grEx Is Nothing Then Exit Sub
        ' The cursor is reset to Default on both the success and the error path.
        Me.Cursor = Cursors.WaitCursor

        ReDim IDs(GridEX1.RowCount - 1)
        For i = 0 To GridEX1.RowCount - 1
            IDs(i) = GridEX1.GetRow(i).Cells("WDeptID").Value
        Next
        oWDept = grEx.DataRow
        Try
            Dim frm As New frm_EditWDept
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = IDs
            frm.InitData(oWDept.WDeptID)
            Me.Cursor = Cursors.Default
            Dim Res As DialogResult
            Res = frm.ShowDialog(Me)
            If frm.ChangesMade Then
                ShowData()
            End If
            frm.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub NewWDept()
        Dim Res As DialogResult
        Try
            Dim frm As New frm_EditWDept
            ' -1 is passed in place of an existing WDeptID; the grid is reloaded only if the
            ' dialog reports changes.
            frm.InitData(-1)
            Res = frm.ShowDialog(Me)
            If frm.ChangesMade Then
                ShowData()
            End If
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub frm_SearchWDept_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            ' Switching to tab 0 also triggers TabControl1_SelectedIndexChanged, which focuses
            ' txt_Name.
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditWDept()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' Handles Escape again at grid level, so the form closes even while the grid has focus.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

End Class
