' Provides a modal lookup for choosing an Ota record by name, optionally filtered by Nomos, and
' returns the chosen row through the public Ret fields. The caller should call Init before showing
' the form, because only Init loads the Nomos combo; Init prefills the name box and searches at
' once when a name is given. Search sends the name and selected NomosID to the data layer and
' binds the resulting array to GridEX1. bt_OK_Click copies the current grid row into the Ret
' fields and closes with DialogResult.OK. The AcceptButton switch makes Enter search while focus
' is outside the grid and confirm while it is inside.
Imports CitizenServ.Objects


Public Class frm_LookUpOta
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Forces a normal window centred on the parent if the form would open maximized; Load
        ' repeats the same check.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub

#End Region


    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Search()
        GridEX1.Focus()
    End Sub

    ''' <summary>
    ''' These are set only by bt_OK_Click, so the caller should read them only after
    ''' DialogResult.OK; on Cancel they keep their earlier values.
    ''' </summary>
    Public RetOtaID As Integer
    Public RetOtaDescr As String
    Public RetNomosID As Integer
    Public RetNomosDescr As String

    Public Sub Init(ByVal sOtaID As String, ByVal sOtaDescr As String)

        txt_OtaName.Text = sOtaDescr

        FillNomos()

        ' With an empty name no query runs and the grid stays empty until the user searches.
        If txt_OtaName.Text <> "" Then
            Search()
        End If

    End Sub

    Private Sub Search()

        ' An empty string means no Nomos filter; otherwise SelectedValue is the row's NomosID,
        ' because FillNomos sets ValueMember to it.
        Dim NomosId As String = ""

        If cmb_Nomos.SelectedIndex <> -1 Then
            NomosId = cmb_Nomos.SelectedValue
        End If

        Try

            Dim _OtaColl() As CitizenServ.Objects.Ota
            ' Only the name and Nomos filters are passed; the other criteria are left blank and
            ' the numeric one is -1.
            _OtaColl = CitizenServ.DAL.Load_Data.LoadAllOtaFromDb("", "", txt_OtaName.Text, NomosId, "", "", "", "", -1).ToArray


            GridEX1.DataSource = _OtaColl

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση στην Βάση Δεδομένων." & vbNewLine & _
                           "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        ' GetRow is Nothing when the grid has no current row, for example after an empty search,
        ' so OK then does nothing and the dialog stays open.
        If Not GridEX1.GetRow Is Nothing Then

            ' The cell keys must match the bound Ota property names, and each value is converted
            ' implicitly to the field's type.
            RetOtaDescr = GridEX1.GetRow.Cells("OtaDescr").Value
            RetOtaID = GridEX1.GetRow.Cells("OtaID").Value
            RetNomosDescr = GridEX1.GetRow.Cells("NomosDescr").Value
            RetNomosID = GridEX1.GetRow.Cells("NomosID").Value

            DialogResult = DialogResult.OK
            Me.Close()

        End If
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

    End Sub

    Private Sub GridEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Enter
        ' Inside the grid, Enter confirms the current row.
        Me.AcceptButton = bt_OK
    End Sub

    Private Sub GridEX1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Leave
        ' Outside the grid, Enter runs a search again.
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub frm_LookUpOta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If

        txt_OtaName.Focus()

        Me.AcceptButton = bt_Search
        Me.CancelButton = bt_Cancel

    End Sub

    Private Sub FillNomos()

        Dim _NomosColl() As CitizenServ.Objects.Nomos

        'Φόρτωση από την db
        _NomosColl = CitizenServ.DAL.Load_Data.LoadAllNomosFromDb("", "", -1).ToArray

        'καθορισμός πεδίων combo
        cmb_Nomos.ValueMember = "NomosID"
        cmb_Nomos.DisplayMember = "NomosDescr"

        cmb_Nomos.DataSource = _NomosColl

        ' Clearing the selection makes the first search unfiltered, because Search then sends an
        ' empty NomosID.
        cmb_Nomos.SelectedIndex = -1
        cmb_Nomos.Text = ""

    End Sub

    Private Sub frm_LookUpOta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            ' Passing Nothing is harmless because the handler ignores its arguments.
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("LookUpOta")
        End If

    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown

        If e.KeyCode = Keys.Escape Then
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then

        End If

    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' A double-click confirms the row exactly as the OK button does.
        bt_OK_Click(Nothing, Nothing)
    End Sub

    Private Sub cmb_Nomos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Nomos.KeyPress
        ' Blocks typing so a Nomos can only be picked from the list, keeping SelectedValue
        ' consistent with the text shown.
        e.Handled = True
    End Sub
End Class
