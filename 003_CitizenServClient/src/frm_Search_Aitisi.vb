' Search form for Aitisi records. ShowData turns the filter controls into arguments for
' Load_Data.LoadAll_Aitisi_FromDb, binds the result to GridEX1 and keeps Print_sSQL as the list of
' loaded AitisiID values, which Print_List puts in the report query. Editing, creating, deleting
' and history all start from the grid's current or selected rows, and each change reloads the grid
' through ShowData. Load takes the grid's columns before applying the user's saved layout from
' StartupPath\1032\<UserName>_Aitisi.gxl, then runs the first search and only then builds the
' permission-dependent menu; closing the form writes the layout back.
Imports CitizenServ.BLL
Imports CitizenServ.BLL.Modules
Imports CitizenServ.DAL
Imports CitizenServ.Objects

Public Class frm_Search_Aitisi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The column found under the pointer at the last mouse-up on the grid; the hide-column menu
    ''' item acts on it.
    ''' </summary>
    Private colDropDown As Janus.Windows.GridEX.GridEXColumn
    Private OLD_No_GrideExColumns As Integer
    ''' <summary>
    ''' Holds the root table's column collection as obtained in Load before the saved layout is
    ''' applied; Save_Gridex_Layout compares the current columns against it.
    ''' </summary>
    Private OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection
    Private Tp As New ToolTip
    ''' <summary>
    ''' Comma-separated AitisiID values of the rows loaded by the last ShowData, or empty when
    ''' nothing is loaded; Print_List skips printing when it is empty.
    ''' </summary>
    Private Print_sSQL As String = ""

    ''' <summary>
    ''' Writes the grid layout to the user's .gxl file only when column count and the DataMember at
    ''' each position match; any difference deletes the file so the next Load keeps the designer
    ''' layout. Every exception, such as a missing 1032 folder, is swallowed, so the form always
    ''' closes.
    ''' </summary>
    Private Sub Save_Gridex_Layout()

        'Save Grideex Layout

        Try

            Dim Found_Change As Boolean

            ' A count mismatch alone is enough to drop the saved layout.
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then

                For N_Count As Integer = 0 To OLD_RootTable.Count - 1

                    If GridEX1.RootTable.Columns(N_Count).DataMember <> OLD_RootTable.Item(N_Count).DataMember Then
                        Found_Change = True
                    End If

                Next

                If Found_Change Then
                    System.IO.File.Delete(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_Aitisi.gxl")
                Else
                    Dim objStream As System.IO.Stream
                    ' File.Create overwrites any earlier layout file for this user.
                    objStream = System.IO.File.Create(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_Aitisi.gxl")
                    GridEX1.SaveLayoutFile(objStream)
                    objStream.Flush()
                    objStream.Close()
                End If

            Else

                System.IO.File.Delete(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_Aitisi.gxl")

            End If

        Catch ex As Exception
            ' Do Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Columns shown or hidden through the field chooser persist because the layout is saved on
    ''' closing.
    ''' </summary>
    Private Sub bt_Show_Columns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Show_Columns.Click

        Try
            GridEX1.ShowFieldChooser(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub frm_Search_Aitisi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Save_Gridex_Layout()
    End Sub

    ''' <summary>
    ''' Attached to the grid context menu by Read_Actions; when no column was recorded nothing
    ''' happens.
    ''' </summary>
    Private Sub Hide_Column(ByVal sender As Object, ByVal s As System.EventArgs)
        If colDropDown IsNot Nothing Then colDropDown.Visible = False
    End Sub

    Private Sub GridEX1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.MouseEnter
        ' Clearing first keeps repeated mouse entries from stacking tooltips.
        Tp.RemoveAll()
        Tp.SetToolTip(GridEX1, "01. Διπλό κλίκ για Διαχείριση Εγγραφής" & vbNewLine & _
                               "02. Δεξί κλίκ για Επιλογές")
    End Sub

    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        ' Recorded on every button release, so the hide-column item hides whichever column was
        ' clicked last.
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub

    Private Sub frm_Search_Aitisi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim I As Integer

        OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
        OLD_RootTable = GridEX1.RootTable.Columns

        ' Dir returns an empty string when the file is absent, so the saved layout is only loaded
        ' when it exists.
        If Dir(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_Aitisi.gxl") <> "" Then

            Dim objStream As System.IO.Stream
            objStream = System.IO.File.OpenRead(Windows.Forms.Application.StartupPath & "\1032\" & Globals.UserName & "_Aitisi.gxl")
            Try
                ' A layout that fails to load is ignored and the grid keeps its designer columns;
                ' Finally still releases the file.
                GridEX1.LoadLayoutFile(objStream)
            Catch ex As Exception
            Finally
                objStream.Close()
            End Try

            ' Runs only when the first column is hidden but still offered in the field chooser;
            ' then every hidden column is removed from the chooser. Example: columns 0 and 3
            ' hidden and offered → both leave the chooser; with column 0 visible nothing changes.
            If Not GridEX1.RootTable.Columns(0).Visible AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser = True Then
                For I = 0 To GridEX1.RootTable.Columns.Count - 1
                    If Not GridEX1.RootTable.Columns(I).Visible AndAlso GridEX1.RootTable.Columns(I).ShowInFieldChooser = True Then
                        GridEX1.RootTable.Columns(I).ShowInFieldChooser = False
                    End If
                Next
            End If

        End If

        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' No selection leaves the text empty, which ShowData treats as non-numeric, raising the
        ' row limit to 1,000,000.
        cmb_Count.SelectedIndex = -1

        ' cmd_EidosID is not initialised here; it is filled on entry, filtered by the chosen
        ' category.
        cmb_Aitisi_Categ.Init("Aitisi_Categ", False, "", "", "")
        cmb_WUserID.Init("PortalMembers", True, "", "", "")
        cmd_StatusID.Init("WorkStatus", False, "", "", "")
        cmb_ReceiveSource.Init("ReceiveSource", False, "", "", "")

        dt_DateIn_From.BindableValue = Nothing
        dt_DateIn_To.BindableValue = Nothing

        ' Εστίαση στο  πεδίο ΑΑ.
        txt_AA.Focus()
        ' Places the caret after any existing text in the AA box.
        Me.txt_AA.Select(Me.txt_AA.Text.Length, 0)

        ' The first search runs with empty filters, then the results tab is shown; Read_Actions
        ' follows so its menu items are added once.
        ShowData()
        TabControl1.SelectedIndex = 1

        Read_Actions()

    End Sub

    ''' <summary>
    ''' Deletes each selected row after confirmation and writes a "D_R" audit entry per deleted
    ''' record. An exception stops the loop: records already deleted stay deleted and the grid is
    ''' not reloaded.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As Object, ByVal s As System.EventArgs)

        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            Try

                For i As Integer = 0 To GridEX1.SelectedItems.Count - 1
                    Dim GridexRow As Janus.Windows.GridEX.GridEXRow = GridEX1.SelectedItems(i).GetRow()
                    If Not GridexRow Is Nothing Then
                        ' Grid rows carry Aitisi objects because ShowData binds an array of them.
                        Dim CurrObj As Aitisi = GridexRow.DataRow
                        Provide_Data.DeleteSqlAitisi(CurrObj.AitisiID, "")
                        Globals.AuditLog(CurrObj.Table_Name, Nothing, "D_R", CurrObj.AitisiID)
                    End If
                Next

                ShowData()

            Catch ex As Exception
                ' A foreign-key violation in the message means the record is still referenced
                ' elsewhere, which gets its own message.
                If InStr(ex.Message, "COLUMN REFERENCE constraint 'FK") <> 0 Then
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή. Η εγγραφή χρησιμοποιείται.", "Διαγραφή Εγγραφής...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine + vbNewLine & ex.Message)
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The hide-column item is always added; delete and record history need DeleteRecord; toolbar
    ''' buttons 1 and 2 follow NewRecord and EditRecord. Calling it again would add the menu items a
    ''' second time.
    ''' </summary>
    Private Sub Read_Actions()

        mnu_Delete.MenuItems.Add("Απόκρυψη Στήλης", AddressOf Hide_Column)

        If API.HasAction(Actions.DeleteRecord) Then

            mnu_Delete.MenuItems.Add("-")
            mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)

            mnu_Delete.MenuItems.Add("-")
            mnu_Delete.MenuItems.Add("Ιστορικό Εγγραφής", AddressOf Record_Statistics)

        End If

        If API.HasAction(Actions.NewRecord) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If

        If API.HasAction(Actions.EditRecord) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If

    End Sub

    Private Sub Record_Statistics(ByVal sender As Object, ByVal s As System.EventArgs)
        Dim frm As New frm_Record_History
        ' With an empty grid the history dialog still opens, but Init_Data is not called.
        If GridEX1.RowCount > 0 Then frm.Init_Data(GridEX1.GetRow.Cells("AitisiID").Text, "Aitisi")
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Remembers the current row's ID, turns each unset filter into an empty string, reloads the
    ''' grid, rebuilds Print_sSQL and then moves back to the remembered record if it is still in the
    ''' results.
    ''' </summary>
    Private Sub ShowData()

        Dim TopRecords As Integer
        Dim Found_ID As Long = -1

        ' Get Cover Data

        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow()

        Dim li_WorkStatusID As String = ""
        Dim li_WUserID As String = ""
        Dim li_Aitisi_Categ As String = ""
        Dim li_EidosID As String = ""
        Dim li_StartDate As String = ""
        Dim li_FinalDate As String = ""
        Dim li_ReceiveSource As String = ""

        If Not row Is Nothing Then Found_ID = row.Cells("AitisiID").Value

        If Not cmb_Aitisi_Categ.BoundID Is Nothing Then
            li_Aitisi_Categ = cmb_Aitisi_Categ.BoundID
        Else
            li_Aitisi_Categ = ""
        End If

        If Not cmb_WUserID.BoundID Is Nothing Then
            li_WUserID = cmb_WUserID.BoundID
        Else
            li_WUserID = ""
        End If

        If Not cmd_EidosID.BoundID Is Nothing Then
            li_EidosID = cmd_EidosID.BoundID
        Else
            li_EidosID = ""
        End If

        If Not cmd_StatusID.BoundID Is Nothing Then
            li_WorkStatusID = cmd_StatusID.BoundID
        Else
            li_WorkStatusID = ""
        End If

        If dt_DateIn_From.BindableValue IsNot DBNull.Value Then
            li_StartDate = dt_DateIn_From.BindableValue
        Else
            li_StartDate = ""
        End If

        If dt_DateIn_To.BindableValue IsNot DBNull.Value Then
            li_FinalDate = dt_DateIn_To.BindableValue
        Else
            li_FinalDate = ""
        End If

        If Not cmb_ReceiveSource.BoundID Is Nothing Then
            li_ReceiveSource = cmb_ReceiveSource.BoundID
        Else
            li_ReceiveSource = ""
        End If


        ' Numeric count text sets the limit; empty or non-numeric text gives 1,000,000; numeric
        ' text beyond Int32, such as "99999999999", makes ToInt32 throw and the limit becomes 50.
        Try
            If IsNumeric(cmb_Count.Text) Then
                TopRecords = Convert.ToInt32(cmb_Count.Text)
            Else
                TopRecords = 1000000
            End If
        Catch ex As Exception
            TopRecords = 50
        End Try

        Try

            ' Every "Π" is removed from the AA text, so the prefix bt_Clear inserts is not
            ' searched on: "Π125" → "125".
            GridEX1.DataSource = Load_Data.LoadAll_Aitisi_FromDb(txt_AA.Text.Replace("Π", "") _
                            , li_WorkStatusID _
                            , li_Aitisi_Categ _
                            , li_EidosID _
                            , li_WUserID _
                            , li_StartDate _
                            , li_FinalDate _
                            , li_ReceiveSource _
                            , TopRecords).ToArray

            Print_sSQL = ""
            ' Example: loaded IDs 7, 12 and 30 give "7, 12, 30", ready for the IN clause in
            ' Print_List.
            For I As Integer = 0 To GridEX1.RowCount - 1
                If Print_sSQL = "" Then
                    Print_sSQL = GridEX1.GetRow(I).Cells("AitisiID").Value
                Else
                    Print_sSQL = Print_sSQL + ", " & GridEX1.GetRow(I).Cells("AitisiID").Value
                End If
            Next

            ' Exactly one result opens the editor at once; this holds for every reload, including
            ' the one EditAitisi runs after changes are saved.
            If GridEX1.RowCount = 1 Then
                EditAitisi()
            End If

        Catch ex As Exception

            ' The message is upper-cased, so any spelling of LINK_PORTALMEMBERS matches; it marks
            ' the missing users view. Users with DeleteRecord get the mapping dialog, other users
            ' only a message, and the grid is not reloaded afterwards.
            If InStr(UCase(ex.Message), "LINK_PORTALMEMBERS") > 0 Then
                If API.HasAction(Actions.DeleteRecord) Then
                    MessageBox.Show("Πρέπει να δημιουργήσετε την View των Χρηστών για την προβολή των δεδομένων." & vbNewLine & _
                                    "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim X As New frm_Map_PortalMembers
                    X.StartPosition = FormStartPosition.CenterScreen
                    X.ShowDialog()
                    Me.Refresh()
                Else
                    MessageBox.Show("Πρέπει να δημιουργήσετε την View των Χρηστών για την προβολή των δεδομένων." & vbNewLine & _
                                    "Η διαδικασία δημιουργίας απαιτεί δικαιώματα Administrator." & vbNewLine & vbNewLine & _
                                    "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbNewLine & _
                                "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

        ' Reselects the previously current record after the reload.
        If Found_ID <> -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("AitisiID"), Janus.Windows.GridEX.ConditionOperator.Equal, Found_ID, -1, 1)
        End If

    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            txt_AA.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Resets every filter without searching; the AA box is left holding "Π" with the caret after
    ''' it.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Clear.Click

        cmd_StatusID.BoundText = ""
        cmd_StatusID.BoundID = Nothing
        cmd_EidosID.BoundText = ""
        cmd_EidosID.BoundID = Nothing
        cmb_WUserID.BoundText = ""
        cmb_WUserID.BoundID = Nothing
        cmb_Aitisi_Categ.BoundText = ""
        cmb_Aitisi_Categ.BoundID = Nothing
        cmb_ReceiveSource.BoundText = ""
        cmb_ReceiveSource.BoundID = Nothing
        dt_DateIn_From.BindableValue = Nothing
        dt_DateIn_To.BindableValue = Nothing
        cmb_Count.SelectedIndex = -1
        cmb_Count.Text = ""

        ' Εστίαση στο πεδίο ΑΑ.
        txt_AA.Text = "Π"
        txt_AA.Focus()
        Me.txt_AA.Select(Me.txt_AA.Text.Length, 0)

    End Sub

    ''' <summary>
    ''' Dispatches on the button's Tag, not its position; Read_Actions only enables or disables
    ''' buttons 1 and 2.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditAitisi()
        ElseIf e.Button.Tag = "NEW" Then
            NewAitisi()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            API.ShowHelp("certificates")
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        ElseIf e.Button.Tag = "PRINT" Then
            Print_List()
        End If


    End Sub

    ''' <summary>
    ''' Prints the loaded rows through the report view, in the grid's current sort order, as a
    ''' non-modal child of this form's MDI parent. Errors only restore the cursor and show no
    ''' message.
    ''' </summary>
    Private Sub Print_List()

        Dim Report_Viewer As New frm_Print()
        Dim A As Integer
        Dim prmSearch As New ArrayList

        Dim strdir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

        ' Φόρτωση Report
        Dim sSQL As String = ""
        Dim ORDERs As String = ""

        If Print_sSQL.Length < 1 Then Exit Sub

        Try

            sSQL = "select * from uvw_Aitisi_Report where AitisiID in (" + Print_sSQL + ")"

            ' Find a Sorting Key
            For A = 0 To GridEX1.RootTable.SortKeys.Count - 1
                If ORDERs <> "" Then
                    ORDERs = ORDERs + ", "
                Else
                    ORDERs = " order by "
                End If
                ORDERs = ORDERs + GridEX1.RootTable.SortKeys(A).Column.DataMember
                ' A sort order whose name starts with "A" becomes its first three letters in lower
                ' case, any other its first four. Example: keys on columns X ascending and Y
                ' descending → " order by X asc, Y desc".
                ORDERs = ORDERs + " " & IIf(GridEX1.RootTable.SortKeys(A).Column.SortOrder.ToString.StartsWith("A"), LCase(Mid(GridEX1.RootTable.SortKeys(A).Column.SortOrder.ToString, 1, 3)), LCase(Mid(GridEX1.RootTable.SortKeys(A).Column.SortOrder.ToString, 1, 4)))
            Next

            sSQL = sSQL + ORDERs

            Me.Cursor = Cursors.WaitCursor

            Report_Viewer.Init(strdir + "\Reports\rpt_Aitisi_SearchList.rpt", sSQL, prmSearch)
            Report_Viewer.MdiParent = Me.MdiParent
            Report_Viewer.Show()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor for the current row, handing it every loaded ID and the current position;
    ''' when the editor reports changes, the grid reloads and moves back to the edited record.
    ''' </summary>
    Private Sub EditAitisi()

        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow()
        If row Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' One slot per loaded row in grid order: 3 rows → IDs(0) to IDs(2).
        Dim IDs(GridEX1.RowCount - 1) As Integer
        For I As Integer = 0 To GridEX1.RowCount - 1
            IDs(I) = CInt(GridEX1.GetRow(I).Cells("AitisiID").Value)
        Next

        Dim Curr_Obj As Aitisi = row.DataRow

        Try

            Dim frm As New frm_EditAitisi
            frm.Preload_Data()
            frm.CurrentIndex = GridEX1.Row
            frm.IDs = IDs
            frm.InitData(Curr_Obj.AitisiID)
            ' The cursor is restored before the modal dialog so it is not stuck waiting while the
            ' user edits.
            Me.Cursor = Cursors.Default
            Dim result As DialogResult = frm.ShowDialog(Me)
            If frm.ChangesMade Then
                ShowData()
                GridEX1.Find(GridEX1.RootTable.Columns("AitisiID"), Janus.Windows.GridEX.ConditionOperator.Equal, Curr_Obj.AitisiID, -1, 1)
            End If
            frm.Dispose()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbNewLine & _
                            "[" & ex.Message & "]", "Διόρθωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub NewAitisi()

        Try

            ' In demo mode a count above 9 blocks a new entry, capping the table at 10 records.
            If Globals.Mode_Demo And Globals.Demo_Count("Aitisi") > 9 Then
                MessageBox.Show("Δεν επιτρέπεται η εισαγωγή περισσότερων από 10 εγγραφών.", "Περιορισμένη Λειτουργικότητα...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim frm As New frm_EditAitisi
            frm.Preload_Data()
            ' -1 asks the editor for a new, empty record.
            frm.InitData(-1)
            Dim Result As DialogResult = frm.ShowDialog(Me)
            If frm.ChangesMade Then
                ShowData()
            End If
            frm.Dispose()

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την πρόσβαση στην Βάση Δεδομένων." & vbNewLine & _
                            "[" & ex.Message & "]", "Νέα Εγγραφή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' F8 returns to the criteria tab and Escape closes the form.
    ''' </summary>
    Private Sub frm_Search_Aitisi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then

        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditAitisi()
    End Sub

    ''' <summary>
    ''' Escape inside the grid closes the form as well.
    ''' </summary>
    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then

        End If
    End Sub

    ''' <summary>
    ''' Entering the Eidos or ReceiveSource combo refills the Eidos list for the chosen category, or
    ''' with no source when none is chosen. Clearing AcceptButton lets Enter act inside the combo
    ''' instead of starting a search.
    ''' </summary>
    Private Sub cmd_EidosID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_EidosID.Enter, cmb_ReceiveSource.Enter
        If Not cmb_Aitisi_Categ.BoundID Is Nothing Then
            cmd_EidosID.Init("Aitisi_Eidos", False, "", "", cmb_Aitisi_Categ.BoundID)
        Else
            cmd_EidosID.Init("", False, "", "", "")
        End If
        Me.AcceptButton = Nothing
    End Sub

    Private Sub cmb_Aitisi_Categ_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Aitisi_Categ.Enter
        Me.AcceptButton = Nothing
    End Sub

    ''' <summary>
    ''' Each Leave handler restores bt_Search as the default button removed by the matching Enter
    ''' handler.
    ''' </summary>
    Private Sub cmb_Aitisi_Categ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Aitisi_Categ.Leave
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub cmb_WUserID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_WUserID.Enter
        Me.AcceptButton = Nothing
    End Sub

    Private Sub cmb_WUserID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_WUserID.Leave
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub cmd_EidosID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_EidosID.Leave, cmb_ReceiveSource.Leave
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub cmd_StatusID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_StatusID.Enter
        Me.AcceptButton = Nothing
    End Sub

    Private Sub cmd_StatusID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_StatusID.Leave
        Me.AcceptButton = bt_Search
    End Sub

End Class
