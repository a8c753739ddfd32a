''' <summary>
''' Shows a dialog of download links built from one delimited message. Init_Data splits the message
''' on "#@#" and picks a layout by the number of parts: two parts show a single link, and five parts
''' show a version label and a service-pack label, each paired with a link. Each link carries its
''' text as link data, which the click handlers open through the system shell before marking the
''' link visited. Init_Data must run before the form is shown, and the OK button only closes it.
''' </summary>
Public Class frm_Download_Frameworks
#Region "Buttons Events"
    Private Sub ubt_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_OK.Click
        Me.Close()
    End Sub
#End Region

#Region "Initialize Data"
    Public Sub Init_Data(ByVal message As String)
        Dim urls_arr() As String
        ' For "A#@#B" the array is ("A", "B"), with upper bound 1; five parts give upper bound 4.
        urls_arr = Split(message, "#@#")
        'message is like this
        'message = text (label text 1 - help from db) & "#@#" & Link1 & "#@#" & text2 & "#@#" & Link2 & "#@#" & Link3

        If urls_arr.GetUpperBound(0) = 1 Then
            ' The first part is appended to the label's existing text, so a second call would add
            ' it again.
            Me.Lbl_Framework_Version.Text = Me.Lbl_Framework_Version.Text & urls_arr(0)
            Me.LinkLabel1.Visible = True
            Me.LinkLabel1.BringToFront()
            Me.Lbl_Version.Visible = False
            Me.Lbl_SP.Visible = False
            Me.LinkLabel2.Visible = False
            Me.LinkLabel3.Visible = False
            Me.LinkLabel4.Visible = False

            Me.LinkLabel1.Text = urls_arr(1)
            ' The link spans the whole text, from character 0 for its full length, and its data is
            ' the string Process.Start later opens.
            Me.LinkLabel1.Links.Add(0, Len(urls_arr(1)), urls_arr(1))

        ElseIf urls_arr.GetUpperBound(0) = 4 Then
            Me.Lbl_Framework_Version.Text = Me.Lbl_Framework_Version.Text & urls_arr(0)
            Me.LinkLabel1.Visible = False
            Me.Lbl_Version.Visible = True
            Me.Lbl_SP.Visible = True
            Me.LinkLabel2.Visible = True
            Me.LinkLabel2.BringToFront()
            Me.LinkLabel3.Visible = True
            Me.LinkLabel4.Visible = True

            Me.Lbl_Version.Text = urls_arr(1)
            Me.LinkLabel2.Text = urls_arr(2)
            Me.LinkLabel2.Links.Add(0, Len(urls_arr(2)), urls_arr(2))

            Me.Lbl_SP.Text = urls_arr(3)
            Me.LinkLabel3.Text = urls_arr(4)
            Me.LinkLabel3.Links.Add(0, Len(urls_arr(4)), urls_arr(4))
        End If

    End Sub
#End Region

#Region "LinkLabels Action"
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData)
        e.Link.Visited = True
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData)
        e.Link.Visited = True
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData)
        e.Link.Visited = True
    End Sub
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData)
        e.Link.Visited = True
    End Sub
#End Region

End Class
