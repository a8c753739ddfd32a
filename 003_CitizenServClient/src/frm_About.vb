''' <summary>
''' The program's name, version and copyright.
''' </summary>
Public Class frm_About
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Dim lbl As New Label
        lbl.Dock = DockStyle.Fill
        lbl.Padding = New Padding(12)
        lbl.Text = My.Application.Info.ProductName & vbCrLf & vbCrLf & _
                   "Έκδοση " & My.Application.Info.Version.ToString & vbCrLf & _
                   My.Application.Info.Copyright & vbCrLf & My.Application.Info.Description
        Dim bt_Updates As New Button
        bt_Updates.Text = "Ενημερώσεις Έκδοσης..."
        bt_Updates.AutoSize = True
        bt_Updates.Dock = DockStyle.Bottom
        ' Each click opens a fresh update-notes window as a modal dialog owned by this form.
        AddHandler bt_Updates.Click, Sub() Call New frm_View_App_Updates().ShowDialog(Me)
        Controls.Add(lbl)
        ' Added last, the bottom-docked button is laid out first, so the filling label keeps only
        ' the space above it.
        Controls.Add(bt_Updates)
        Name = "frm_About"
        Text = "Πληροφορίες Εφαρμογής"
        ClientSize = New Size(360, 140)
    End Sub
End Class
