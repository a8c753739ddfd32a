' The data layer and rules against the SQL Server stand-in that .ci/run starts.
Public Class DalTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so TestDb.Use runs before every test in this
    ''' class.
    ''' </summary>
    Public Sub New()
        TestDb.Use()
    End Sub

    <Fact>
    Public Sub WorkSource_AddLoadUpdateDelete()
        Dim o As New Table_TwoFields
        o.T_Descr = "Τηλέφωνο " & Guid.NewGuid.ToString("N")
        ' The id returned by the add is kept on the object, so the update and delete below address
        ' the same row.
        o.T_ID = Provide_Data.AddSqlWorkSource(o)
        Assert.True(o.T_ID > 0)
        Assert.Equal(o.T_Descr, Load_Data.Load_WorkSource_FromDb(o.T_ID).T_Descr)
        o.T_Descr = o.T_Descr & " 2"
        Provide_Data.UpdateSqlWorkSource(o)
        Assert.Equal(o.T_Descr, Load_Data.Load_WorkSource_FromDb(o.T_ID).T_Descr)
        Provide_Data.DeleteSqlWorkSource(o.T_ID)
        ' After the delete, the load returns an object whose T_ID is Nothing instead of throwing.
        Assert.True(Load_Data.Load_WorkSource_FromDb(o.T_ID).T_ID Is Nothing)
    End Sub

    <Fact>
    Public Sub AuditLog_WritesARowWithItsIdentity()
        ' The count before and after proves that exactly one row was added, not just that some row
        ' exists.
        Dim before As Integer = Globals.GetDataSet("select count(*) from Torlafen_AuditLog").Tables(0).Rows(0)(0)
        Globals.AuditLog("DalTests", New Table_TwoFields(), "I_R", "7")
        ' Taking the highest AL_ID picks the row just written, on the assumption that AL_ID grows
        ' with each insert.
        Dim ds As DataSet = Globals.GetDataSet("select top 1 AL_ID, AL_Table, AL_Rec_ID from Torlafen_AuditLog order by AL_ID desc")
        Assert.Equal(before + 1, Globals.GetDataSet("select count(*) from Torlafen_AuditLog").Tables(0).Rows(0)(0))
        Assert.Equal("DalTests", ds.Tables(0).Rows(0)("AL_Table"))
        ' Compared through ToString, so the check holds whether AL_Rec_ID is stored as a number or
        ' as text.
        Assert.Equal("7", ds.Tables(0).Rows(0)("AL_Rec_ID").ToString)
    End Sub

    <Fact>
    Public Sub DeleteSqlApplicationTrans_CommitsOrRollsBackAsOne()
        ' CInt(True) is -1 in VB, so the passing case uses AppID 9000 and the failing case 8999.
        For Each failing As Boolean In {False, True}
            Dim app As New Application
            app.AppID = 9000 + CInt(failing)
            app.AppName = "T"
            app.IsActive = True
            Provide_Data.AddSqlApplication(app)
            Dim r As New Role
            r.RoleDescr = "R"
            r.AppID = app.AppID
            Provide_Data.AddSqlRole(r)
            If failing Then
                ' A row that still refers to the application makes the last delete fail.
                Globals.SetDataSet("create table T_Guard (AppID int references Torlafen_App(AppID)); insert into T_Guard values (" & app.AppID & ")")
                ' ThrowsAny accepts any exception type, because the failing delete's error comes
                ' from the database layer.
                Assert.ThrowsAny(Of Exception)(Sub() Provide_Data.DeleteSqlApplicationTrans(app.AppID))
                Globals.SetDataSet("drop table T_Guard")
            Else
                Provide_Data.DeleteSqlApplicationTrans(app.AppID)
            End If
            ' In the failing case the role still counts 1 although it was deleted before the
            ' application, which shows the whole transaction was rolled back.
            Assert.Equal(If(failing, 1, 0), Load_Data.LoadAllRoleFromDb("", "", CStr(app.AppID), -1).Count)
            Assert.Equal(If(failing, 1, 0), Globals.GetDataSet("select * from Torlafen_App where AppID=" & app.AppID).Tables(0).Rows.Count)
            ' Cleanup of the rolled-back application, run only after T_Guard has been dropped so
            ' the delete can succeed.
            If failing Then Provide_Data.DeleteSqlApplicationTrans(app.AppID)
        Next
    End Sub

    <Fact>
    Public Sub WorkingDays_SkipWeekendsAndHolidays()
        Dim h As New Torlafen_Argies
        h.Arg_Date = New Date(2031, 3, 25)
        h.Arg_Descr = "Εθνική Εορτή"
        Provide_Data.AddSqlTorlafen_Argies(h)
        Try
            ' Reloaded after the insert so that the working-day calculations see the new holiday.
            Globals.Load_Argies()
            ' Mon 24 March to Fri 28 March 2031 counts Tue..Fri less the holiday on Tuesday.
            Assert.Equal(3, Globals.Compute_Ergasimes(New Date(2031, 3, 24), New Date(2031, 3, 28)))
            ' Reversing the range gives the same count with a negative sign.
            Assert.Equal(-3, Globals.Compute_Ergasimes(New Date(2031, 3, 28), New Date(2031, 3, 24)))
            ' Mon 24 to Thu 27 March: Wednesday and Thursday, not the Friday after.
            Assert.Equal(2, Globals.Compute_Ergasimes(New Date(2031, 3, 24), New Date(2031, 3, 27)))
            ' Two working days after Mon 24 March skip the holiday: Thursday.
            Assert.Equal(New Date(2031, 3, 27), Globals.Compute_Date_WithArgies(New Date(2031, 3, 24), 2))
        Finally
            ' Run in Finally so that a failed assert does not leave the holiday in place to skew
            ' other tests.
            Provide_Data.DeleteSqlTorlafen_Argies(New Date(2031, 3, 25))
        End Try
    End Sub

    <Fact>
    Public Sub BR_SaveData_RefusesADuplicate()
        Dim o As New Table_TwoFields
        o.T_Descr = "Διπλή " & Guid.NewGuid.ToString("N")
        Assert.True(BR_WorkSource.Save_Data(o) > 0)
        Dim again As New Table_TwoFields
        ' UCase of the same description checks that the duplicate test ignores letter case.
        again.T_Descr = UCase(o.T_Descr)
        Dim ex = Assert.Throws(Of ApplicationException)(Sub() BR_WorkSource.Save_Data(again))
        ' Checks part of the message text as well, not only the exception type.
        Assert.Contains("Υπάρχει εγγραφή", ex.Message)
    End Sub

End Class
