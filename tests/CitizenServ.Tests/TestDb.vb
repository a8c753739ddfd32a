' Points the DAL at the SQL Server stand-in that .ci/run starts (port from CITIZENSERV_TEST_PORT, default 14330); finds a form's controls.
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
End Module
