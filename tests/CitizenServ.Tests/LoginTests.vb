Imports CitizenServ.Client

' Logging in through frm_Login's own code, and the rights it loads.
Public Class LoginTests

    ''' <summary>
    ''' Show comes first because PerformClick raises Click only on a button that can be selected,
    ''' which needs a visible form. The fields are then filled and OK is clicked, so frm_Login's own
    ''' handler does the check. The form is returned so the caller can read DialogResult and
    ''' DBError.
    ''' </summary>
    Private Function TryLogin(ByVal name As String, ByVal pass As String) As frm_Login
        Dim f As New frm_Login
        f.Show()
        f.txt_UserName.Text = name
        f.txt_Password.Text = pass
        ' A refusal shows a message box: close it as soon as it is up.
        Dim t As Windows.Forms.Timer = Answering()
        f.bt_OK.PerformClick()
        ' Stopping the timer keeps it from closing modal dialogs that later code opens.
        t.Stop()
        Return f
    End Function

    <Fact>
    Public Sub Login_AcceptsTheRightPasswordAndLoadsTheUsersActions()
        TestDb.Use()
        ' Clearing the rights first shows that this login loaded them, not an earlier test.
        API.UserActions = Nothing
        Dim f As frm_Login = TryLogin("admin", "admin")
        Assert.Equal(Windows.Forms.DialogResult.OK, f.DialogResult)
        Assert.Equal("admin", CitizenServ.DAL.Globals.UserName)
        Assert.True(API.HasAction(API.Actions.DeleteRecord))
        Assert.True(API.HasAction(API.Citizen_Actions.User_Settings))
        ' An action value the user was not given reads as False.
        Assert.False(API.HasAction(99))
        f.Close()
    End Sub

    <Fact>
    Public Sub Login_RefusesAWrongPasswordAndFlagsAnUnreachableDatabase()
        TestDb.Use()
        Dim f As frm_Login = TryLogin("admin", "wrong")
        Assert.NotEqual(Windows.Forms.DialogResult.OK, f.DialogResult)
        ' A refused password is not reported as a database error.
        Assert.False(f.DBError)
        f.Close()
        ' Nothing answers on port 1, and the timeout is 2 seconds, so the login fails fast on the
        ' connection and sets DBError.
        CitizenServ.DAL.Globals.SetConString("Server=127.0.0.1,1;Database=CitizenServ;User ID=sa;Password=sa;Connect Timeout=2")
        f = TryLogin("admin", "admin")
        Assert.True(f.DBError)
        f.Close()
        TestDb.Use()
    End Sub

End Class
