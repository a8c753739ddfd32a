''' <summary>
''' Lists Torlafen_Argies records in a Janus GridEX grid, filtered by an optional date, the txt_Name
''' text and a row limit, and lets the user add, edit, delete and seed records. ShowData is the only
''' path that loads data: it reads the criteria controls, calls
''' DAL.Load_Data.LoadAllTorlafen_ArgiesFromDb and rebinds the grid, and each action that changes
''' data ends by calling it. Records are identified by their Arg_Date value, which is the key used
''' for deletion, for the edit form and for reselecting the row after a reload. Load fills the count
''' list and clears the date before the first ShowData, then Read_Actions sets which actions are
''' available.
''' </summary>
Public Class frm_SearchTorlafen_Argies
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Fills the row-limit choices and clears the date, then runs a first search with those empty
    ''' criteria before switching to tab 1 and applying the API.HasAction checks.
    ''' </summary>
    Private Sub frm_SearchTorlafen_Argies_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        cmb_Count.SelectedIndex = -1

        dt_Arg_Date.BindableValue = Nothing

        ShowData()

        TabControl1.SelectedIndex = 1

        Read_Actions()

    End Sub

#Region "Εγγραφές Μερίδας"

    ''' <summary>
    ''' Attached to the delete menu item by Read_Actions. Deletes each selected record by its
    ''' Arg_Date, one call at a time, then reloads once; if a delete throws, the remaining ones are
    ''' skipped, earlier ones stay deleted and the grid is not reloaded.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As System.Object, ByVal s As System.EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try

                Dim i As Integer
                Dim RD As Janus.Windows.GridEX.GridEXRow
                Dim A1 As Objects.Torlafen_Argies
                For i = 0 To GridEX1.SelectedItems.Count - 1
                    RD = GridEX1.SelectedItems(i).GetRow
                    ' A selected item whose GetRow returns Nothing is skipped rather than failing
                    ' the loop.
                    If Not RD Is Nothing Then
                        A1 = RD.DataRow
                        DAL.Provide_Data.DeleteSqlTorlafen_Argies(A1.Arg_Date)
                    End If
                Next
                ShowData()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub
