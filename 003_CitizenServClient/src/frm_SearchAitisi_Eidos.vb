' A search window for Aitisi_Eidos records: on load it fills the row-limit choices, sets up the
' category filter, runs ShowData, shows the results tab, and then turns toolbar and menu actions
' on or off by the user's permissions. ShowData is the one path that queries the DAL with the
' name, category and row limit and rebinds GridEX1, reselecting the previously current record by
' its AEidosID. Edit, new, refresh and mass delete all end in ShowData; edit and new call it only
' when the edit form reports ChangesMade. The edit form receives the IDs of every grid row and the
' current row index so it can step through them.
Partial Public Class frm_SearchAitisi_Eidos
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frm_SearchAitisi_Eidos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmb_Count.Items.Add("50")
        Me.cmb_Count.Items.Add("100")
        Me.cmb_Count.Items.Add("500")
        Me.cmb_Count.Items.Add("1000")
        Me.cmb_Count.Items.Add("50000")
        ' With no item selected the text is empty, so on first load ShowData finds it non-numeric
        ' and uses a limit of 1000000.
        Me.cmb_Count.SelectedIndex = -1

        Me.cmb_Aitisi_Categ.Init("Aitisi_Categ", False, "", "", "")

        ShowData()
        ' Index 1 holds the results grid; index 0 holds the filter fields that
        ' TabControl1_SelectedIndexChanged focuses.
        Me.TabControl1.SelectedIndex = 1

        Read_Actions()
    End Sub

    Private Sub Mass_Del(ByVal sender As System.Object, ByVal s As EventArgs)
        If System.Windows.Forms.MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", _
            "Διαγραφή...", System.Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then

            Dim row As Janus.Windows.GridEX.GridEXRow
            Dim subf As CitizenServ.Objects.Aitisi_Eidos
            Try
                ' Rows are deleted one at a time. An exception stops the loop at that row, rows
                ' deleted before it stay deleted, and ShowData is not called in that case.
                For i As Integer = 0 To GridEX1.SelectedItems.Count - 1
                    row = GridEX1.SelectedItems(i).GetRow
                    If Not row Is Nothing Then
                        ' DataRow is the bound Aitisi_Eidos object, because ShowData binds an
                        ' array of these objects.
                        subf = row.DataRow
                        DAL.Provide_Data.DeleteSqlAitisi_Eidos(subf.AEidosID)
                    End If
                Next
                ShowData()
            Catch ex As System.Exception
                ' A foreign key error text in the message means the record is still referenced
                ' elsewhere, so a specific message is shown.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", _
                   "Διαγραφή Εγγραφής...", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Else
                    System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
                End If
            End Try
        End If
    End Sub

    Private Sub Read_Actions()
        If HasAction(Actions.Delete) = True Then
            ' The delete menu entry exists only when delete is permitted, so without that
            ' permission Mass_Del cannot be reached.
            Me.mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", New System.EventHandler(AddressOf Mass_Del))
        End If

        If HasAction(Actions.[New]) = True Then
            Me.ToolBarButton1.Enabled = True
        Else
            Me.ToolBarButton1.Enabled = False
        End If

        If HasAction(Actions.Edit) = True Then
            Me.ToolBarButton2.Enabled = True
        Else
            Me.ToolBarButton2.Enabled = False
        End If
    End Sub

    Private Sub ShowData()
        ' UserID keeps the AEidosID of the current row so it can be reselected after the reload;
        ' -1 means no row was current.
        Dim UserID As Long = -1

        Dim current_pos As Janus.Windows.GridEX.GridEXRow
        current_pos = Me.GridEX1.GetRow()
        If Not current_pos Is Nothing Then UserID = current_pos.Cells("AEidosID").Value

        Dim Count As Integer
        Try
            ' For example, "500" gives 500, while empty or "abc" gives 1000000. A numeric text too
            ' large for Int32, such as "99999999999", makes Convert throw, so the limit becomes
            ' 50.
            If IsNumeric(cmb_Count.Text) = True Then
                Count = Convert.ToInt32(cmb_Count.Text)
            Else
                Count = 1000000
            End If
        Catch ex As Exception
            Count = 50
        End Try

        Try
            ' If no category is bound, an empty string is passed as the category. On failure the
            ' grid keeps its previous DataSource.
            Me.GridEX1.DataSource = DAL.Load_Data.LoadAll_Aitisi_Eidos_FromDb( _
            "", Me.txt_Name.Text, IIf(Me.cmb_Aitisi_Categ.BoundID Is Nothing, "", Me.cmb_Aitisi_Categ.BoundID), Count).ToArray()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", _
                "Αναζήτηση...", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        ' Find moves the current row back to the saved record if it is still in the new results.
        If Not UserID = -1 Then Me.GridEX1.Find(Me.GridEX1.RootTable.Columns("AEidosID"), Janus.Windows.GridEX.ConditionOperator.Equal, UserID, -1, 1)
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        Me.TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If Me.TabControl1.SelectedIndex = 0 Then
            Me.txt_Name.Focus()
        End If
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        Me.txt_Name.Text = ""
        Me.cmb_Count.SelectedIndex = -1
        ' The text is cleared too, since a typed value is not removed by resetting the index
        ' alone. The category filter is left as it is.
        Me.cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button's Tag selects the action; a Tag not listed here does nothing.
        If e.Button.Tag = "CARD" Then
            If Me.GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                Me.GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                Me.GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditAitisi_Eidos()
        ElseIf e.Button.Tag = "NEW" Then
            NewAitisi_Eidos()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            ShowHelp("Gen_Form")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    Private Sub EditAitisi_Eidos()
        Dim row As Janus.Windows.GridEX.GridEXRow
        row = GridEX1.GetRow()

        If row Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' The IDs are collected in grid order. For three rows with the second current, ids has
        ' three entries and CurrentIndex is 1.
        Dim ids(GridEX1.RowCount - 1) As Integer
        For i As Integer = 0 To GridEX1.RowCount - 1
            ids(i) = GridEX1.GetRow(i).Cells("AEidosID").Value
        Next

        Dim curObj As CitizenServ.Objects.Aitisi_Eidos = row.DataRow
        Try
            Dim f As New frm_EditAitisi_Eidos()
            f.Preload_Data()
            f.CurrentIndex = GridEX1.Row
            f.IDs = ids
            f.InitData(curObj.AEidosID)
            ' The cursor is reset before the modal dialog opens, so it is not stuck as a wait
            ' cursor while the user edits.
            Me.Cursor = Cursors.Default
            Dim r As DialogResult = f.ShowDialog(Me)
            If f.ChangesMade = True Then
                ShowData()
            End If
            f.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", _
                "Διόρθωση...", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NewAitisi_Eidos()
        Try
            Dim f As New frm_EditAitisi_Eidos()
            f.Preload_Data()
            ' -1 tells the edit form to start a new record instead of loading an existing one.
            f.InitData(-1)
            Dim r As DialogResult = f.ShowDialog(Me)
            If f.ChangesMade = True Then
                ShowData()
            End If
            f.Dispose()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", _
                "Νέα Εγγραφή...", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchAitisi_Eidos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F8 jumps back to the filter tab.
        If e.KeyCode = System.Windows.Forms.Keys.F8 Then
            Me.TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditAitisi_Eidos()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
        End If
    End Sub

    Private Sub cmb_Aitisi_Categ_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Aitisi_Categ.Enter
        ' Clearing AcceptButton lets Enter reach the category combo instead of starting a search.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub cmb_Aitisi_Categ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Aitisi_Categ.Leave
        ' Leaving the combo restores Enter as the trigger for bt_Search.
        Me.AcceptButton = Me.bt_Search
    End Sub

End Class
