' Settings: municipality parameters and e-mail settings saved through frm_EditParamsOTA and read
' back by frm_Main's login at the next start, against the SQL Server stand-in.
Imports CitizenServ.Client

Public Class SettingsTests

    <Fact>
    Public Sub ParamsOTA_SavedSettings_AreReadBackAtTheNextLogin()
        TestDb.Use()
        ' The start's dialogs: the login with admin/admin, every message box with its default.
        Dim t As Windows.Forms.Timer = Answering(Sub(o)
                                                     If TypeOf o Is frm_Login Then
                                                         CType(o, frm_Login).txt_UserName.Text = "admin"
                                                         CType(o, frm_Login).txt_Password.Text = "admin"
                                                         CType(o, frm_Login).bt_OK.PerformClick()
                                                     End If
                                                 End Sub)
        Using f As New frm_EditParamsOTA
            f.Show()
            Ctl(f, "txt_Geniki").Text = "ΠΕΙΡΑΙΩΣ"
            Ctl(f, "txt_Smtp").Text = "127.0.0.1"
            Ctl(f, "txt_UserName").Text = "mailer"
            Ctl(f, "txt_Passwd").Text = "secret"
            Ctl(f, "chk_Linux").Checked = True
            Ctl(f, "Button1").PerformClick()
        End Using
        Globals.Email_Server = "" : Globals.Email_UserName = "" : Globals.Email_Passwd = "" : Globals.Email_ServerOS_Linux = False

        Using m As New frm_Main
            m.Show()
            t.Stop()
            Assert.EndsWith("ΠΕΙΡΑΙΩΣ", m.Text)
            Assert.Equal({"127.0.0.1", "mailer", "secret"}, {Globals.Email_Server, Globals.Email_UserName, Globals.Email_Passwd})
            Assert.True(Globals.Email_ServerOS_Linux)
        End Using
    End Sub

End Class
