' Points the DAL at the SQL Server stand-in that .ci/run starts (port from CITIZENSERV_TEST_PORT, default 14330); finds a form's
' controls and answers its dialogs.
Public Module TestDb
    Public Function Use() As String
        Dim port As String = Environment.GetEnvironmentVariable("CITIZENSERV_TEST_PORT")
        If port = "" Then port = "14330"
        Dim cs As String = "Server=127.0.0.1," & port & ";Database=CitizenServ;User ID=sa;Password=sa"
        Globals.SetConString(cs)
        Return cs
    End Function

    ' The designers' controls are Friend; the tests reach them by name.
    Public Function Ctl(ByVal f As System.Windows.Forms.Form, ByVal name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    ' Every 200 ms hands each modal dialog that is up (a message box, the login) to pAnswer, then
    ' closes it: the dialogs the code under test opens don't wait for a user.
    Public Function Answering(Optional ByVal pAnswer As Action(Of System.Windows.Forms.Form) = Nothing) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each o As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToArray()
                                   If o.Modal Then pAnswer?.Invoke(o) : o.Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function
End Module