#End Region

    ''' <summary>
    ''' The delete menu item is added only when API.HasAction(0) is true, so Mass_Del cannot be
    ''' reached otherwise; codes 5 and 6 set the Enabled state of the first two toolbar buttons.
    ''' </summary>
    Private Sub Read_Actions()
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

    Private Sub ShowData()
        Dim NewDate As Date

        'Remember current date
        Dim CurRow As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow()

        ' With no current row NewDate keeps Date's default value, which the check after the reload
        ' treats as nothing to reselect.
        If Not CurRow Is Nothing Then
            NewDate = CurRow.Cells("Arg_Date").Value
        End If

        Dim SearchDate As String
        ' An empty or DBNull date is sent as an empty string.
        If dt_Arg_Date.BindableValue Is Nothing Or dt_Arg_Date.BindableValue Is DBNull.Value Then
            SearchDate = ""
        Else
            SearchDate = dt_Arg_Date.BindableValue
        End If

        Dim Count As Integer

        Try
            ' A typed or chosen number is used as is; non-numeric or empty text gives 1000000;
            ' text such as "99999999999" passes IsNumeric but overflows Convert.ToInt32, so the
            ' Catch gives 50.
            If IsNumeric(cmb_Count.Text) Then
                Count = Convert.ToInt32(cmb_Count.Text)
            Else
                Count = 1000000
            End If
        Catch ex As Exception
            Count = 50
        End Try

        Try
            ' If the load throws, the message is shown and the grid keeps its previous data
            ' source.
            Dim Maps As CitizenServ.Objects.Torlafen_Argies() = CitizenServ.DAL.Load_Data.LoadAllTorlafen_ArgiesFromDb(SearchDate, txt_Name.Text, Count).ToArray

            GridEX1.DataSource = Maps
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Find searches the Arg_Date column for the remembered date so the cursor returns to the
        ' same record after rebinding; if that record is gone, no row matches.
        If NewDate <> Nothing Then
            GridEX1.Find(GridEX1.RootTable.Columns("Arg_Date"), Janus.Windows.GridEX.ConditionOperator.Equal, NewDate, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click

        ' Reruns the search with the current criteria and moves to tab 1.
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then dt_Arg_Date.Focus()

    End Sub

    ''' <summary>
    ''' Only resets the criteria; the grid keeps the last results until the next search.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click

        txt_Name.Text = ""

        dt_Arg_Date.BindableValue = Nothing
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Dispatches on the Tag string of the clicked toolbar button; CARD toggles the grid
        ' between table and card view.
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditTorlafen_Argies()
        ElseIf e.Button.Tag = "NEW" Then
            NewTorlafen_Argies()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
        ElseIf e.Button.Tag = "CLOSE" Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit form for the current row. Ids holds the Arg_Date of every grid row in display
    ''' order and CurrentIndex is the current row's position, so together they locate the record
    ''' within Ids.
    ''' </summary>
    Private Sub EditTorlafen_Argies()

        Dim CurRow As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow()

        If CurRow Is Nothing Then Return

        ' The cursor is reset before ShowDialog and again in the Catch, so the wait cursor is not
        ' left on while the modal form is open or after an error.
        Me.Cursor = Cursors.WaitCursor

        'Save row identifiers so the user can use the previous/next buttons
        Dim Ids(GridEX1.RowCount - 1) As Date
        For i As Integer = 0 To GridEX1.RowCount - 1
            Ids(i) = GridEX1.GetRow(i).Cells("Arg_Date").Value
        Next

        Dim A As CitizenServ.Objects.Torlafen_Argies

        A = CurRow.DataRow

        Try
            Dim Building As New frm_EditTorlafen_Argies
            Building.CurrentIndex = GridEX1.Row
            Building.IDs = Ids
            ' The record key is passed as a yyyy-MM-dd string.
            Building.InitData(Convert.ToDateTime(A.Arg_Date).ToString("yyyy-MM-dd"))
            Me.Cursor = Cursors.Default
            Building.ShowDialog(Me)

            ' Reloads only when the edit form reports changes; the form is disposed explicitly
            ' because a form shown with ShowDialog is not disposed on close.
            If Building.ChangesMade Then ShowData()
            Building.Dispose()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same modal flow as editing, but InitData gets an empty string instead of a date key and no
    ''' ID list is supplied.
    ''' </summary>
    Private Sub NewTorlafen_Argies()

        Try

            Dim Torlafen_Argies As New frm_EditTorlafen_Argies
            Torlafen_Argies.InitData("")
            Torlafen_Argies.ShowDialog(Me)
            If Torlafen_Argies.ChangesMade Then ShowData()
            Torlafen_Argies.Dispose()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_SearchTorlafen_Argies_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F8 moves to tab 0, which the SelectedIndexChanged handler answers by focusing the date
        ' field.
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If


    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' Double-clicking a row does the same as the EDIT toolbar button.
        EditTorlafen_Argies()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If

    End Sub

    Private Sub ubt_SaveStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_SaveStandard.Click
        Dim year As Integer = Now.Year
        Dim ds As DataSet = Nothing
        ' Row 0 of ArgData holds date strings built as year-month-day without zero padding (for
        ' year Y, the second entry is Y-1-6), row 1 the matching descriptions; column i pairs
        ' them.
        Dim ArgData(1, 7) As String

        ' Any exception ends the remaining inserts and shows a message; rows inserted before it stay
        ' saved.
        Try
            ds = New DataSet

            ArgData(0, 0) = year & "-1-1"
            ArgData(1, 0) = "Πρωτοχρονιά"
            ArgData(0, 1) = year & "-1-6"
            ArgData(1, 1) = "Θεοφάνεια"
            ArgData(0, 2) = year & "-3-25"
            ArgData(1, 2) = "25η Μαρτίου (επανάσταση του 1821)"
            ArgData(0, 3) = year & "-5-1"
            ArgData(1, 3) = "Πρωτομαγιά"
            ArgData(0, 4) = year & "-8-15"
            ArgData(1, 4) = "Κοίμηση της Θεοτόκου"
            ArgData(0, 5) = year & "-10-28"
            ArgData(1, 5) = "28η Οκτωβρίου (επέτειος του ΟΧΙ)"
            ArgData(0, 6) = year & "-12-25"
            ArgData(1, 6) = "Χριστούγεννα"
            ArgData(0, 7) = year & "-12-26"
            ArgData(1, 7) = "επ. Χριστουγέννων"

            ' GetUpperBound(1) is 7, so all eight dates are checked in turn.
            For i As Integer = 0 To ArgData.GetUpperBound(1)
                ds = DAL.Globals.GetDataSet("select 1 as f from Torlafen_Argies where Arg_Date = '" & ArgData(0, i) & "'")
                Dim upd As Boolean = False
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' The existence query returns 1 in column f when a row with that date
                        ' exists, which converts to True; no row leaves upd False and the insert
                        ' runs.
                        upd = ds.Tables(0).Rows(0).Item("f")
                    End If
                End If
                If Not (upd) Then
                    DAL.Globals.SetDataSet("insert into Torlafen_Argies (Arg_Date, Arg_Descr) values ('" & ArgData(0, i) & "','" & ArgData(1, i) & "')")
                End If
            Next
            ' Reloads after all inserts, and the Catch reloads too so any rows inserted before a
            ' failure appear.
            ShowData()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ShowData()
        End Try
    End Sub

End Class
