' The menu "Εκτυπώσεις": a report defined in frm_EditReport and chosen in frm_SelectReport, shown by
' frm_Print, and the work requests on frm_Print_GMap's map, against the SQL Server stand-in.
Imports System.IO
Imports System.Windows.Forms
Imports CitizenServ.Client

Public Class ReportTests

    <Fact>
    Public Sub Report_ChosenWithItsParameter_HandsThePrintFormTheMatchingRows()
        TestDb.Use()
        Dim u As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim s1 As Integer = BR_WorkSource.Save_Data(New Table_TwoFields With {.T_Descr = "Πηγή Α " & u})
        Dim s2 As Integer = BR_WorkSource.Save_Data(New Table_TwoFields With {.T_Descr = "Πηγή Β " & u})
        ' @Source is a prefix of @SourceFrom and is replaced first.
        Dim id As Integer = SaveReport(u, "SELECT WSourceID, WSourceName FROM WorkSource WHERE WSourceName LIKE @Source AND WSourceID >= @SourceFrom",
                                       {"@Source", "STRING", ""}, {"@SourceFrom", "NUMBER", ""})
        Using pr As frm_Print = Preview(id, Sub(g)
                                                g.GetRow(0).Cells("@Source").Value = "Πηγή Α " & u
                                                g.GetRow(0).Cells("@SourceFrom").Value = CStr(s1)
                                            End Sub)
            Dim viewer As Object = Ctl(pr, "CrystalReportViewer1")
            Assert.Equal({CObj(s1), "Πηγή Α " & u}, CType(viewer.Controls(0).DataSource, DataTable).Rows.Cast(Of DataRow)().Single().ItemArray)
            Assert.Equal("Πηγή Α " & u, viewer.ReportSource.ParameterFields(0).CurrentValue)
        End Using
        Provide_Data.DeleteSqlWorkSource(s1)
        Provide_Data.DeleteSqlWorkSource(s2)
    End Sub

    ' Values picked from the parameters' drop-down lists, as a user picks them (the grid's own editing path):
    ' the chosen work source's ID and ΝΑΙ as 1 reach the SQL, not the items' texts.
    <Fact>
    Public Sub Report_ParametersPickedFromTheirLists_PassTheItemsValues()
        TestDb.Use()
        Dim u As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim s1 As Integer = BR_WorkSource.Save_Data(New Table_TwoFields With {.T_Descr = "Πηγή Α " & u})
        Dim s2 As Integer = BR_WorkSource.Save_Data(New Table_TwoFields With {.T_Descr = "Πηγή Β " & u})
        Dim w As New List(Of Integer)
        For Each s As Integer In {s1, s2, s2}
            w.Add(BR_WorkRequest.Save_Data(New WorkRequest With {.WSourceID = s, .WTypeID = 1, .WStatusID = 1, .WUserID = 1, .WTitle = "Θέμα", .WText = "Κείμενο", .WDateIn = Today}))
        Next
        Dim id As Integer = SaveReport(u, "select WorkID from WorkRequest where WSourceID = @Kat and 1 = @Yes order by WorkID",
                                       {"@Kat", "NUMBER", "select WSourceID, WSourceName from WorkSource order by WSourceID"}, {"@Yes", "BOOLEAN", ""})
        Using pr As frm_Print = Preview(id, Sub(g)
                                                For Each c As String() In {({"@Kat", "Πηγή Β " & u}), ({"@Yes", "ΝΑΙ"})}
                                                    g.CurrentCell = g.Rows(0).Cells(c(0))
                                                    g.BeginEdit(True)
                                                    g.EditingControl.SelectedIndex = g.EditingControl.FindStringExact(c(1))
                                                    g.EndEdit()
                                                Next
                                            End Sub)
            Assert.Equal({w(1), w(2)}, CType(Ctl(pr, "CrystalReportViewer1").Controls(0).DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        End Using
        For Each i As Integer In w
            Provide_Data.DeleteSqlWorkRequest(CStr(i), "")
        Next
        Provide_Data.DeleteSqlWorkSource(s1)
        Provide_Data.DeleteSqlWorkSource(s2)
    End Sub

    ' A report made in frm_EditReport with a parameter for each {name, type, list SQL}; its file, where the program looks
    ' (beside its assembly, under the runner a shadow copy), declares them (the stand-in reads one name a line).
    Private Shared Function SaveReport(ByVal u As String, ByVal sql As String, ByVal ParamArray ps As String()()) As Integer
        Dim rpt As String = Path.Combine(Path.GetDirectoryName(GetType(frm_Print).Assembly.Location), "Reports", "rpt_" & u & ".rpt")
        Directory.CreateDirectory(Path.GetDirectoryName(rpt))
        File.WriteAllLines(rpt, ps.Select(Function(a) a(0)))
        Using f As New frm_EditReport
            f.PreloadData()
            f.InitData(-1)
            f.Show()
            Ctl(f, "txt_Title").Text = "Αναφορά " & u
            Ctl(f, "txt_FileName").Text = Path.GetFileName(rpt)
            Ctl(f, "txt_SQLQuery").Text = sql
            For i As Integer = 0 To ps.Length - 1
                Ctl(f, "bt_AddParam").PerformClick()
                Dim p As Object = Ctl(f, "grd_Parameters").GetRow(i)
                p.Cells("Caption").Value = ps(i)(0).Substring(1)
                p.Cells("Name").Value = ps(i)(0)
                p.Cells("ParameterType").Value = ps(i)(1)
                p.Cells("SQLQuery").Value = ps(i)(2)
            Next
            Assert.True(f.SaveRecord())
            Return CInt(Ctl(f, "txt_ID").Text)
        End Using
    End Function

    ' Chooses the report in frm_SelectReport, hands the parameter grid to pSet and presses Προεπισκόπιση, deletes the
    ' report and returns the frm_Print that opened (its viewer's grid holds the rows).
    Private Shared Function Preview(ByVal id As Integer, ByVal pSet As Action(Of Object)) As frm_Print
        Using s As New frm_SelectReport
            s.Show()
            Dim reports As Object = Ctl(s, "grd_Reports")
            Assert.True(reports.Find(reports.RootTable.Columns("ReportID"), Janus.Windows.GridEX.ConditionOperator.Equal, id, -1, 1))
            pSet(Ctl(s, "grd_Parameters"))
            Using t As Timer = Answering()
                Ctl(s, "bt_PrintPre").PerformClick()
            End Using
        End Using
        Provide_Data.DeleteSqlReport(CStr(id))
        Return Application.OpenForms.OfType(Of frm_Print)().Single()
    End Function

    <Fact>
    Public Sub PrintGMap_PutsAMarkerAtEachWorkRequestWithCoordinates()
        TestDb.Use()
        Dim ids As New List(Of Integer)
        For Each c As String() In {({"1", "38.25", "21.73"}), ({"3", "37.98", "23.72"}), ({"1", "", ""})}
            ids.Add(BR_WorkRequest.Save_Data(New WorkRequest With {.WSourceID = 1, .WTypeID = 1, .WStatusID = CInt(c(0)), .WUserID = 1, .WTitle = "Θέμα",
                                                                   .WText = "Κείμενο", .WDateIn = Now, .WLatitude = c(1), .WLongtitude = c(2)}))
        Next
        Using f As New frm_Print_GMap
            f.Show()
            Dim markers = CType(Ctl(f, "MainMap"), GMapControl).Overlays(0).Markers.Where(Function(m) ids.Contains(CInt(m.Tag))).OrderBy(Function(m) ids.IndexOf(CInt(m.Tag))).ToList()
            Assert.Equal({ids(0), ids(1)}, markers.Select(Function(m) CInt(m.Tag)))
            Assert.Equal({38.25, 21.73, 37.98, 23.72}, markers.SelectMany(Function(m) {m.Position.Lat, m.Position.Lng}))
            ' Up to today, whatever the requests' time of day.
            Ctl(f, "dt_DateIn_To").BindableValue = Today
            Ctl(f, "ubt_Search").PerformClick()
            Assert.Equal(2, CType(Ctl(f, "MainMap"), GMapControl).Overlays(0).Markers.Where(Function(m) ids.Contains(CInt(m.Tag))).Count())
        End Using
        For Each id As Integer In ids
            Provide_Data.DeleteSqlWorkRequest(CStr(id), "")
        Next
    End Sub

End Class
