' Portal members: a member saved through frm_Edit_PortalMembers (BR_PortalMembers) and found by
' frm_Search_PortalMembers, against the SQL Server stand-in.
Imports CitizenServ.Client

Public Class PortalMembersTests

    <Fact>
    Public Sub PortalMember_SavedByTheEditForm_IsFound_AndItsEMailIsNotTakenTwice()
        TestDb.Use()
        ' The random suffix makes both the user name and the e-mail address unique to this run.
        Dim u As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim id As Integer
        Using f As New frm_Edit_PortalMembers
            f.InitData(-1)
            Ctl(f, "txt_Name").Text = "user" & u
            Ctl(f, "txt_Pass").Text = "pass"
            Ctl(f, "txt_EMail").Text = u & "@citizen.example"
            Ctl(f, "txt_LastName").Text = "Παπαδόπουλος"
            Assert.True(f.SaveRecord())
            ' The new member's ID is read back from txt_ID after the save.
            id = CInt(Ctl(f, "txt_ID").Text)
        End Using

        Using s As New frm_Search_PortalMembers
            s.Show()
            Ctl(s, "TabControl1").SelectedIndex = 0
            Ctl(s, "txt_Name").Text = "user" & u
            Ctl(s, "bt_Search").PerformClick()
            Dim grid As Object = Ctl(s, "GridEX1")
            ' The grid is reached late-bound as Object, so RowCount and GetRow are resolved at run
            ' time.
            Assert.Equal(1, grid.RowCount)
            Assert.Equal("Παπαδόπουλος", grid.GetRow(0).Cells("U_LastName").Text)
        End Using

        ' The twin shares only the e-mail address with the saved member, so the refusal must come
        ' from the e-mail check. The member is deleted afterwards.
        Dim twin As New PortalMembers With {.U_Name = "other" & u, .U_Pass = "pass", .U_EMail = u & "@citizen.example"}
        Assert.Contains("ίδιο E-Mail", Assert.Throws(Of ApplicationException)(Function() BR_PortalMembers.Save_Data(twin)).Message)
        Provide_Data.DeleteSqlPortalMembers(id)
    End Sub

End Class
