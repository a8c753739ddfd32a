' Work requests and certificates: BR_WorkRequest's rules, and records saved and found again through
' the Client's own forms against the SQL Server stand-in.
Imports CitizenServ.Client

Public Class WorkRequestTests

    ''' <summary>
    ''' Runs Save_Data, expecting it to throw ApplicationException, and returns that exception's
    ''' message. Assert.Throws fails the test if nothing is thrown or another exception type is
    ''' thrown.
    ''' </summary>
    Private Shared Function Refusal(ByVal o As WorkRequest) As String
        Return Assert.Throws(Of ApplicationException)(Sub() BR_WorkRequest.Save_Data(o)).Message
    End Function

    <Fact>
    Public Sub BR_WorkRequest_RefusesMissingFieldsAndDatesOutOfOrder()
        ' An empty WorkRequest is expected to produce one message that names all six missing
        ' fields, not just the first one found.
        Dim msg As String = Refusal(New WorkRequest())
        For Each field As String In {"'Κατηγορία Αιτήματος'", "'Τύπος Αιτήματος'", "'Κατάσταση'", "'Χρήστης'", "'Θέμα'", "'Περιγραφή'"}
            Assert.Contains(field, msg)
        Next

        Dim o As New WorkRequest With {.WSourceID = 1, .WTypeID = 1, .WStatusID = 1, .WUserID = 1, .WTitle = "Θέμα", .WText = "Κείμενο",
                                       .WDateIn = #3/10/2024#, .WDateReceived = #3/12/2024#, .WStartDate = #3/11/2024#}
        msg = Refusal(o)
        Assert.Contains("'Ημ/νία Έναρξης' δεν μπορεί να είναι μικρότερη της 'Ημ/νία Παραλαβής'", msg)
        Assert.DoesNotContain("'Θέμα'", msg)
        ' With start 9 Mar, the start is now before the 10 Mar input date, and the planned end of
        ' 8 Mar is before the start. Both messages are expected in the same refusal.
        o.WStartDate = #3/9/2024#
        o.WProjectEndDate = #3/8/2024#
        msg = Refusal(o)
        Assert.Contains("'Ημ/νία Έναρξης' δεν μπορεί να είναι μικρότερη της 'Ημ/νίας Εισαγωγής'", msg)
        Assert.Contains("'Προγρ. Περάτωση' δεν μπορεί να είναι μικρότερη της 'Ημ/νία Έναρξης'", msg)
        ' Start and planned end are cleared so that only the actual end is checked. The 11 Mar
        ' actual end is still before the 12 Mar receipt date.
        o.WStartDate = Nothing
        o.WProjectEndDate = Nothing
        o.WActualEndDate = #3/11/2024#
        Assert.Contains("'Περάτωση' δεν μπορεί να είναι μικρότερη της 'Ημ/νία Παραλαβής'", Refusal(o))
    End Sub

    <Fact>
    Public Sub WorkRequest_SavedByTheEditForm_IsFoundByTheSearchForm()
        TestDb.Use()
        ' A random suffix keeps the title unique in the shared database, so the search below can
        ' expect exactly one row.
        Dim title As String = "Λακκούβα " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim id As Integer
        Using f As New frm_EditWorkRequest
            f.Preload_Data()
            f.InitData(-1)
            Ctl(f, "txt_WTitle").Text = title
            Ctl(f, "txt_WText").Text = "Στο πεζοδρόμιο"
            ' ID 1 fills the four required lookups that the first test reports as missing.
            For Each name As String In {"cmb_WSource", "cmb_WType", "cmb_WStatus", "cmb_WUser"}
                Ctl(f, name).BoundID = 1
            Next
            Ctl(f, "adr_Address").AddrRoad = "ΕΡΜΟΥ"
            ' A date box ticked anew holds the time of day too.
            Ctl(f, "dt_WDateIn").BindableValue = #3/10/2024 10:30:00 AM#
            Assert.True(f.SaveRecord())
            ' The new record's ID is read back from the form after saving and is used for the
            ' search, the reload and the deletion.
            id = CInt(Ctl(f, "txt_ID").Text)
        End Using

        Using s As New frm_SearchWorkRequest
            s.Show()
            Ctl(s, "TabControl1").SelectedIndex = 0
            Ctl(s, "txt_AA").Text = "Α" & id
            ' Up to that day, whatever its time.
            Ctl(s, "dt_DateIn_To").BindableValue = #3/10/2024#
            Ctl(s, "bt_Search").PerformClick()
            Dim grid As Object = Ctl(s, "GridEX1")
            ' Exactly one row is expected. The input time of 10:30 on 10 Mar must not exclude the
            ' record from a search that ends on that date.
            Assert.Equal(1, grid.RowCount)
            Assert.Equal(title, grid.GetRow(0).Cells("WTitle").Text)
            ' Status ID 1 is expected to display as this name in the test database.
            Assert.Equal("Σε Αναμονή", grid.GetRow(0).Cells("WStatusName").Text)
        End Using

        Using f As New frm_EditWorkRequest
            f.InitData(id)
            Assert.Equal(title, Ctl(f, "txt_WTitle").Text)
            Assert.Equal("ΕΡΜΟΥ", Ctl(f, "adr_Address").AddrRoad)
        End Using
        ' Deletes the record so repeated runs do not leave test rows behind.
        Provide_Data.DeleteSqlWorkRequest(id, "")
    End Sub

    <Fact>
    Public Sub Certificate_SavedByTheEditForm_IsReloaded()
        TestDb.Use()
        Dim id As Integer
        Using f As New frm_EditAitisi
            f.Preload_Data()
            f.InitData(-1)
            Ctl(f, "txt_AText").Text = "Πιστοποιητικό οικογενειακής κατάστασης"
            Ctl(f, "txt_AProtok").Text = "1234"
            Ctl(f, "cmb_AStatus").BoundID = 2
            Ctl(f, "dt_AProjectEndDate").BindableValue = #5/20/2024#
            Ctl(f, "dt_ADateIn").BindableValue = #5/10/2024 10:30:00 AM#
            Assert.True(f.SaveRecord())
            id = CInt(Ctl(f, "txt_ID").Text)
        End Using

        Using f As New frm_EditAitisi
            f.InitData(id)
            Assert.Equal("Πιστοποιητικό οικογενειακής κατάστασης", Ctl(f, "txt_AText").Text)
            Assert.Equal("1234", Ctl(f, "txt_AProtok").Text)
            Assert.Equal("Παραλήφθηκε", Ctl(f, "cmb_AStatus").BoundText)
            ' Only the date part is compared, so any time stored with the planned end does not
            ' matter.
            Assert.Equal(#5/20/2024#, CDate(Ctl(f, "dt_AProjectEndDate").BindableValue).Date)
            ' An actual end that was never set reloads as DBNull.
            Assert.Equal(DBNull.Value, Ctl(f, "dt_AActualEndDate").BindableValue)
        End Using
        ' The search up to the day it came in finds it, whatever its time.
        Assert.Equal(1, Load_Data.LoadAll_Aitisi_FromDb(CStr(id), "", "", "", "", "", CStr(#5/10/2024#), "", -1).Count)
        Provide_Data.DeleteSqlAitisi(id, "")
    End Sub

    <Fact>
    Public Sub RecordHistory_CountsOnlyTheChangesOfTheRecordsOwnTable()
        TestDb.Use()
        ' A random record ID between 100000 and 999998 keeps this run's audit entries apart from
        ' earlier runs.
        Dim rec As String = CStr(New Random().Next(100000, 999999))
        Globals.AuditLog("WorkRequest", New WorkRequest, "U_R", rec)
        ' This entry has the same record ID but a different table, so it must not be counted in
        ' the WorkRequest history below.
        Globals.AuditLog("PortalMembers", New PortalMembers, "U_R", rec)
        Using f As New frm_Record_History
            f.Init_Data(rec, "WorkRequest")
            f.Show()
            Assert.Equal("Η εγγραφή έχει διορθωθεί 1 φορά.", Ctl(f, "Lbl_Info").Text)
        End Using

        ' The rows of a logged data set show as a tree: a row that gained a field since the record
        ' was made, and a new row, are marked changed, and no error stops the comparison.
        rec = CStr(New Random().Next(100000, 999999))
        Globals.User_ID = 1
        ' Builds a DataSet with one "Pics" table of three columns and one row per array, standing
        ' for one logged version of the record.
        Dim Version = Function(pRows As Object()())
                          Dim ds As New DataSet
                          Dim tb As DataTable = ds.Tables.Add("Pics")
                          tb.Columns.Add("ID") : tb.Columns.Add("Name") : tb.Columns.Add("Note")
                          For Each r As Object() In pRows
                              tb.Rows.Add(r)
                          Next
                          Return ds
                      End Function
        Globals.AuditLog("WorkRequest", Version({New Object() {1, "a.jpg", Nothing}, New Object() {2, "b.jpg", "x"}}), "I_R", rec)
        ' Compared with the insert, row 1 gains a Note value, row 2 is unchanged and row 3 is new.
        ' That gives the expected colours Red, Empty, Red.
        Globals.AuditLog("WorkRequest", Version({New Object() {1, "a.jpg", "νέα"}, New Object() {2, "b.jpg", "x"}, New Object() {3, "c.jpg", "y"}}), "U_R", rec)
        Dim shown As String = Nothing
        Using t As Windows.Forms.Timer = Answering(Sub(o) shown = o.Text)
            Using f As New frm_Record_History
                f.Init_Data(rec, "WorkRequest")
                f.Show()
                Dim tree As Windows.Forms.TreeView = Ctl(f, "TreeView2")
                Assert.Equal({Drawing.Color.Red, Drawing.Color.Empty, Drawing.Color.Red}, tree.Nodes.Cast(Of Windows.Forms.TreeNode).Select(Function(n) n.BackColor).ToArray)
            End Using
        End Using
        ' shown stays Nothing unless the callback passed to Answering runs, so this checks that no
        ' text was captured while the history was shown.
        Assert.Null(shown)
    End Sub

End Class
