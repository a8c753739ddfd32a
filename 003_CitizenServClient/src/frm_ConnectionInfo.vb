''' <summary>
''' Server, database and user of the current connection string, and whether it connects.
''' </summary>
Public Class frm_ConnectionInfo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Dim lbl As New Label
        ' The builder only splits the current connection string into its parts for display; UserID
        ' is empty when the string names no user.
        Dim cs As New SqlClient.SqlConnectionStringBuilder(CitizenServ.DAL.Globals.ConString)
        Dim cn As New SqlClient.SqlConnection(CitizenServ.DAL.Globals.ConString)
        Dim state As String
        ' The connection is tried once, here in the constructor, so the form appears only after
        ' the server answers or the attempt fails. A failure's message becomes the status text.
        Try
            cn.Open()
            state = "Συνδεδεμένο"
        Catch ex As Exception
            state = "Χωρίς σύνδεση [" & ex.Message & "]"
        Finally
            ' Disposed in either case, so the form keeps no open connection.
            cn.Dispose()
        End Try
        lbl.Dock = DockStyle.Fill
        lbl.Padding = New Padding(12)
        lbl.Text = "Διακομιστής: " & cs.DataSource & vbCrLf & "Βάση Δεδομένων: " & cs.InitialCatalog & vbCrLf & _
                   "Χρήστης: " & cs.UserID & vbCrLf & "Κατάσταση: " & state
        Controls.Add(lbl)
        Name = "frm_ConnectionInfo"
        Text = "Στοιχεία Σύνδεσης"
        ClientSize = New Size(400, 120)
    End Sub
End Class
