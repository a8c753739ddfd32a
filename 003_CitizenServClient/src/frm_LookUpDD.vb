' Shows a modal lookup for picking a DD record from a grid and returning its ID and description to
' the caller. The caller sets the filter through Init, which may run the first search itself, then
' shows the form. Search reloads the grid from LoadAllDDFromDb using the stored OtaID and the name
' text box. OK copies the current row into RetDDID and RetDDDescr and closes with DialogResult.OK,
' so callers should read those fields only after an OK result.
Imports CitizenServ.Objects

Imports CitizenServ.DAL.Load_Data

Public Class frm_LookUpDD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Filter set by Init and passed to every search as a string.
    ''' </summary>
    Public OtaID As Object
    Public OtaDescr As String
    ''' <summary>
    ''' Filled only by bt_OK_Click; they keep their old values after Cancel.
    ''' </summary>
    Public RetDDID As Integer
    Public RetDDDescr As String

#Region " Windows Form Designer generated code "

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

#End Region


    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Search()
        GridEX1.Focus()
    End Sub

    Public Sub Init(ByVal sOtaID As Object, ByVal sOtaDescr As String, ByVal sDDDescr As String)
        OtaID = sOtaID
        OtaDescr = sOtaDescr
        txt_DDName.Text = sDDDescr

        ' A search runs as soon as a name or an OtaID is supplied, so the grid is already filled
        ' when the dialog appears.
        If txt_DDName.Text <> "" Or OtaID Is Nothing = False Then
            Search()
        End If

    End Sub

    Private Sub Search()
        Try
            ' Empty strings and -1 are passed for the other filters, so only the OtaID and the
            ' typed name narrow the result.
            Dim DDs() As Objects.DD = LoadAllDDFromDb("", CStr(OtaID), txt_DDName.Text, "", "", "", "", -1).ToArray()
            GridEX1.DataSource = DDs
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbCrLf & _
                            "[" & ex.Message & "]", _
                            "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        ' With no current row the click does nothing and the dialog stays open.
        If GridEX1.GetRow Is Nothing = False Then
            RetDDDescr = CStr(GridEX1.GetRow.Cells("DDDescr").Value)
            RetDDID = CInt(GridEX1.GetRow.Cells("DDID").Value)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

    End Sub

    ''' <summary>
    ''' Enter picks the row while the grid has focus; elsewhere it runs Search.
    ''' </summary>
    Private Sub GridEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Enter
        Me.AcceptButton = bt_OK
    End Sub

    Private Sub GridEX1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Leave
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub frm_LookUpDD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reopens a maximized window as normal size, centred on its parent.
        If WindowState = FormWindowState.Maximized Then
            StartPosition = FormStartPosition.CenterParent
            WindowState = FormWindowState.Normal
        End If

        txt_DDName.Focus()
        Me.AcceptButton = bt_Search
        Me.CancelButton = bt_Cancel
    End Sub

    Private Sub frm_LookUpOta_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the same path as the Cancel button.
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("LookUpDD")
        End If
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    '   ========================================================================
    '				    SUB		: GridEX1_DoubleClick
    '	========================================================================
    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' Double-clicking a row acts like pressing OK.
        bt_OK_Click(Nothing, Nothing)
    End Sub

End Class
