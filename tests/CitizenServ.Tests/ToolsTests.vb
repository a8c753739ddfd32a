' Help, connection info and the query tool, as frm_Main opens them.
Imports System.IO
Imports CitizenServ.Client

Public Class ToolsTests

    <Fact>
    Public Sub ShowHelp_OpensThePageBesideTheProgram_WhateverTheWorkingFolder()
        TestDb.Use()
        ' The program's own page, beside the running executable; the working folder has none.
        Dim help As String = Path.Combine(Path.GetDirectoryName(Windows.Forms.Application.ExecutablePath), "Help")
        Directory.CreateDirectory(help)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Help", "Gen_Form.htm"), Path.Combine(help, "Gen_Form.htm"), True)
        Dim cwd As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        ' Opening the page is the desktop's part: here Process.Start answers with a message, which
        ' ShowHelp shows; a missing page shows nothing.
        Dim shown As String = Nothing
        Dim t As Windows.Forms.Timer = Answering(Sub(o) shown = o.Text)
        Try
            API.ShowHelp("No_Such_Topic")
            Assert.Null(shown)
            ' The toolbar's Βοήθεια in Τύποι Αιτημάτων, one of the callers of that page.
            Using f As New frm_SearchWorkType
                f.Show()
                Dim tb As Windows.Forms.ToolBar = Ctl(f, "ToolBar1")
                tb.GetType().GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tb,
                    {New Windows.Forms.ToolBarButtonClickEventArgs(tb.Buttons.Cast(Of Windows.Forms.ToolBarButton)().Single(Function(b) b.Tag = "HELP"))})
            End Using
            Assert.NotNull(shown)
        Finally
            t.Stop()
            Directory.SetCurrentDirectory(cwd)
            Directory.Delete(help, True)
        End Try
    End Sub

    <Fact>
    Public Sub ConnectionInfo_ShowsTheServerAndDatabaseInUse()
        TestDb.Use()
        Using f As New frm_ConnectionInfo
            Dim text As String = f.Controls(0).Text
            Assert.Contains("127.0.0.1,", text)
            Assert.Contains("Βάση Δεδομένων: CitizenServ", text)
            Assert.Contains("Συνδεδεμένο", text)
        End Using
    End Sub

    <Fact>
    Public Sub Query_ShowsTheRowsOfItsSql_AndTheServersMessageForABadTable()
        TestDb.Use()
        Using f As New frm_Query
            f.Show()
            ' A script that ends with its batch separator leaves an empty last batch.
            f.TextBox1.Text = "select UserName from Torlafen_User where UserID = 1" & vbCrLf & "--GO--"
            f.ubt_Execute.PerformClick()
            Assert.Equal(1, f.GridEX2.RowCount)
            Assert.Equal("admin", f.GridEX2.GetRow(0).Cells("UserName").Text)
            f.TextBox1.Text = "select * from No_Such_Table"
            f.ubt_Execute.PerformClick()
            Assert.Contains("Invalid object name 'No_Such_Table'", f.txt_Errors.Text)
        End Using
        ' frm_QueryPasswd, which opens the tool, asks for the password its settings hold (the tests'
        ' own here), and no other.
        Dim Answer = Function(pPass As String)
                         Using p As New frm_QueryPasswd
                             Dim t As Windows.Forms.TextBox = Ctl(p, "txt_passwd")
                             t.Text = pPass
                             GetType(Windows.Forms.Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, {New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.Enter)})
                             Return p.DialogResult
                         End Using
                     End Function
        Assert.Equal(Windows.Forms.DialogResult.OK, Answer("Query-Test"))
        Assert.Equal(Windows.Forms.DialogResult.Cancel, Answer("181098"))
    End Sub

End Class
