' Shows the audit history of one database record, as stored in the Torlafen_AuditLog table: who
' created it, who deleted it, and each update, held under the action codes I_R, D_R and U_R.
' Init_Data sets the table and record ID, and the Load event then runs Load_Data. Load_Data puts
' the creation snapshot in GridEX1 and TreeView1, and gathers the update AL_IDs in ascending order
' into IDs. Last_Update then shows the update at Curr_Index in GridEX2 and TreeView2, and
' Show_Diffs colours what differs from the left side. The navigation buttons only move Curr_Index
' and call Last_Update again, and each snapshot is XML bytes read into a DataSet.
Imports CitizenServ.DAL
Imports Janus.Windows.GridEX
Imports System.IO
Imports System.Xml
Partial Public Class frm_Record_History

    Dim Rec_ID As String = ""
    Dim Table_Name As String = ""
    Dim NofChanges As Integer '----------> Ο αριθμός των αλλαγών της εγγραφής
    Dim IDs() As Integer '----------> Οι ID σειρές της AuditLog
    Dim Curr_Index As Integer '-----> Η τρέχουσα θέση στον IDs()
    ''' <summary>
    ''' Stream holding the update snapshot last shown by Last_Update. ubt_SetFirst reads it again to
    ''' use that update as the left-hand baseline when there is no creation snapshot.
    ''' </summary>
    Dim Curr_Updated_MS As IO.MemoryStream = Nothing

    ''' <summary>
    ''' Tooltips for the two "expand all" check boxes, set on every Load_Data call.
    ''' </summary>
    Dim tp1 As New ToolTip()
    Dim tp2 As New ToolTip()

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region


    ''' <summary>
    ''' Must be called before the form is shown, because the Load event reads Table_Name and Rec_ID
    ''' at once.
    ''' </summary>
    Public Sub Init_Data(ByVal pRec_ID As String, ByVal Tb_Name As String)

        Rec_ID = pRec_ID
        Table_Name = Tb_Name

    End Sub

    Private Sub frm_Record_Statistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Load_Data()

    End Sub
    ''' <summary>
    ''' Fills the form in three independent Try blocks: updates, creation, then deletion. A failure
    ''' in one shows a message but the others still run. Last_Update runs between the creation and
    ''' deletion blocks, after both IDs and GridEX1 are ready.
    ''' </summary>
    Private Sub Load_Data()
        Dim CurrDs As New DataSet
        Dim CurrDataMS As IO.MemoryStream = Nothing
        Dim CurrDataXML() As Byte = Nothing
        Dim i As Integer
        Dim CurrDataSet As DataSet = Nothing

        tp1.SetToolTip(CheckBox1, "Ανάπτυξη όλων")
        tp2.SetToolTip(CheckBox2, "Ανάπτυξη όλων")

        'Get UPDATED info
        '----------------
        Try

            CurrDs = New DataSet

            ' Single quotes in the table name and record ID are doubled so the values stay inside
            ' the SQL string literals. The count decides whether any update history exists.
            CurrDs = Globals.GetDataSet("select count(AL_ID) as cnt_u from Torlafen_AuditLog where AL_Table = '" & Replace(Table_Name, "'", "''") & "' and AL_Rec_ID = '" & Replace(Rec_ID, "'", "''") & "' and AL_Action = 'U_R'")
            If CurrDs.Tables.Count > 0 Then
                If CurrDs.Tables(0).Rows.Count > 0 Then
                    If CurrDs.Tables(0).Rows(0).Item("cnt_u") = 0 Then

                        Lbl_Info.Text = ""
                        ' With no updates, IDs is cleared, and Last_Update takes this as the
                        ' signal to empty the update panel and disable navigation.
                        If Not IDs Is Nothing Then IDs = Nothing

                    Else

                        Lbl_Info.Text = "Η εγγραφή έχει διορθωθεί " & CurrDs.Tables(0).Rows(0).Item("cnt_u") & IIf(CurrDs.Tables(0).Rows(0).Item("cnt_u") = 1, " φορά.", " φορές.")
                        NofChanges = CurrDs.Tables(0).Rows(0).Item("cnt_u")

                        If NofChanges > 0 Then

                            ' The array is sized from the count query, and the ordered AL_ID query
                            ' below fills it by row position.
                            ReDim IDs(NofChanges - 1)

                            CurrDs = New DataSet
                            CurrDs = Globals.GetDataSet("select AL_ID from Torlafen_AuditLog where AL_Table = '" & Replace(Table_Name, "'", "''") & "' and AL_Action = 'U_R' and AL_Rec_ID = '" & Replace(Rec_ID, "'", "''") & "' order by AL_ID asc")
                            If CurrDs.Tables.Count > 0 Then
                                If CurrDs.Tables(0).Rows.Count > 0 Then
                                    For i = 0 To CurrDs.Tables(0).Rows.Count - 1
                                        IDs(i) = CurrDs.Tables(0).Rows(i).Item("AL_ID")

                                    Next i
                                    ' The newest update is shown first. For example, with 3
                                    ' updates Curr_Index becomes 2, the label reads "3 από 3", and
                                    ' Next/Last are disabled because there is nothing after it.
                                    Curr_Index = IDs.Length - 1
                                    lbl_Rec.Text = Curr_Index + 1 & " από " & IDs.Length
                                    bt_Next.Enabled = False
                                    bt_Last.Enabled = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την φόρτωση των στοιχείων. " & vbNewLine & "[" & ex.Message & "]", "Φόρτωση στοιχείων...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Get INITIAL info
        '----------------
        Try

            CurrDs = New DataSet
            ' Only the first I_R row is used. AL_Data_Curr holds the record's state as DataSet XML
            ' bytes, or NULL.
            CurrDs = Globals.GetDataSet("select AL_DateIn as I_R, AL_PC_Name, torlafen_user.UserName, AL_Data_Curr from Torlafen_AuditLog inner join torlafen_user on Torlafen_AuditLog.AL_UserID = torlafen_user.UserID where AL_Table = '" & Replace(Table_Name, "'", "''") & "' and AL_Rec_ID = '" & Replace(Rec_ID, "'", "''") & "' and AL_Action = 'I_R'")
            If CurrDs.Tables.Count > 0 Then
                If CurrDs.Tables(0).Rows.Count > 0 Then

                    Label1.Text = "Χρήστης : " & CurrDs.Tables(0).Rows(0).Item("UserName")
                    Label6.Text = "PC : " & CurrDs.Tables(0).Rows(0).Item("AL_PC_Name")
                    dt_Create.BindableValue = Convert.ToDateTime(CurrDs.Tables(0).Rows(0).Item("I_R"))

                    If CurrDs.Tables(0).Rows(0).Item("AL_Data_Curr") IsNot System.DBNull.Value Then

                        CurrDataXML = CType(CurrDs.Tables(0).Rows(0).Item("AL_Data_Curr"), Byte())
                        CurrDataMS = New IO.MemoryStream(CurrDataXML)
                        CurrDataMS.Read(CurrDataXML, 0, CurrDataXML.Length)

                        CurrDataSet = New DataSet
                        ' ReadXml reads from the current position, which the Read above leaves at
                        ' the end, so it is rewound first.
                        CurrDataMS.Position = 0
                        CurrDataSet.ReadXml(CurrDataMS)

                        GridEX1.DataSource = CurrDataSet.Tables(0)
                        GridEX1.RetrieveStructure()

                    End If

                Else
                    Label1.Text = ""
                    Label6.Text = ""
                    GridEX1.DataSource = Nothing
                    dt_Create.BindableValue = Nothing
                    dt_Create.Text = ""

                End If
            Else
                Label1.Text = ""
                Label6.Text = ""
                GridEX1.DataSource = Nothing
                dt_Create.BindableValue = Nothing
                dt_Create.Text = ""
            End If
            ' If no creation snapshot was read, CurrDataMS is still Nothing, and Create_TreeView
            ' clears both trees. TreeView2 is rebuilt by Last_Update right after.
            Create_TreeView(CurrDataMS, 1)

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την φόρτωση των στοιχείων. " & vbNewLine & "[" & ex.Message & "]", "Φόρτωση στοιχείων...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Last_Update()

        'Get DELETED info
        '----------------
        Try

            CurrDs = New DataSet
            CurrDs = Globals.GetDataSet("select AL_DateIn as D_R, AL_PC_Name, torlafen_user.UserName from Torlafen_AuditLog inner join torlafen_user on Torlafen_AuditLog.AL_UserID = torlafen_user.UserID where AL_Table = '" & Replace(Table_Name, "'", "''") & "' and AL_Rec_ID = '" & Replace(Rec_ID, "'", "''") & "' and AL_Action = 'D_R'")
            If CurrDs.Tables.Count > 0 Then
                If CurrDs.Tables(0).Rows.Count > 0 Then
                    Label2.Text = "Χρήστης : " & CurrDs.Tables(0).Rows(0).Item("UserName")
                    Label5.Text = "PC : " & CurrDs.Tables(0).Rows(0).Item("AL_PC_Name")
                    dt_Delete.BindableValue = Convert.ToDateTime(CurrDs.Tables(0).Rows(0).Item("D_R"))
                Else
                    Label2.Text = ""
                    Label5.Text = ""
                    dt_Delete.BindableValue = Nothing
                    dt_Delete.Text = ""
                End If
            Else
                Label2.Text = ""
                Label5.Text = ""
                dt_Delete.BindableValue = Nothing
                dt_Delete.Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την φόρτωση των στοιχείων. " & vbNewLine & "[" & ex.Message & "]", "Φόρτωση στοιχείων...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Without a creation snapshot there is nothing to compare against, so the button to use
        ' the shown update as the baseline appears.
        If GridEX1.DataSource Is Nothing Then ubt_SetFirst.Visible = True

    End Sub
    ''' <summary>
    ''' Compares the current rows of GridEX1 (left) and GridEX2 (right) column by column, matching
    ''' columns by key, and compares TreeView2 against TreeView1 node by node. Colours are set on
    ''' whole column styles or nodes.
    ''' </summary>
    Private Sub Show_Diffs()

        Dim RecordsColl_Equal As Boolean = False
        Dim j, c, k As Integer
        Dim EqualColumnsNo As Boolean = False
        Dim TotalEqual As Boolean = True
        Dim OneNodeEqualValue As Boolean = False

        If GridEX1.DataSource Is Nothing Then
        Else

            Try

                ' Right-hand columns: GreenYellow if the left value is empty and the right one is
                ' not, or if the key does not exist on the left. Red if both exist with different
                ' text. Unchanged styles otherwise.
                For c = 0 To GridEX2.RootTable.Columns.Count - 1

                    For j = 0 To GridEX1.RootTable.Columns.Count - 1

                        If GridEX1.GetRow.Cells(j).Column.Key = GridEX2.GetRow.Cells(c).Column.Key Then
                            If GridEX1.GetRow.Cells(j).Text = "" And Not GridEX2.GetRow.Cells(c).Text = "" Then
                                GridEX2.RootTable.Columns(c).CellStyle.BackColor = System.Drawing.Color.GreenYellow
                            ElseIf Not GridEX1.GetRow.Cells(j).Text = GridEX2.GetRow.Cells(c).Text Then
                                GridEX2.RootTable.Columns(c).CellStyle.BackColor = System.Drawing.Color.Red
                            End If
                            EqualColumnsNo = True
                        End If

                    Next j

                    ' EqualColumnsNo records whether column c found a matching key, and is reset
                    ' for the next column.
                    If EqualColumnsNo = False Then
                        GridEX2.RootTable.Columns(c).CellStyle.BackColor = System.Drawing.Color.GreenYellow
                    Else
                        EqualColumnsNo = False
                    End If

                Next c

                ' Left-hand columns whose key is missing on the right are marked yellow and bold;
                ' all others are reset to white and normal weight.
                For c = 0 To GridEX1.RootTable.Columns.Count - 1
                    For j = 0 To GridEX2.RootTable.Columns.Count - 1
                        If GridEX1.GetRow.Cells(c).Column.Key = GridEX2.GetRow.Cells(j).Column.Key Then
                            EqualColumnsNo = True
                        End If
                    Next

                    If EqualColumnsNo = False Then
                        GridEX1.RootTable.Columns(c).CellStyle.BackColor = System.Drawing.Color.Yellow
                        GridEX1.RootTable.Columns(c).CellStyle.FontBold = Janus.Windows.GridEX.TriState.True
                    Else
                        GridEX1.RootTable.Columns(c).CellStyle.BackColor = System.Drawing.Color.White
                        GridEX1.RootTable.Columns(c).CellStyle.FontBold = Janus.Windows.GridEX.TriState.False
                        EqualColumnsNo = False
                    End If
                Next c

                ' A right-hand node stays uncoloured only if some left-hand node with the same
                ' text has the same child texts. Example: right "A" with "x = 1", "y = 2" against
                ' left "A" with "x = 1", "y = 3" fails at k = 1, so "A" is painted red.
                For c = 0 To TreeView2.Nodes.Count - 1

                    For j = 0 To TreeView1.Nodes.Count - 1

                        If TreeView2.Nodes(c).Text = TreeView1.Nodes(j).Text Then

                            OneNodeEqualValue = True

                            For k = 0 To TreeView2.Nodes(c).Nodes.Count - 1

                                ' Children are compared by position k. Nodes that list a different
                                ' number of fields differ, and their children are not indexed.
                                If TreeView2.Nodes(c).Nodes.Count <> TreeView1.Nodes(j).Nodes.Count OrElse Not TreeView2.Nodes(c).Nodes(k).Text = TreeView1.Nodes(j).Nodes(k).Text Then
                                    ' Despite its name, RecordsColl_Equal being True here means a
                                    ' difference was found for this candidate node.
                                    RecordsColl_Equal = True
                                End If

                            Next k

                            ' A candidate with no differences clears TotalEqual and stops the
                            ' search, so the node is not painted.
                            If Not RecordsColl_Equal Then
                                TotalEqual = False
                                Exit For
                            Else
                                RecordsColl_Equal = False
                            End If

                        End If

                    Next j

                    If TotalEqual = True Then TreeView2.Nodes(c).BackColor = System.Drawing.Color.Red
                    If OneNodeEqualValue = False Then TreeView2.Nodes(c).BackColor = System.Drawing.Color.Red

                    ' Both flags are reset before the next right-hand node.
                    OneNodeEqualValue = False
                    TotalEqual = True

                Next

            Catch ex As Exception
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την προβολή των διαφορών. " & vbNewLine & "[" & ex.Message & "]", "Προβολή...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Shows the update whose AL_ID is IDs(Curr_Index) in the right-hand panel, rebuilds TreeView2,
    ''' aligns scrolling and runs Show_Diffs. Callers set Curr_Index and lbl_Rec first.
    ''' </summary>
    Private Sub Last_Update()

        Dim CurrDs As DataSet = Nothing
        Dim CurrDataXML() As Byte = Nothing
        Dim CurrDataMS As IO.MemoryStream = Nothing
        Dim CurrDataSet As DataSet = Nothing

        If IDs Is Nothing Then

            dt_Update.BindableValue = Nothing
            dt_Update.Text = ""

            bt_First.Enabled = False
            bt_Last.Enabled = False
            bt_Next.Enabled = False
            bt_Previous.Enabled = False
            ubt_SetFirst.Enabled = False

            Label3.Text = ""
            Label4.Text = ""

            GridEX2.DataSource = Nothing

        Else

            ' With several updates only First and Previous are enabled here. The navigation
            ' handlers set the final button states after this call, since this would otherwise
            ' override them.
            If IDs.Length = 1 Then
                bt_First.Enabled = False
                bt_Last.Enabled = False
                bt_Next.Enabled = False
                bt_Previous.Enabled = False
                ubt_SetFirst.Enabled = False
            Else
                bt_First.Enabled = True
                bt_Previous.Enabled = True
            End If

            Try

                CurrDs = New DataSet

                ' The lookup is by the exact AL_ID, so at most one row is expected.
                CurrDs = Globals.GetDataSet("select AL_DateIn as U_R, AL_PC_Name, AL_Data_Curr, torlafen_user.UserName from Torlafen_AuditLog inner join torlafen_user on Torlafen_AuditLog.AL_UserID = torlafen_user.UserID where AL_ID = " & IDs(Curr_Index) & " and AL_Action = 'U_R' order by AL_DateIn desc")

                If CurrDs.Tables.Count > 0 Then

                    If CurrDs.Tables(0).Rows.Count > 0 Then
                        Label3.Text = "Χρήστης : " & CurrDs.Tables(0).Rows(0).Item("UserName")
                        Label4.Text = "PC : " & CurrDs.Tables(0).Rows(0).Item("AL_PC_Name")
                        dt_Update.BindableValue = Convert.ToDateTime(CurrDs.Tables(0).Rows(0).Item("U_R"))

                        If CurrDs.Tables(0).Rows(0).Item("AL_Data_Curr") IsNot System.DBNull.Value Then

                            CurrDataXML = CType(CurrDs.Tables(0).Rows(0).Item("AL_Data_Curr"), Byte())
                            CurrDataMS = New IO.MemoryStream(CurrDataXML)
                            CurrDataMS.Read(CurrDataXML, 0, CurrDataXML.Length)

                            CurrDataSet = New DataSet
                            CurrDataMS.Position = 0

                            ' Curr_Updated_MS ends up referring to the same stream that ReadXml
                            ' advances, which is why ubt_SetFirst rewinds it before reading.
                            Curr_Updated_MS = New IO.MemoryStream
                            Curr_Updated_MS = CurrDataMS

                            CurrDataSet.ReadXml(CurrDataMS)
                            GridEX2.DataSource = Nothing
                            GridEX2.DataSource = CurrDataSet.Tables(0)
                            GridEX2.RetrieveStructure()


                        End If
                    Else
                        GridEX2.DataSource = Nothing
                        dt_Update.BindableValue = Nothing
                        dt_Update.Text = ""
                    End If
                Else
                    GridEX2.DataSource = Nothing
                    dt_Update.BindableValue = Nothing
                    dt_Update.Text = ""
                End If

                ' If the update has no XML, CurrDataMS is Nothing, and both trees are cleared, not
                ' only TreeView2.
                Create_TreeView(CurrDataMS, 2)

                ' A throwaway grid named "GridEX1" is passed as sender so GridEX_Scroll copies
                ' GridEX1's scroll position onto GridEX2.
                Dim grd As New GridEX()
                grd.Name = "GridEX1"
                GridEX_Scroll(grd, Nothing)

                ' The caption tells whether the newest update is shown.
                If Curr_Index = IDs.Length - 1 Then
                    UiGroupBox2.Text = "Τελευταία Διόρθωση Εγγραφής"
                Else
                    UiGroupBox2.Text = "Διόρθωση Εγγραφής"
                End If
                Show_Diffs()

            Catch ex As Exception
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την φόρτωση των στοιχείων. " & vbNewLine & "[" & ex.Message & "]", "Φόρτωση στοιχείων...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Parses the snapshot XML along a fixed path: the document's child 1, then its child 1, then
    ''' that node's child 0, whose children form the list. pTreeView selects TreeView1 for "1" or
    ''' TreeView2 for "2".
    ''' </summary>
    Private Sub Create_TreeView(ByVal pMS As IO.MemoryStream, ByVal pTreeView As String)

        Dim currXML As XmlDocument
        Dim nList As XmlNodeList
        Dim node As Xml.XmlNode
        Dim i As Integer
        Dim SubValue As String = ""

        Try

            currXML = New XmlDocument
            ' A missing stream empties both trees, whichever one was asked for.
            If pMS Is Nothing Then

                TreeView1.Nodes.Clear()
                TreeView2.Nodes.Clear()

                Exit Sub
            End If

            pMS.Position = 0

            currXML.Load(pMS)
            nList = currXML.ChildNodes.Item(1).ChildNodes.Item(1).ChildNodes.Item(0).ChildNodes

            If pTreeView = 1 Then
                TreeView1.Nodes.Clear()
            ElseIf pTreeView = 2 Then
                TreeView2.Nodes.Clear()
            End If

            For Each node In nList

                ' Nodes named like the table are skipped. For each other node, its second child's
                ' text becomes the top-level label, and children from index 2 on become "name =
                ' value" sub-nodes.
                If Not node.Name = Table_Name Then
                    If pTreeView = 1 Then
                        TreeView1.Nodes.Add(node.ChildNodes.Item(1).InnerText)
                        For i = 2 To node.ChildNodes.Count - 1
                            TreeView1.Nodes(TreeView1.Nodes.Count - 1).Nodes.Add(node.ChildNodes.Item(i).Name & " = " & node.ChildNodes.Item(i).InnerText)
                        Next
                    ElseIf pTreeView = 2 Then
                        TreeView2.Nodes.Add(node.ChildNodes.Item(1).InnerText)
                        For i = 2 To node.ChildNodes.Count - 1
                            TreeView2.Nodes(TreeView2.Nodes.Count - 1).Nodes.Add(node.ChildNodes.Item(i).Name & " = " & node.ChildNodes.Item(i).InnerText)
                        Next
                    End If
                End If
            Next

            ' The matching check box decides whether the new tree opens fully expanded.
            If pTreeView = 1 Then
                If CheckBox1.Checked Then TreeView1.ExpandAll()
            ElseIf pTreeView = 2 Then
                If CheckBox2.Checked Then TreeView2.ExpandAll()
            End If

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την φόρτωση του δένδρου. " & vbNewLine & "[" & ex.Message & "]", "Φόρτωση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Escape closes the form. Ctrl+Alt+Insert asks for a password through frm_QueryPasswd, and
    ''' only on OK opens frm_Query and shows UiGroupBox7.
    ''' </summary>
    Private Sub frm_Record_Statistics_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()

        ElseIf e.Alt = True AndAlso e.Control = True AndAlso e.KeyCode = Keys.Insert Then

            Me.Refresh()
            Dim frmx As New frm_QueryPasswd
            frmx.ShowDialog()

            If frmx.DialogResult = DialogResult.OK Then

                Dim ff As New frm_Query
                ff.Show()
                UiGroupBox7.Visible = True
                Me.Refresh()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps the two grids scrolled together: whichever grid is the sender sets the other's
    ''' vertical position. Any sender not named "GridEX1" counts as GridEX2.
    ''' </summary>
    Private Sub GridEX_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Scroll, GridEX2.Scroll

        If sender.name = "GridEX1" Then
            GridEX2.VerticalScrollPosition = GridEX1.VerticalScrollPosition
        Else
            GridEX1.VerticalScrollPosition = GridEX2.VerticalScrollPosition
        End If

    End Sub

    ''' <summary>
    ''' Focus is moved to the label at once, so the date fields act as display only. The same
    ''' applies to the two handlers below.
    ''' </summary>
    Private Sub dt_Create_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dt_Create.GotFocus

        Lbl_Info.Focus()

    End Sub

    Private Sub dt_Delete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dt_Delete.GotFocus

        Lbl_Info.Focus()

    End Sub

    Private Sub dt_Update_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dt_Update.GotFocus

        Lbl_Info.Focus()

    End Sub

    ''' <summary>
    ''' Jumps to the oldest update (index 0). Only reachable when Last_Update has enabled it, which
    ''' needs IDs with two or more entries.
    ''' </summary>
    Private Sub bt_First_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_First.Click

        Curr_Index = 0
        lbl_Rec.Text = Curr_Index + 1 & " από " & IDs.Length
        Last_Update()

        bt_First.Enabled = False
        bt_Last.Enabled = True
        bt_Next.Enabled = True
        bt_Previous.Enabled = False

    End Sub

    ''' <summary>
    ''' Jumps to the newest update, the position Load_Data starts at.
    ''' </summary>
    Private Sub bt_Last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Last.Click

        Curr_Index = IDs.Length - 1
        lbl_Rec.Text = Curr_Index + 1 & " από " & IDs.Length
        Last_Update()

        bt_First.Enabled = True
        bt_Last.Enabled = False
        bt_Next.Enabled = False
        bt_Previous.Enabled = True

    End Sub

    ''' <summary>
    ''' Example: with 3 updates and Curr_Index 1, the index becomes 2, the label reads "3 από 3",
    ''' and Next/Last are disabled.
    ''' </summary>
    Private Sub bt_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Next.Click

        Curr_Index += 1
        lbl_Rec.Text = Curr_Index + 1 & " από " & IDs.Length
        Last_Update()

        bt_First.Enabled = True
        bt_Previous.Enabled = True

        If Curr_Index = IDs.Length - 1 Then
            bt_Last.Enabled = False
            bt_Next.Enabled = False
        Else
            bt_Last.Enabled = True
            bt_Next.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Moving back always leaves something after the current position, so Next and Last are
    ''' re-enabled. First and Previous turn off only at index 0.
    ''' </summary>
    Private Sub bt_Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Previous.Click

        Curr_Index -= 1
        lbl_Rec.Text = Curr_Index + 1 & " από " & IDs.Length
        Last_Update()

        bt_Last.Enabled = True
        bt_Next.Enabled = True

        If Curr_Index = 0 Then
            bt_First.Enabled = False
            bt_Previous.Enabled = False
        Else
            bt_First.Enabled = True
            bt_Previous.Enabled = True
        End If

    End Sub

    Private Sub ubt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Close.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The two panels share the width minus 244 pixels. For example, a width of 1044 gives each 400
    ''' pixels, with the second panel 4 pixels right of the first. The grids are 248 pixels shorter
    ''' than their panel, and the trees sit 20 pixels below the grids. Assigning the Double result
    ''' to Width rounds it.
    ''' </summary>
    Private Sub frm_Record_Statistics_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        UiGroupBox5.Width = (Me.Width - 244) / 2
        UiGroupBox6.Width = (Me.Width - 244) / 2

        UiGroupBox6.Location = New Point(UiGroupBox5.Location.X + UiGroupBox5.Width + 4, 4)

        GridEX1.Width = UiGroupBox5.Width - 16
        GridEX1.Height = UiGroupBox5.Height - 248

        TreeView1.Width = UiGroupBox5.Width - 16
        TreeView1.Location = New Point(8, GridEX1.Height + 20)

        GridEX2.Width = UiGroupBox6.Width - 16
        GridEX2.Height = UiGroupBox6.Height - 248

        TreeView2.Width = UiGroupBox6.Width - 16
        TreeView2.Location = New Point(TreeView2.Location.X, GridEX2.Height + 20)

    End Sub

    ''' <summary>
    ''' Loads the update snapshot currently on the right into the left grid and TreeView1, so later
    ''' updates can be compared against it. If no update has been shown yet, the stream is Nothing
    ''' and the error message is shown.
    ''' </summary>
    Private Sub ubt_SetFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_SetFirst.Click

        Dim DS As New DataSet

        Try

            Curr_Updated_MS.Position = 0
            DS.ReadXml(Curr_Updated_MS)

            GridEX1.DataSource = Nothing
            GridEX1.DataSource = DS.Tables(0)
            GridEX1.RetrieveStructure()

            Create_TreeView(Curr_Updated_MS, 1)

            ubt_Clean.Visible = True

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ενεργοποίηση της σύγκρισης. " & vbNewLine & "[" & ex.Message & "]", "Σύγκριση στοιχείων...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the baseline loaded by ubt_SetFirst and hides this button again.
    ''' </summary>
    Private Sub ubt_Clean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Clean.Click

        GridEX1.DataSource = Nothing
        TreeView1.Nodes.Clear()
        ubt_Clean.Visible = False

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked Then
            TreeView1.ExpandAll()
        Else
            TreeView1.CollapseAll()
        End If

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        If CheckBox2.Checked Then
            TreeView2.ExpandAll()
        Else
            TreeView2.CollapseAll()
        End If

    End Sub

    ''' <summary>
    ''' Expects "table recordID" separated by spaces; for example, "Persons 15" gives Table_Name
    ''' "Persons" and Rec_ID "15". A single token does nothing, extra tokens are ignored, and
    ''' Load_Data reloads everything.
    ''' </summary>
    Private Sub ubt_Check_RecordHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Check_RecordHistory.Click

        Dim strRecord() As String = Nothing

        If Not txt_Search.Text = "" Then

            strRecord = Split(txt_Search.Text, " ", , vbBinaryCompare)
            If strRecord.GetUpperBound(0) = 0 Then
                Exit Sub
            End If

            Rec_ID = strRecord(1)
            Table_Name = strRecord(0)

            Load_Data()

        End If

    End Sub

    Private Sub txt_Search_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.Enter

        ' The hint text acts as a placeholder: it is removed on entry, and normal font is
        ' restored.
        If txt_Search.Text = "Όνομα_Πίνακα ID_Εγγραφής" Then
            txt_Search.Text = ""
            txt_Search.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        End If

    End Sub

    ''' <summary>
    ''' An empty box gets the italic placeholder back. Searching with the placeholder still in the
    ''' box splits it into a table and an ID as well.
    ''' </summary>
    Private Sub txt_Search_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.Leave
        If txt_Search.Text = "" Then
            txt_Search.Text = "Όνομα_Πίνακα ID_Εγγραφής"
            txt_Search.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Italic)
        End If

    End Sub

End Class
