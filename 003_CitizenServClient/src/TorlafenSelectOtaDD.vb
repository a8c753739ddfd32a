''' <summary>
''' Picks a municipality (frm_LookUpOta) and one of its districts (frm_LookUpDD).
''' </summary>
Public Class TorlafenSelectOtaDD
    Inherits UserControl

    Friend WithEvents txt_Ota As New TextBox
    Friend WithEvents txt_DD As New TextBox
    Friend WithEvents bt_Ota As New Button
    Friend WithEvents bt_DD As New Button
    ''' <summary>
    ''' Keys of the chosen municipality and district, held as Object; Nothing means none is chosen,
    ''' and bt_DD does nothing while OtaID is Nothing.
    ''' </summary>
    Public OtaID As Object = Nothing
    Public DDID As Object = Nothing
    ''' <summary>
    ''' Filled by the municipality lookup together with OtaID.
    ''' </summary>
    Public NomosDescr As String = ""

    Public Sub New()
        Dim i As Integer = 0
        ' Two rows 22 pixels apart: box i sits at y = i * 22 (0 and 22) and is 150 wide, with its
        ' button at x 152, 24 wide, so the 178 by 44 control holds both rows.
        Size = New Size(178, 44)
        For Each t As TextBox In New TextBox() {txt_Ota, txt_DD}
            t.ReadOnly = True
            ' The window colour keeps the read-only boxes looking like ordinary input; their text
            ' changes only through the lookups or the name properties.
            t.BackColor = SystemColors.Window
            t.SetBounds(0, i * 22, 150, 20)
            ' Left and right anchoring stretches the boxes when the control is resized, while the
            ' buttons stay pinned to the right edge.
            t.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            i += 1
        Next
        bt_Ota.SetBounds(152, 0, 24, 22)
        bt_DD.SetBounds(152, 22, 24, 22)
        bt_Ota.Text = "..."
        bt_DD.Text = "..."
        bt_Ota.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        bt_DD.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Controls.AddRange(New Control() {txt_Ota, txt_DD, bt_Ota, bt_DD})
    End Sub

    Public Property OtaName() As String
        Get
            Return txt_Ota.Text
        End Get
        Set(ByVal value As String)
            txt_Ota.Text = value
        End Set
    End Property

    Public Property DDName() As String
        Get
            Return txt_DD.Text
        End Get
        Set(ByVal value As String)
            txt_DD.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Read from bt_Ota alone; setting it enables or disables both buttons together, which locks
    ''' the picks since the boxes are always read-only.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return Not bt_Ota.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Ota.Enabled = Not value
            bt_DD.Enabled = Not value
        End Set
    End Property

    ''' <summary>
    ''' A new municipality clears the district, which belongs to it.
    ''' </summary>
    Private Sub bt_Ota_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_Ota.Click
        Dim frm As New frm_LookUpOta
        frm.Init("", "")
        ' The dialog is owned by the form holding the control; on cancel nothing changes.
        If frm.ShowDialog(Me.FindForm) = DialogResult.OK Then
            OtaID = frm.RetOtaID
            OtaName = frm.RetOtaDescr
            NomosDescr = frm.RetNomosDescr
            DDID = Nothing
            DDName = ""
        End If
    End Sub

    Private Sub bt_DD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_DD.Click
        ' A district lookup needs its municipality: the chosen OtaID and its name are handed to
        ' frm_LookUpDD.
        If OtaID Is Nothing Then Exit Sub
        Dim frm As New frm_LookUpDD
        frm.Init(OtaID, OtaName, "")
        If frm.ShowDialog(Me.FindForm) = DialogResult.OK Then
            DDID = frm.RetDDID
            DDName = frm.RetDDDescr
        End If
    End Sub
End Class
