' Provides a lookup dialog for one of several reference tables, chosen by a name string passed to
' Init. The user filters and picks a row, and the choice is handed back through public Ret fields.
' Callers call Init before showing the form: it lays out grid columns for that name, stores the
' filter, the two-cell flag and an extra parameter in fields, and runs Search. Search loads
' matching rows through Load_Data or, for portal members, a direct SQL query. Load copies the name
' into Obj, which EditNew uses to add a record and re-run Init; OK, double-click and Enter all end
' in bt_OK_Click.
Imports CitizenServ.Objects
Imports CitizenServ.DAL
Imports CitizenServ.BLL
Imports System.Data.SqlClient

Partial Public Class frm_LookUp

    ''' <summary>
    ''' If the designer leaves the form maximized, it is switched back to a normal window centred on
    ''' its parent before the caller sets it up; frm_LookUp_Load repeats the same check.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        If WindowState = FormWindowState.Maximized Then
            StartPosition = FormStartPosition.CenterParent
            WindowState = FormWindowState.Normal
        End If

    End Sub

    ''' <summary>
    ''' Binds column 0 to the table's ID field and column 1 to its text, adds any extra columns,
    ''' loads data with the given filter and sets up the new-record button. The name must match a
    ''' case exactly; otherwise the grid keeps its designer columns and no data is loaded. pDouble
    ''' makes bt_OK_Click return two joined cells, and pParam is stored for the two loaders that
    ''' take an extra argument.
    ''' </summary>
    Public Sub Init(ByVal sObjectName As String, ByVal sFilter As String, ByVal pDouble As Boolean, Optional ByVal pParam As String = "")
        ObjectName = sObjectName
        txt_Filter.Text = sFilter
        sDouble = pDouble
        sParam = pParam
        Select Case ObjectName
            Case "Aitisi_Categ"
                GridEX1.RootTable.Columns(0).DataMember = "ACatID"
                GridEX1.RootTable.Columns(1).DataMember = "ACatDescr"
                GridEX1.RootTable.Columns(1).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(1).Width = 180
                ' The third column is added only when fewer than three exist, so calling Init
                ' again for this table, as EditNew does after adding a record, keeps three
                ' columns.
                If GridEX1.RootTable.Columns.Count < 3 Then GridEX1.RootTable.Columns.Add("Υπηρεσία")
                GridEX1.RootTable.Columns(2).DataMember = "WDeptName"
                GridEX1.RootTable.Columns(2).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(2).Width = 200
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
            Case "Signatures"
                GridEX1.RootTable.Columns(0).DataMember = "S_ID"
                GridEX1.RootTable.Columns(1).DataMember = "S_Title"
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
            Case "WResponsible"
                GridEX1.RootTable.Columns(0).DataMember = "WRespID"
                ' The ID column stays bound so that bt_OK_Click can still read it from cell 0; it
                ' is only hidden from view.
                GridEX1.RootTable.Columns(0).Visible = False
                GridEX1.RootTable.Columns(1).Caption = "Ονομ/νυμο"
                GridEX1.RootTable.Columns(1).DataMember = "WRespName"
                GridEX1.RootTable.Columns(1).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(1).Width = 160
                GridEX1.RootTable.Columns.Add("Περιγραφή")
                GridEX1.RootTable.Columns(2).DataMember = "WRespText"
                GridEX1.RootTable.Columns(2).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(2).Width = 200
                GridEX1.RootTable.Columns.Add("Υπηρεσία")
                GridEX1.RootTable.Columns(3).DataMember = "WDeptName"
                GridEX1.RootTable.Columns(3).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(3).Width = 200
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
            Case "Aitisi_Paralavi"
                GridEX1.RootTable.Columns(0).DataMember = "AParalaviID"
                GridEX1.RootTable.Columns(1).DataMember = "AParalaviDescr"
                GridEX1.RootTable.Columns(1).Width = 200
                GridEX1.RootTable.Columns.Add("Κόστος")
                GridEX1.RootTable.Columns(2).DataMember = "AParalaviCost"
                GridEX1.RootTable.Columns(2).Width = 250
                GridEX1.RootTable.Columns(2).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
            Case "Aitisi_Eidos"
                GridEX1.RootTable.Columns(0).DataMember = "AEidosID"
                GridEX1.RootTable.Columns(1).DataMember = "AEidosDescr"
                GridEX1.RootTable.Columns(1).Width = 200
                GridEX1.RootTable.Columns.Add("Κατηγορία")
                GridEX1.RootTable.Columns(2).DataMember = "ACatDescr"
                GridEX1.RootTable.Columns(2).Width = 250
                GridEX1.RootTable.Columns(2).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
            Case "WorkStatus"
                GridEX1.RootTable.Columns(0).DataMember = "T_ID"
                GridEX1.RootTable.Columns(1).DataMember = "T_Descr"
                Search()
                bttnNew.ToolTipText = "Καταχώρηση"
                bttnNew.ImageIndex = 4
            Case "PortalMembers"
                GridEX1.RootTable.Columns(0).DataMember = "EDUserID"
                GridEX1.RootTable.Columns(0).Visible = False
                GridEX1.RootTable.Columns(1).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(1).Caption = "Επώνυμο"
                GridEX1.RootTable.Columns(1).DataMember = "U_LastName"
                GridEX1.RootTable.Columns(1).Width = 200
                GridEX1.RootTable.Columns.Add("Όνομα")
                GridEX1.RootTable.Columns(2).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(2).DataMember = "U_FirstName"
                GridEX1.RootTable.Columns(2).Width = 250
                Search()
                ' The button is shown only when Manage_PortalMembers returns True. If that check
                ' throws, the error is reported and the button keeps its previous visibility,
                ' while the list already loaded stays usable.
                Try
                    If BR_PortalMembers.Manage_PortalMembers() = True Then
                        bttnNew.ToolTipText = "Νέα Εγγραφή"
                        bttnNew.ImageIndex = 3
                        bttnNew.Visible = True
                    Else
                        bttnNew.Visible = False
                    End If
                Catch ex As Exception
                    MessageBox.Show("Έλεγχος ρυθμίσεων πίνακα 'Μέλη'." + vbCrLf + "[" + ex.Message + "]", "Σφάλμα...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                ' The filter label changes because Search matches the text against either the last
                ' name or the first name of members.
                Label1.Text = "Όνομα/Επώνυμο"

            Case "WorkSource"
                GridEX1.RootTable.Columns(0).DataMember = "T_ID"
                GridEX1.RootTable.Columns(1).DataMember = "T_Descr"
                Search()
                bttnNew.ToolTipText = "Καταχώρηση"
                bttnNew.ImageIndex = 4
            Case "WorkType"
                GridEX1.RootTable.Columns(0).DataMember = "WTypeID"
                GridEX1.RootTable.Columns(1).DataMember = "WTypeName"
                GridEX1.RootTable.Columns(1).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(1).Width = 200
                GridEX1.RootTable.Columns.Add("Ημέρες Ολοκλ/σης")
                GridEX1.RootTable.Columns(2).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(2).DataMember = "WDaysToComplete"
                GridEX1.RootTable.Columns(2).Width = 120
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
            Case "ReceiveSource"
                GridEX1.RootTable.Columns(0).DataMember = "T_ID"
                GridEX1.RootTable.Columns(1).DataMember = "T_Descr"
                Search()
                ' This table has no case in EditNew, so its new-record button is hidden.
                bttnNew.Visible = False
            Case "Folder"
                GridEX1.RootTable.Columns(0).DataMember = "F_ID"
                GridEX1.RootTable.Columns(1).DataMember = "F_Descr"
                Search()
                bttnNew.ToolTipText = "Καταχώρηση"
                bttnNew.ImageIndex = 4
            Case "SubFolder"
                GridEX1.RootTable.Columns(0).DataMember = "SF_ID"
                GridEX1.RootTable.Columns(1).DataMember = "SF_Descr"
                GridEX1.RootTable.Columns(1).Width = 100
                GridEX1.RootTable.Columns.Add("Φάκελος")
                GridEX1.RootTable.Columns(2).DataMember = "F_Descr"
                GridEX1.RootTable.Columns(2).Width = 250
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
            Case "WDept"
                GridEX1.RootTable.Columns(0).DataMember = "WDeptID"
                GridEX1.RootTable.Columns(1).DataMember = "WDeptName"
                GridEX1.RootTable.Columns(1).Width = 200
                GridEX1.RootTable.Columns(1).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns.Add("Υπεύθυνος")
                GridEX1.RootTable.Columns(2).CellToolTip = Janus.Windows.GridEX.CellToolTip.TrimmedText
                GridEX1.RootTable.Columns(2).DataMember = "WRespName"
                GridEX1.RootTable.Columns(2).Width = 250
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
        End Select
    End Sub

    ''' <summary>
    ''' Set by Init; when True, bt_OK_Click builds RetText from cells 1 and 2 instead of cell 1
    ''' alone.
    ''' </summary>
    Dim sDouble As Boolean
    ''' <summary>
    ''' Lookup name set by Init; Search and bt_OK_Click switch on it, and EditNew switches on its
    ''' copy in Obj.
    ''' </summary>
    Dim ObjectName As String = ""
    ''' <summary>
    ''' Extra argument that Search passes to the Aitisi_Eidos and SubFolder loaders, and that
    ''' EditNew carries through when it re-runs Init for them.
    ''' </summary>
    Dim sParam As String = ""
    ''' <summary>
    ''' Read by the caller after an OK result: RetID is cell 0, RetText the display text and
    ''' RetObject the bound item of the chosen row; RetSecondaryObject is only ever reset to Nothing
    ''' here.
    ''' </summary>
    Public RetID As Object = Nothing, RetText As String = "", RetObject As Object = Nothing, RetSecondaryObject As Object = Nothing

    ''' <summary>
    ''' While the filter box has focus, Enter runs a search. Leaving it makes Enter mean OK, so
    ''' typing, pressing Enter to search and pressing Enter again picks the current row once Search
    ''' has moved focus to the grid.
    ''' </summary>
    Private Sub txt_Filter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filter.Enter
        Me.AcceptButton = Me.bt_Search
    End Sub

    Private Sub txt_Filter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filter.Leave
        Me.AcceptButton = Me.bt_OK
    End Sub

    ''' <summary>
    ''' Replaces the grid's data with rows matching txt_Filter.Text for the current ObjectName.
    ''' Every failure is caught here and shown as a message, so callers never receive an exception
    ''' from it. An unknown ObjectName leaves the grid unchanged.
    ''' </summary>
    Public Sub Search()
        Try
            Select Case ObjectName
                Case "Signatures"
                    Dim ArrRes As Torlafen_SignaturesCollection = Load_Data.LoadAllTorlafen_SignaturesFromDb("", txt_Filter.Text, -1)
                    GridEX1.DataSource = ArrRes
                Case "Aitisi_Categ"
                    Dim ArrRes As Aitisi_CategCollection = Load_Data.LoadAll_Aitisi_Categ_FromDb("", txt_Filter.Text, -1)
                    GridEX1.DataSource = ArrRes
                Case "WResponsible"
                    Dim ArrRes As WResponsibleCollection = Load_Data.LoadAll_WResponsible_FromDb("", txt_Filter.Text, -1)
                    GridEX1.DataSource = ArrRes
                Case "Aitisi_Paralavi"
                    Dim ArrRes As Aitisi_ParalaviCollection = Load_Data.LoadAll_Aitisi_Paralavi_FromDb("", txt_Filter.Text, -1)
                    GridEX1.DataSource = ArrRes
                Case "Aitisi_Eidos"
                    Dim ArrRes As Aitisi_EidosCollection = Load_Data.LoadAll_Aitisi_Eidos_FromDb("", txt_Filter.Text, sParam, -1)
                    GridEX1.DataSource = ArrRes
                Case "WorkStatus"
                    ' WorkStatus loads every row unfiltered. Find then makes current the first row
                    ' whose Descr column equals the filter text, so here the filter selects a row
                    ' instead of narrowing the list.
                    Dim ArrRes As Table_TwoFieldsCollection = Load_Data.LoadAll_WorkStatus_FromDb("", "", -1)
                    GridEX1.DataSource = ArrRes
                    GridEX1.Find(GridEX1.RootTable.Columns("Descr"), Janus.Windows.GridEX.ConditionOperator.Equal, txt_Filter.Text, -1, 1)
                Case "PortalMembers"
                    Dim cn As SqlConnection = Globals.GetNewConnection()
                    Dim ds As New DataSet
                    ' Parameterised match on either name. The Greek_CI_AI collation ignores case
                    ' and accents, so a lower-case filter typed without accents still matches a
                    ' capitalised, accented name.
                    Dim da As New SqlDataAdapter("select EDUserID, U_LastName, U_FirstName from Link_PortalMembers where U_LastName like @Filter collate Greek_CI_AI or U_FirstName like @Filter collate Greek_CI_AI", cn)
                    ' Appending % turns this into a starts-with search: filter "Pa" becomes the
                    ' pattern "Pa%", and an empty filter becomes "%", which matches every row
                    ' whose name is not null.
                    da.SelectCommand.Parameters.AddWithValue("@Filter", txt_Filter.Text + "%")
                    Try
                        ' Fill opens the connection itself when it is closed and closes it again
                        ' afterwards.
                        da.Fill(ds)
                        ' An empty result sets DataSource to Nothing rather than binding an empty
                        ' table, so the grid is cleared and RowCount is 0.
                        If ds.Tables.Count > 0 Then
                            If ds.Tables(0).Rows.Count > 0 Then
                                GridEX1.DataSource = ds.Tables(0)
                            Else
                                GridEX1.DataSource = Nothing
                            End If
                        Else
                            GridEX1.DataSource = Nothing
                        End If
                    Catch ex As Exception
                        ' The grid is cleared and the exception is rethrown so that the outer
                        ' handler reports it like any other lookup failure.
                        GridEX1.DataSource = Nothing
                        Throw
                    End Try
                Case "WorkSource"
                    Dim ArrRes As Table_TwoFieldsCollection = Load_Data.LoadAll_WorkSource_FromDb("", txt_Filter.Text, -1)
                    GridEX1.DataSource = ArrRes
                Case "WorkType"
                    Dim ArrRes As WorkTypeCollection = Load_Data.LoadAll_WorkType_FromDb("", txt_Filter.Text, "", -1)
                    GridEX1.DataSource = ArrRes
                Case "ReceiveSource"
                    Dim ArrRes As Table_TwoFieldsCollection = Load_Data.LoadAll_ReceiveSource_FromDb("", txt_Filter.Text, -1)
                    GridEX1.DataSource = ArrRes
                Case "Folder"
                    Dim ArrRes As Prot_FolderCollection = Load_Data.LoadAllFolderFromDb("", txt_Filter.Text, -1)
                    GridEX1.DataSource = ArrRes
                Case "SubFolder"
                    Dim ArrRes As Prot_SubFolderCollection = Load_Data.LoadAllSubFolderFromDb("", txt_Filter.Text, sParam, -1)
                    GridEX1.DataSource = ArrRes
                Case "WDept"
                    Dim ArrRes As WDeptCollection = Load_Data.LoadAll_WDept_FromDb("", txt_Filter.Text, -1)
                    GridEX1.DataSource = ArrRes
            End Select
        Catch ex As Exception
            ' InStr returns 0 when the text is absent. Upper-casing the message makes the check
            ' ignore case, so a lost database connection gets a network-specific message and all
            ' other errors show their own text.
            If InStr(ex.Message.ToUpper(), "GENERAL NETWORK ERROR") > 0 Then
                MessageBox.Show("Πρόβλημα Δικτύου. Αδύνατη πρόσβαση σε Βάση Δεδομένων.", "Πρόβλημα Δικτύου...", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                MessageBox.Show(ex.Message, "Πρόβλημα Αναζήτησης...", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If

        End Try
        ' Runs even after a failure. Focusing the grid only when it has rows lets the arrow keys
        ' act on the results and, through txt_Filter_Leave, makes Enter mean OK.
        If GridEX1.RowCount > 0 Then
            Try
                GridEX1.Focus()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Besides the maximize check, copies ObjectName into Obj, so EditNew sees the lookup name only
    ''' after Init has run and the form has loaded.
    ''' </summary>
    Private Sub frm_LookUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If WindowState = FormWindowState.Maximized Then
            StartPosition = FormStartPosition.CenterParent
            WindowState = FormWindowState.Normal
        End If
        Obj = ObjectName
    End Sub

    ''' <summary>
    ''' Escape closes without setting DialogResult; a form shown with ShowDialog that is closed this
    ''' way still returns Cancel.
    ''' </summary>
    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("SearchForm")
        End If
    End Sub

    ''' <summary>
    ''' Returns the grid's row count after the latest Search.
    ''' </summary>
    Public Function GetCount() As Integer
        GetCount = GridEX1.RowCount
    End Function

    ''' <summary>
    ''' Makes the Activated handler move focus to the grid only on the first activation, not every
    ''' time the user returns to the window.
    ''' </summary>
    Dim HasBeenActivated As Boolean = False
    Private Sub frm_LookUp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If HasBeenActivated = True Then Exit Sub
        HasBeenActivated = True
        If GridEX1.RowCount > 0 Then
            Me.GridEX1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Double-click takes the same path as the OK button; bt_OK_Click ignores its arguments, so
    ''' Nothing is passed.
    ''' </summary>
    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        bt_OK_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Adds a record for the current lookup, then refreshes the list by calling Init again. It
    ''' switches on Obj, which frm_LookUp_Load sets, not on ObjectName.
    ''' </summary>
    Private Sub EditNew()
        ' When the filter is not empty, these three tables save its text directly as a new
        ' description, reload, return the current row as if OK were pressed and close. When the
        ' filter is empty they match no case below, so nothing happens.
        If txt_Filter.Text <> "" Then
            Select Case Obj
                Case "WorkStatus"
                    Dim wstr As New CitizenServ.Objects.Table_TwoFields
                    wstr.T_Descr = txt_Filter.Text
                    Provide_Data.AddSqlWorkStatus(wstr)
                    Init("WorkStatus", txt_Filter.Text, False)
                    ' For WorkStatus, the Find in Search makes current the row whose description
                    ' equals the filter, so normally the new record is returned. If no row is
                    ' current, bt_OK_Click exits early and the Close below ends the dialog without
                    ' an OK result.
                    bt_OK_Click(Nothing, Nothing)
                    ' bt_OK_Click has already closed the form when a row was current; this Close
                    ' covers the case where it returned early.
                    Close()
                    Exit Sub
                Case "WorkSource"
                    Dim wstr As New CitizenServ.Objects.Table_TwoFields
                    wstr.T_Descr = txt_Filter.Text
                    Provide_Data.AddSqlWorkSource(wstr)
                    Init("WorkSource", txt_Filter.Text, False)
                    bt_OK_Click(Nothing, Nothing)
                    Close()
                    Exit Sub
                Case "Folder"
                    Dim wstr As New CitizenServ.Objects.Folder
                    wstr.F_Descr = txt_Filter.Text
                    Provide_Data.AddSqlFolder(wstr)
                    Init("Folder", txt_Filter.Text, False)
                    bt_OK_Click(Nothing, Nothing)
                    Close()
                    Exit Sub
            End Select
        End If
        ' The other tables open their own edit form for a new record with the filter text
        ' prefilled, wait for it to close, then re-run Init with the same filter to refresh the
        ' list; the user must still pick a row. These calls pass False for pDouble, so RetText
        ' then holds cell 1 alone even if the caller asked for two cells.
        Select Case Obj
            Case "Signatures"
                Dim frm As New frm_EditTorlafen_Signatures
                frm.InitData(-1)
                frm.txt_Title.Text = txt_Filter.Text
                frm.ShowDialog()
                Init("Signatures", txt_Filter.Text, False)
            Case "WResponsible"
                Dim frm As New frm_EditWResponsible
                frm.InitData(-1)
                frm.txt_WRespName.Text = txt_Filter.Text
                frm.ShowDialog()
                Init("WResponsible", txt_Filter.Text, False)
            Case "Aitisi_Paralavi"
                Dim frm As New frm_EditAitisi_Paralavi
                frm.InitData(-1)
                frm.txt_Descr.Text = txt_Filter.Text
                frm.ShowDialog()
                Init("Aitisi_Paralavi", txt_Filter.Text, False)
            Case "PortalMembers"
                Try
                    If BR_PortalMembers.Manage_PortalMembers() = True Then
                        Dim frm As New frm_Edit_PortalMembers
                        frm.InitData(-1)
                        frm.txt_FirstName.Text = txt_Filter.Text
                        frm.ShowDialog()
                        ' Re-inits with True, so members keep returning last name and first name
                        ' joined by a space.
                        Init("PortalMembers", txt_Filter.Text, True)
                    End If
                Catch ex As Exception
                    MessageBox.Show("Έλεγχος ρυθμίσεων πίνακα 'Μέλη'." + vbCrLf + "[" + ex.Message + "]", "Σφάλμα...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case "Aitisi_Eidos"
                Dim frm As New frm_EditAitisi_Eidos
                frm.Preload_Data()
                frm.InitData(-1)
                frm.txt_Descr.Text = txt_Filter.Text
                frm.ShowDialog()
                ' sParam is passed back so the refreshed list is loaded with the same extra
                ' argument; Init would otherwise reset it to an empty string.
                Init("Aitisi_Eidos", txt_Filter.Text, False, sParam)
            Case "SubFolder"
                Dim frm As New frm_EditSubFolder
                frm.InitData(-1)
                frm.txt_Descr.Text = txt_Filter.Text
                frm.ShowDialog()
                Init("SubFolder", txt_Filter.Text, False, sParam)
            Case "WorkType"
                Dim frm As New frm_EditWorkType
                frm.InitData(-1)
                frm.txt_Descr.Text = txt_Filter.Text
                frm.ShowDialog()
                Init("WorkType", txt_Filter.Text, False)
            Case "WDept"
                Dim frm As New frm_EditWDept
                frm.InitData(-1)
                frm.txt_WDeptName.Text = txt_Filter.Text
                frm.ShowDialog()
                Init("WDept", txt_Filter.Text, False)
            Case "Aitisi_Categ"
                Dim frm As New frm_EditAitisi_Categ
                frm.InitData(-1)
                frm.txt_Descr.Text = txt_Filter.Text
                frm.ShowDialog()
                Init("Aitisi_Categ", txt_Filter.Text, False)
        End Select
    End Sub

    ''' <summary>
    ''' Copy of ObjectName made in frm_LookUp_Load; it stays empty if EditNew runs before the form
    ''' has loaded.
    ''' </summary>
    Public Obj As String = ""

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Search()
    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        ' With no current row the button does nothing and the dialog stays open.
        If GridEX1.GetRow Is Nothing Then Exit Sub
        If sDouble = True Then
            If ObjectName = "PortalMembers" Then
                ' Cells "Smith" and "John" give "Smith John" for members and "Smith - John" for
                ' the other tables.
                RetText = GridEX1.GetRow.Cells(1).Value & " " & GridEX1.GetRow.Cells(2).Value
            Else
                RetText = GridEX1.GetRow.Cells(1).Value & " - " & GridEX1.GetRow.Cells(2).Value
            End If
        Else
            RetText = GridEX1.GetRow.Cells(1).Value
        End If
        RetID = GridEX1.GetRow.Cells(0).Value
        ' The bound item of the current row; its type depends on the source Search assigned,
        ' either a collection element or a row of the members table.
        RetObject = GridEX1.GetRow.DataRow
        RetSecondaryObject = Nothing
        ' Setting DialogResult ends ShowDialog for a modal form; the explicit Close also ends a
        ' form shown modelessly.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub bttnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnNew.Click
        EditNew()
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub bt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Help.Click
        API.ShowHelp("SearchForm")
    End Sub

    ''' <summary>
    ''' Escape sets Cancel explicitly here, while the grid's own Escape handler only closes the
    ''' form.
    ''' </summary>
    Private Sub frm_LookUp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

End Class
