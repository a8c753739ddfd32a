' Provides a search screen for subfolder records: the criteria tab holds a name box, a folder
' picker and a row-limit combo, and ShowData loads the matching SubFolder objects into the Janus
' grid on the results tab. New, edit and mass delete work through frm_EditSubFolder or
' DeleteSqlSubFolder, and each path calls ShowData again to refresh the grid. HasAction
' permissions decide which of these actions are offered. On load the count combo is filled, the
' folder combo is initialised, the data is shown, the results tab is selected and then permissions
' are applied.
Imports CitizenServ.DAL.Load_Data
Imports CitizenServ.DAL.Provide_Data
Imports CitizenServ.Objects
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class frm_SearchSubFolder

#Region "Windows Form Designer generated code"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Form Events"
    ''' <summary>
    ''' The count combo is left with no selection, so the first search sees non-numeric text and
    ''' ShowData falls back to its 1000000 row limit.
    ''' </summary>
    Private Sub frm_SearchProt_SubFolder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        cmb_Count.SelectedIndex = -1

        cmb_Folder.Init("Folder", False, "", "", "")

        Call ShowData()
        Me.TabControl1.SelectedIndex = 1
        Call Read_Actions()

    End Sub
#End Region

#Region "Actions on data"
    ''' <summary>
    ''' Deletes each selected grid row by SF_ID after a Yes/No confirmation. If one delete throws,
    ''' the loop stops: earlier rows stay deleted and ShowData at the end is skipped.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As Object, ByVal s As System.EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim row As Janus.Windows.GridEX.GridEXRow
                Dim Prot_SubFolder As SubFolder
                For i As Integer = 0 To GridEX1.SelectedItems.Count - 1
                    row = GridEX1.SelectedItems(i).GetRow
                    If Not row Is Nothing Then
                        Prot_SubFolder = row.DataRow
                        Call DeleteSqlSubFolder(CStr(Prot_SubFolder.SF_ID), "")
                    End If
                Next
                Call ShowData()
            Catch ex As Exception
                ' InStr returns 0 when the text is absent, so this branch handles a foreign-key
                ' constraint message with a fixed message. Any other error shows its raw text.
                If Not InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") = 0 Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
                End If
            End Try
        End If

    End Sub
    ''' <summary>
    ''' The delete menu item is added only when permitted. The New and Edit toolbar buttons are
    ''' enabled or disabled to match the user's permissions.
    ''' </summary>
    Private Sub Read_Actions()
        If HasAction(Actions.Delete) Then
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)
        End If

        If HasAction(Actions.[New]) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If

        If HasAction(Actions.Edit) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Remembers the SF_ID of the current row, reloads the grid and then moves back to that record
    ''' if it is still listed. The row limit works like this: "500" gives 500, empty text gives
    ''' 1000000, and "3000000000" passes IsNumeric but overflows ToInt32, so it gives 50.
    ''' </summary>
    Private Sub ShowData()
        Dim StartID As Long = -1

        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If Not row Is Nothing Then
            StartID = row.Cells("SF_ID").Value
        End If
        Dim cnt As Integer
        Try
            If IsNumeric(cmb_Count.Text) Then
                cnt = Convert.ToInt32(cmb_Count.Text)
            Else
                cnt = 1000000
            End If
        Catch ex As Exception
            cnt = 50
        End Try
        Try
            ' When no folder is bound, an empty string is passed in place of Nothing.
            Dim myData As SubFolder() = LoadAllSubFolderFromDb("", txt_Name.Text, IIf(cmb_Folder.BoundID Is Nothing, "", cmb_Folder.BoundID), cnt).ToArray
            GridEX1.DataSource = myData

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        If StartID <> -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("SF_ID"), Janus.Windows.GridEX.ConditionOperator.Equal, StartID, -1, 1)
        End If

    End Sub
    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Call ShowData()
        TabControl1.SelectedIndex = 1

    End Sub
    ''' <summary>
    ''' Tab 0 is the criteria tab, so the cursor goes to the name box.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            txt_Name.Focus()
            Return
        End If

    End Sub
    ''' <summary>
    ''' Only the name and count are reset; the folder selection is kept.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""

    End Sub
    ''' <summary>
    ''' Actions are chosen by the button Tag. CARD toggles between table and card view, and HELP
    ''' does nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            Call EditProt_SubFolder()
        ElseIf e.Button.Tag = "NEW" Then
            Call NewProt_SubFolder()
        ElseIf e.Button.Tag = "REFRESH" Then
            Call ShowData()
        ElseIf e.Button.Tag = "HELP" Then
        ElseIf e.Button.Tag = "CLOSE" Then
            Close()
        End If

    End Sub
    ''' <summary>
    ''' Gives the edit form every grid row's SF_ID in display order, plus the current row index, so
    ''' it can step through records. The grid reloads only if the form reports changes.
    ''' </summary>
    Private Sub EditProt_SubFolder()
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If row Is Nothing Then
            Return
        End If

        Me.Cursor = Cursors.WaitCursor
        ' When the grid has no rows, GetRow returns Nothing and the method has already returned,
        ' so the array always has at least one slot.
        Dim IDRow(GridEX1.RowCount - 1) As Integer
        For i As Integer = 0 To GridEX1.RowCount - 1
            IDRow(i) = GridEX1.GetRow(i).Cells("SF_ID").Value
        Next

        Dim myObj As SubFolder = row.DataRow
        Try
            Using frm As New frm_EditSubFolder()
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = IDRow

            frm.InitData(myObj.SF_ID)

            Me.Cursor = Cursors.Default
            Dim dr As DialogResult = frm.ShowDialog(Me)
            If frm.ChangesMade Then Call ShowData()
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    Private Sub NewProt_SubFolder()
        Try
            Using frm As New frm_EditSubFolder()

            ' -1 is passed in place of an existing SF_ID, which opens the form for a new record.
            frm.InitData(-1)
            Dim dr As DialogResult = frm.ShowDialog(Me)
            If frm.ChangesMade Then Call ShowData()
            End Using

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' F8 returns to the criteria tab, Escape closes the form and F1 is swallowed with no action.
    ''' </summary>
    Private Sub frm_SearchProt_SubFolder_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
            Exit Sub
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            Exit Sub
        End If

    End Sub
    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        Call EditProt_SubFolder()

    End Sub
    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Clearing AcceptButton while the folder picker has focus stops Enter from triggering a
    ''' search; the Leave handler restores it.
    ''' </summary>
    Private Sub cmb_Folder_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Folder.Enter
        Me.AcceptButton = Nothing

    End Sub
    Private Sub cmb_Folder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Folder.Leave
        Me.AcceptButton = bt_Search

    End Sub
#End Region

End Class
