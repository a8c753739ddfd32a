' Administration: users through BR_Torlafen_User; roles with their rights through frm_EditRole.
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
        Dim id As Integer = BR_Torlafen_User.Save_Data(u)
        ' Stored encrypted: the login's lookup finds the user by the clear password.
        Assert.Equal(CLng(id), Load_Data.LoadAppUserFromDbWithUserName("pw1", name).UserID)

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
        Assert.Equal(0, BR_Torlafen_User.Save_Data(u))
        Assert.Equal("Άλλος", Load_Data.LoadAppUserFromDb(id).UserFullName)
    End Sub

    ''' <summary>
    ''' The checked actions of frm_EditRole's list, as ActionIDs.
    ''' </summary>
    Private Shared Function Checked(ByVal f As System.Windows.Forms.Form) As Long()
        Return CType(f.Controls("chk_Rights"), System.Windows.Forms.CheckedListBox).CheckedItems.Cast(Of CitizenServ.Objects.Action).Select(Function(a) CLng(a.ActionID)).ToArray
    End Function

    <Fact>
    Public Sub EditRole_SavesTheRightsChecked_AndTheRoleGivesItsUserThem()
        TestDb.Use()
        Dim name As String = NewName()
        Dim id As Integer
        Using f As New CitizenServ.Client.frm_EditRole
            f.PreloadData()
            f.InitData(-1)
            f.Controls("txt_Descr").Text = name
            CType(f.Controls("cmb_Application"), Janus.Windows.EditControls.UIComboBox).SelectedValue = Globals.App_ID
            ' The application's actions are listed unchecked; Νέο (5) and Διόρθωση (6) are ticked.
            Dim list As System.Windows.Forms.CheckedListBox = f.Controls("chk_Rights")
            Assert.Empty(Checked(f))
            For i As Integer = 0 To list.Items.Count - 1
                list.SetItemChecked(i, {5, 6}.Contains(CInt(list.Items(i).ActionID)))
            Next
            Assert.True(f.SaveRecord())
            id = f.IDs(f.CurrentIndex)
        End Using
        Using f As New CitizenServ.Client.frm_EditRole
            f.PreloadData()
            f.InitData(id)
            Assert.Equal(name, f.Controls("txt_Descr").Text)
            Assert.Equal({5L, 6L}, Checked(f))
            ' Unticking Νέο removes that right alone.
            f.EnableFields(True)
            Dim list As System.Windows.Forms.CheckedListBox = f.Controls("chk_Rights")
            list.SetItemChecked(list.Items.IndexOf(list.CheckedItems(0)), False)
            Assert.True(f.SaveRecord())
        End Using
        Assert.Equal({6L}, Load_Data.LoadAllUserRightFromDb(id, "", "", -1).ToArray.Select(Function(x) CLng(x.ActionID)))

        ' A user given the role logs in with its rights.
        Dim u As New AppUser
        u.UserName = NewName()
        u.UserPass = "pw"
        Dim userID As Integer = BR_Torlafen_User.Save_Data(u)
        Dim link As New UserRole
        link.UserID = userID
        link.RoleID = id
        Provide_Data.AddSqlUserRole(link)
        Assert.Equal({6L}, Load_Data.LoadActionsForUser(userID).ToArray.Select(Function(x) CLng(x.ActionID)))
        Provide_Data.DeleteSqlAppUserTrans(userID)
        Provide_Data.DeleteSqlRole(id)
    End Sub

End Class
