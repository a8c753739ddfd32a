' Lets the user search Aitisi_Categ records by name with a chosen row limit, list them in a grid,
' edit or create records through frm_EditAitisi_Categ, and delete selected rows. On load the limit
' choices are filled, ShowData runs, the results tab is shown and the toolbar and menu are set
' from API.HasAction. ShowData is the one reload path: search, refresh, deletion and any dialog
' that reports changes all call it. Before reloading, ShowData remembers the current row's ACatID
' and afterwards tries to return the cursor to that record.
Imports Janus.Windows.GridEX
Imports CitizenServ.BLL
Imports CitizenServ.Objects

Public Class frm_SearchAitisi_Categ

    Private Sub frm_SearchAitisi_Categ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' With no item selected the text is empty, so the first ShowData takes the non-numeric
        ' branch and asks for up to 1000000 rows.
        cmb_Count.SelectedIndex = -1

        ShowData()

        ' Index 1 is the results tab; index 0 holds the search fields, which is why the tab
        ' handler focuses txt_Name there.
        TabControl1.SelectedIndex = 1
        Read_Actions()
    End Sub

#Region " Privileges & Actions "
    ''' <summary>
    ''' Rows are deleted one at a time through the data layer. An exception ends the loop, so later
    ''' selected rows are not attempted and ShowData is skipped.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As System.Object, ByVal s As System.EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try

                Dim i As Integer
                Dim row As GridEXRow
                Dim selRowItem As Aitisi_Categ
                For i = 0 To GridEX1.SelectedItems.Count - 1
                    row = GridEX1.SelectedItems(i).GetRow

                    If Not row Is Nothing Then
                        selRowItem = CType(row.DataRow, Aitisi_Categ)
                        DAL.Provide_Data.DeleteSqlAitisi_Categ(CStr(selRowItem.ACatID))
                    End If

                Next i

                ShowData()
            Catch ex As Exception
                ' An error message containing the foreign-key reference-constraint wording is
                ' taken to mean the record is referenced elsewhere and gets its own message.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
                End If
            End Try
        End If
    End Sub
    Private Sub Read_Actions()
        ' The delete menu entry is only added when the Delete right exists, and this runs once,
        ' from Load.
        If API.HasAction(Actions.Delete) Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)
        End If
        If API.HasAction(Actions.[New]) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If
        If API.HasAction(Actions.Edit) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If
    End Sub
#End Region

#Region " Private Methods "
    Private Sub ShowData()
        ' -1 marks that there is no current row to restore after the reload.
        Dim selid As Long = -1
        Dim rw As GridEXRow = GridEX1.GetRow
        If Not rw Is Nothing Then
            selid = CType(rw.Cells.Item("ACatID").Value, Long)

        End If

        Dim cnt As Integer
        Try
            ' Empty or non-numeric text gives 1000000. Text that IsNumeric accepts but ToInt32
            ' rejects, such as "1e3" or "99999999999", throws and falls back to 50.
            If IsNumeric(cmb_Count.Text) Then
                cnt = Convert.ToInt32(cmb_Count.Text)
            Else
                cnt = 1000000
            End If

        Catch ex As Exception
            cnt = 50
        End Try

        Try
            Dim objs() As Objects.Aitisi_Categ = DAL.Load_Data.LoadAll_Aitisi_Categ_FromDb("", txt_Name.Text, cnt).ToArray
            GridEX1.DataSource = objs
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & _
                        vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Uses the remembered ACatID so the user stays on the same record after a search or edit.
        If Not selid = -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("ACatID"), Janus.Windows.GridEX.ConditionOperator.Equal, selid, -1, 1)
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
    ''' Only the criteria are reset; the grid keeps its results until the next search.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their Tag string.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If

        ElseIf e.Button.Tag = "EDIT" Then
            EditAitisi_Categ()

        ElseIf e.Button.Tag = "NEW" Then
            NewAitisi_Categ()

        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()

        ElseIf e.Button.Tag = "HELP" Then
            API.ShowHelp("Gen_Form")

        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' Collects the ACatID of every grid row in display order and passes it with the current row
    ''' index, so the edit form gets the whole list plus its starting position.
    ''' </summary>
    Private Sub EditAitisi_Categ()
        Dim I As Integer
        Dim rw As GridEXRow = GridEX1.GetRow
        Dim ItemsArray() As Integer

        If rw Is Nothing Then
            Exit Sub
        End If

        ' Και βεβαια το τρέχων αντικείμενο ανάκτησης και διόρθωσης: 
        Me.Cursor = Cursors.WaitCursor
        ' One slot per grid row: with 3 rows, RowCount - 1 = 2 gives indices 0 to 2.
        ReDim ItemsArray(GridEX1.RowCount - 1)

        For I = 0 To GridEX1.RowCount - 1
            ItemsArray(I) = GridEX1.GetRow(I).Cells("ACatID").Value
        Next I

        ' The cast holds because ShowData binds an array of Aitisi_Categ as the grid's DataSource.
        Dim item As Aitisi_Categ = CType(rw.DataRow, Aitisi_Categ)

        Try
            Using frm As New frm_EditAitisi_Categ
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = ItemsArray
            frm.InitData(item.ACatID)
            Me.Cursor = Cursors.Default

            Dim dlgr As DialogResult = frm.ShowDialog(Me)

            ' The grid is reloaded only when the form reports changes, whatever DialogResult it
            ' returned.
            If frm.ChangesMade Then
                ShowData()
            End If
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & _
                            vbCrLf & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub NewAitisi_Categ()
        Try
            Using frm As New frm_EditAitisi_Categ
            ' The edit form is opened with -1 instead of an existing ACatID.
            frm.InitData(-1)
            Dim dlgr As DialogResult = frm.ShowDialog(Me)

            If frm.ChangesMade Then
                ShowData()
            End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & _
                        vbCrLf & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub frm_SearchAitisi_Categ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F8 switches to the search tab, whose handler then focuses txt_Name.
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Double-click opens the same edit path as the EDIT toolbar button.
    ''' </summary>
    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditAitisi_Categ()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' Escape pressed inside the grid also closes the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub
End Class
