' Settings: municipality parameters and e-mail settings saved through frm_EditParamsOTA and read
' back by frm_Main's login at the next start, against the SQL Server stand-in.
Imports CitizenServ.Client

Public Class SettingsTests

    ' Answers the dialogs of a start: the login with admin/admin, every message box with its default.
    Private Shared Function AnsweringDialogs() As Windows.Forms.Timer
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each o As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray()
                                   If TypeOf o Is frm_Login Then
                                       CType(o, frm_Login).txt_UserName.Text = "admin"
                                       CType(o, frm_Login).txt_Password.Text = "admin"
                                       CType(o, frm_Login).bt_OK.PerformClick()
                                   ElseIf o.Modal Then
                                       o.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub ParamsOTA_SavedSettings_AreReadBackAtTheNextLogin()
        TestDb.Use()
        Dim t As Windows.Forms.Timer = AnsweringDialogs()
        Using f As New frm_EditParamsOTA
            f.Show()
            f.Controls.Find("txt_Geniki", True)(0).Text = "ΠΕΙΡΑΙΩΣ"
            f.Controls.Find("txt_Smtp", True)(0).Text = "127.0.0.1"
            f.Controls.Find("txt_UserName", True)(0).Text = "mailer"
            f.Controls.Find("txt_Passwd", True)(0).Text = "secret"
            CType(f.Controls.Find("chk_Linux", True)(0), Windows.Forms.CheckBox).Checked = True
            CType(f.Controls.Find("Button1", True)(0), Windows.Forms.Button).PerformClick()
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
