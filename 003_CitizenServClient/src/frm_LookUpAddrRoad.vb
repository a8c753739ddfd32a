' Lets the user search the address list by prefixes of road, area and prefecture and return one
' matching row. Search fills GridEX1 and is started by Init or the search button; OK reads the
' grid's current row into the ret fields. Focus entering or leaving the grid swaps AcceptButton
' between OK and search, so Enter searches from the text boxes and picks a row from the grid.
' Escape cancels and F1 opens help.
Imports System.Data.SqlClient

''' <summary>
''' Lookup dialog for the roads of the address list (Torlafen_eltaaddress). The caller calls Init
''' before showing it and reads the ret fields only when DialogResult is OK.
''' </summary>
Public Class frm_LookUpAddrRoad
    Inherits System.Windows.Forms.Form

    Public retStreet As String = ""
    Public retCity As String = ""
    Public retNomos As String = ""
    Public retZip As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Searches at once when any of the three values was passed in.
    ''' </summary>
    Public Sub Init(ByVal pStreet As String, ByVal pCity As String, ByVal pNomos As String)
        txt_Street.Text = pStreet
        txt_City.Text = pCity
        txt_Nomos.Text = pNomos
        ' With all three empty, no query runs and the grid stays unfilled until the search button
        ' is pressed.
        If pStreet & pCity & pNomos <> "" Then Search()
    End Sub

    ''' <summary>
    ''' Prefix match on road, area and prefecture, the values passed as parameters.
    ''' </summary>
    Private Sub Search()
        Dim cn As SqlConnection = CitizenServ.DAL.Globals.GetNewConnection()
        Try
            Dim da As New SqlDataAdapter("select street, [no], zip, area, nomos, perif from Torlafen_eltaaddress where street like @street and area like @area and nomos like @nomos order by street", cn)
            ' The appended "%" makes an empty box match any value, and "ΕΓΝ" becomes "ΕΓΝ%". A
            ' column holding NULL still fails LIKE, so such rows never appear.
            da.SelectCommand.Parameters.AddWithValue("@street", txt_Street.Text & "%")
            da.SelectCommand.Parameters.AddWithValue("@area", txt_City.Text & "%")
            da.SelectCommand.Parameters.AddWithValue("@nomos", txt_Nomos.Text & "%")
            Dim dt As New DataTable
            da.Fill(dt)
            GridEX1.DataSource = dt
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbNewLine & _
                            "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs on success and on failure alike; after a failed query the grid keeps its
            ' previous data source.
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Search()
        ' Focus moves to the grid, which makes OK the accept button, so Enter then picks the
        ' current row.
        GridEX1.Focus()
    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        Dim r As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        ' On an empty grid there is no row, so the dialog stays open and the ret fields keep their
        ' earlier values.
        If r Is Nothing Then Exit Sub
        retStreet = r.Cells("street").Text
        retCity = r.Cells("area").Text
        retNomos = r.Cells("nomos").Text
        retZip = r.Cells("zip").Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Enter
        Me.AcceptButton = bt_OK
    End Sub

    Private Sub GridEX1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Leave
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' A double-click goes through the same path as OK, including the check for an empty grid.
        bt_OK_Click(Nothing, Nothing)
    End Sub

    Private Sub frm_LookUpAddrRoad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("LookUpAddrRoad")
        End If
    End Sub

End Class
