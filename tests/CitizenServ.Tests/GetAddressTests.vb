' The GetAddress library's GetData through the OleDb stand-in against the SQL Server stand-in.
Public Class GetAddressTests

    <Fact>
    Public Sub GetData_ReturnsMatchingRowsOrNothing()
        Dim cs As String = TestDb.Use().Replace("Server=", "Provider=SQLOLEDB;Data Source=").Replace("Database=", "Initial Catalog=")
        Dim c As New GetAddress.ComClass1
        Dim rows As Object() = c.GetData(cs, "ΕΓΝ%", "%", "ΘΕΣΣ%")
        Assert.Single(rows)
        Assert.Equal("54630", CType(rows(0), Object())(2))
        Assert.Equal(1, GetAddress.ComClass1.ConvertArrayDataToDS(rows).Torlafen_eltaaddress.Rows.Count)
        Assert.Null(c.GetData(cs, "ΕΓΝ%", "ΑΘΗΝΑ", "%"))
    End Sub

End Class
