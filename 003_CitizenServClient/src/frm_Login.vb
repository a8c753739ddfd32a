Imports CitizenServ.Objects
Imports CitizenServ.DAL

''' <summary>
''' Login dialog: checks the user name and password against TorlaFen_User and loads the user's
''' actions. DBError tells the caller that the database could not be reached, Recon that the user
''' asked to reconfigure the connection.
''' </summary>
Public Class frm_Login

    Public DBError As Boolean = False
    Public Recon As Boolean = False

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        Dim oUser As AppUser
        Try
            oUser = Load_Data.LoadAppUserFromDbWithUserName(txt_Password.Text, txt_UserName.Text)
        Catch ex As Exception
            DBError = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End Try

        ' A wrong name or password leaves the dialog open for another try.
        If oUser Is Nothing Then
            MessageBox.Show("Λάθος όνομα χρήστη ή κωδικός πρόσβασης.", "Είσοδος...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt_Password.SelectAll()
            txt_Password.Focus()
            Exit Sub
        End If

        Globals.UserName = oUser.UserName
        Globals.User_ID = oUser.UserID
        API.UserID = oUser.UserID
        API.UserActions = Load_Data.LoadActionsForUser(oUser.UserID)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub bt_Recon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Recon.Click
        Recon = True
        Dim fManageDb As New frm_ManageDB
        fManageDb.ShowDialog(Me)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
