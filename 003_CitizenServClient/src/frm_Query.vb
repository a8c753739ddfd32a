Imports CitizenServ.BLL
Imports System.Data.SqlClient
Imports Janus.Windows.EditControls
Imports Janus.Windows.GridEX
Imports CitizenServ.DAL.Globals

''' <summary>
''' Lets a user type SQL into TextBox1 and run it with F5 or the Execute button. The first result
''' table appears in GridEX2, and any error or success message appears in txt_Errors. Exec_SQL calls
''' GetDataSet, which splits the text on "--GO--" markers and runs each non-empty piece on one
''' connection from GetNewConnection, collecting every result into a single DataSet. A piece
''' starting with EXEC goes through the shared adapter and command, while any other piece gets a new
''' adapter. CheckBox1 both mirrors and sets Globals.Do_Trace.
''' </summary>
Public Class frm_Query
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If (e.KeyCode = Windows.Forms.Keys.F5) Then
            Exec_SQL()
        End If
    End Sub

    Private Sub UiButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UiButton1.Click
        Me.TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Unlike UiButton1, also drops the grid's data and column layout so the next query rebuilds
    ''' them.
    ''' </summary>
    Private Sub UiButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UiButton2.Click
        Me.TextBox1.Text = ""
        Me.txt_Errors.Text = ""
        Me.GridEX2.DataSource = Nothing
        Me.GridEX2.Reset()
    End Sub


#End Region

    ''' <summary>
    ''' When any piece throws, the message goes to txt_Errors and Nothing is returned, so results
    ''' from earlier pieces are discarded. For example, "SELECT 1 --GO-- SELECT 2" gives two pieces,
    ''' and ds ends up holding two tables.
    ''' </summary>
    Function GetDataSet(ByVal sql As String) As DataSet

        Dim cnx As SqlConnection = GetNewConnection()

        'CREATE COMMAND OBJECT
        Dim cmd As New SqlCommand()

        'CREATE ADAPTER OBJECT
        Dim da, adapter As New SqlDataAdapter()

        'CREATE NEW EMPTY DATASET
        Dim ds As New DataSet()

        Try

            'SPLIT GO statement
            Dim s As String() = Split(sql, "--GO--")

            'PREDICATE REMAINING COMMANDS
            For i As Integer = 0 To s.Length - 1

                'TRIM THE STRING
                s(i) = s(i).TrimStart()
                ' Whitespace-only pieces, such as the one after a trailing --GO--, are skipped
                ' instead of being sent to the server.
                If s(i).Length = 0 Then Continue For

                If (s(i).StartsWith("EXEC")) Then

                    ' Mid is 1-based, so this drops "EXEC" plus the next character, turning "EXEC
                    ' dbo.p" into "dbo.p".
                    Dim c As String = Mid(s(i), 6)
                    Dim emh_To_Ekshteleshs_commandId As String = c

                    With cmd
                        .CommandText = emh_To_Ekshteleshs_commandId
                        ' 1800 seconds applies only to EXEC pieces; other pieces keep the
                        ' adapter's default timeout.
                        .CommandTimeout = 1800
                        .Connection = cnx
                    End With

                    adapter.SelectCommand = cmd
                    ' The resulting table is named after the command text.
                    adapter.Fill(ds, cmd.CommandText)
                    adapter.Dispose()

                Else

                    'FILL THE ADAPTER
                    If s.Length > 1 Then

                        'CREATE NEW ADAPTER
                        da = New SqlDataAdapter(s(i), cnx)
                        ds.Tables.Add()

                        ' With several pieces, each result fills the table just added at the end,
                        ' so tables follow piece order.
                        da.Fill(ds.Tables(ds.Tables.Count - 1))
                        da.Dispose()

                    Else

                        'CREATE NEW ADAPTER
                        da = New SqlDataAdapter(s(i), cnx)
                        ' A single piece fills ds directly, so the adapter creates one table per
                        ' result set the batch returns.
                        da.Fill(ds)
                        da.Dispose()

                    End If

                End If

            Next

        Catch ex As Exception

            'NO DATASET IN CASE OF EXCEPTION
            Me.txt_Errors.Visible = True
            Me.txt_Errors.Text = ex.Message
            cnx.Dispose()
            Return Nothing

        End Try

        ' Exec_SQL hides this message again whenever tables came back.
        Me.txt_Errors.Visible = True
        Me.txt_Errors.Text = "The command(s) completed successfully."
        cnx.Dispose()

        'RETURN THE DATASET
        Return ds

    End Function

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If (Me.CheckBox1.Checked = True) Then
            CitizenServ.DAL.Globals.Do_Trace = True
            Enable_Trace(1)
        Else
            CitizenServ.DAL.Globals.Do_Trace = False
            Enable_Trace(0)
        End If

    End Sub

#Region "frm_Query.Designer.vb"

    Private Sub frm_Query_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setting Checked to a new value raises CheckedChanged, which also calls Enable_Trace.
        Me.CheckBox1.Checked = CitizenServ.DAL.Globals.Do_Trace

    End Sub

    Private Sub frm_Query_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The grid and error box share one area sized from the form, so an 800x600 form gives both
        ' 774x440.
        If sender.name <> "" Then

            Me.GridEX2.Width = Me.Width - 26
            Me.GridEX2.Height = Me.Height - 160

            Me.txt_Errors.Width = Me.Width - 26
            Me.txt_Errors.Height = Me.Height - 160

        End If
    End Sub
#End Region

    Private Sub ubt_Execute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Execute.Click
        Exec_SQL()
    End Sub

    ''' <summary>
    ''' Only the first table is shown. On failure or when no tables come back, the grid is left as
    ''' it was and txt_Errors stays visible.
    ''' </summary>
    Private Sub Exec_SQL()

        Dim ds As New DataSet
        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        ds = GetDataSet( _
                Me.TextBox1.Text)

        If ds IsNot Nothing Then

            'DISPLAY IN GRIDEX
            If ds.Tables.Count > 0 Then

                Me.txt_Errors.Visible = False
                Me.GridEX2.Visible = True
                Me.GridEX2.DataSource = ds.Tables(0)
                Me.GridEX2.RetrieveStructure()

            End If

        End If

        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub

End Class
