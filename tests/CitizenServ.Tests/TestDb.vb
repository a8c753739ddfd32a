' Points the DAL at the SQL Server stand-in that .ci/run starts (port from CITIZENSERV_TEST_PORT, default 14330).
Public Module TestDb
    Public Function Use() As String
        Dim port As String = Environment.GetEnvironmentVariable("CITIZENSERV_TEST_PORT")
        If port = "" Then port = "14330"
        Dim cs As String = "Server=127.0.0.1," & port & ";Database=CitizenServ;User ID=sa;Password=sa"
        Globals.SetConString(cs)
        Return cs
    End Function
End Module
