' Administration: users through BR_Torlafen_User and frm_SearchUsers, roles with their rights
' through frm_EditRole.
Public Class AdminTests

    Private Shared Function NewName() As String
        Return "u" & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    <Fact>
    Public Sub User_IsSavedThenRefusedAsDuplicate()
        TestDb.Use()
        Dim name As String = NewName()
        Dim u As New AppUser
        u.UserName = name
        u.UserFullName = "Δοκιμαστικός"
        u.UserPass = "pw1"
        u.UserPassNT = "net1"
        Dim id As Integer = BR_Torlafen_User.Save_Data(u)
        ' Stored encrypted: the login's lookup finds the user by the clear password.
        Assert.Equal(CLng(id), Load_Data.LoadAppUserFromDbWithUserName("pw1", name).UserID)
        ' The network password is stored encrypted too, and read back clear.
        Dim StoredNT = Function() Globals.GetDataSet("select UserPassNT from Torlafen_User where UserID = " & id).Tables(0).Rows(0)(0)
        Assert.Equal(Globals.EncryptText("net1"), StoredNT())
        Assert.Equal("net1", Load_Data.LoadAppUserFromDb(id).UserPassNT)

        ' A new user with the same name, in any letter case, is refused; so is an empty name.
        Dim d As New AppUser
        d.UserName = name.ToUpper
        d.UserPass = "x"
        Assert.Throws(Of ApplicationException)(Function() BR_Torlafen_User.Save_Data(d))
        d.UserName = ""
        Assert.Throws(Of ApplicationException)(Function() BR_Torlafen_User.Save_Data(d))

        ' The stored user keeps its name on update.
        u.UserID = id
        u.UserFullName = "Άλλος"
        u.UserPassNT = "net2"
        Assert.Equal(0, BR_Torlafen_User.Save_Data(u))
        Assert.Equal("Άλλος", Load_Data.LoadAppUserFromDb(id).UserFullName)
        Assert.Equal(Globals.EncryptText("net2"), StoredNT())
    End Sub

    ''' <summary>
    ''' The actions in frm_EditRole's list of granted rights, as ActionIDs.
    ''' </summary>
    Private Shared Function Checked(ByVal f As CitizenServ.Client.frm_EditRole) As Long()
        Return f.sel_Rights.lstTarget.Items.Cast(Of CitizenServ.Objects.Action).Select(Function(a) CLng(a.ActionID)).ToArray
    End Function

    <Fact>
    Public Sub EditRole_SavesTheRightsChecked_AndAUserGivenTheRoleLogsInWithThem()
        TestDb.Use()
        Dim name As String = NewName()
        Dim id As Integer
        Using f As New CitizenServ.Client.frm_EditRole
            f.Show()
            f.PreloadData()
            f.InitData(-1)
            f.txt_Descr.Text = name
            f.cmb_Application.SelectedValue = Globals.App_ID
            ' The application's actions are available, none granted; Νέο (5) and Διόρθωση (6) are added.
            Assert.Empty(Checked(f))
            For i As Integer = 0 To f.sel_Rights.AvailableCount - 1
                If {5, 6}.Contains(CInt(f.sel_Rights.AvailableItem(i).ActionID)) Then
                    f.sel_Rights.lstSource.SelectedIndex = i
                    f.sel_Rights.btnAdd.PerformClick()
                End If
            Next
            Assert.True(f.SaveRecord())
            id = f.IDs(f.CurrentIndex)
        End Using
        Using f As New CitizenServ.Client.frm_EditRole
            f.Show()
            f.PreloadData()
            f.InitData(id)
            Assert.Equal(name, f.txt_Descr.Text)
            Assert.Equal({5L, 6L}, Checked(f))
            ' Removing Νέο removes that right alone.
            f.EnableFields(True)
            f.sel_Rights.lstTarget.SelectedIndex = 0
            f.sel_Rights.btnRemove.PerformClick()
            Assert.True(f.SaveRecord())
        End Using
        Assert.Equal({6L}, Load_Data.LoadAllUserRightFromDb(id, "", "", -1).ToArray.Select(Function(x) CLng(x.ActionID)))

        ' A user added in frm_SearchUsers and given the role logs in with its rights.
        Dim user As String = NewName()
        Using f As New CitizenServ.Client.frm_SearchUsers
            f.Show()
            f.TabControl1.SelectedIndex = 2
            f.txt_UserName.Text = user
            f.txt_UserPass.Text = "pw"
            f.chk_Roles.SetItemChecked(f.chk_Roles.FindStringExact(name), True)
            f.bt_Save.PerformClick()
        End Using
        Using f As New CitizenServ.Client.frm_Login
            f.Show()
            f.txt_UserName.Text = user
            f.txt_Password.Text = "pw"
            f.bt_OK.PerformClick()
            Assert.Equal(System.Windows.Forms.DialogResult.OK, f.DialogResult)
        End Using
        Assert.True(CitizenServ.Client.API.HasAction(6))
        Assert.False(CitizenServ.Client.API.HasAction(5))
        Provide_Data.DeleteSqlAppUserTrans(CitizenServ.Client.API.UserID)
        Provide_Data.DeleteSqlRole(id)
    End Sub

End Class
