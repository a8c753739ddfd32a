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
        ' The report file where the program looks, beside its assembly (under the runner, a shadow copy),
        ' declares the parameter (the stand-in reads one name a line).
        Dim rpt As String = Path.Combine(Path.GetDirectoryName(GetType(frm_Print).Assembly.Location), "Reports", "rpt_" & u & ".rpt")
        Directory.CreateDirectory(Path.GetDirectoryName(rpt))
        File.WriteAllText(rpt, "@Source")
        Dim id As Integer
        Using f As New frm_EditReport
            f.PreloadData()
            f.InitData(-1)
            f.Show()
            Ctl(f, "txt_Title").Text = "Πηγές " & u
            Ctl(f, "txt_FileName").Text = Path.GetFileName(rpt)
            Ctl(f, "txt_SQLQuery").Text = "SELECT WSourceID, WSourceName FROM WorkSource WHERE WSourceName LIKE @Source"
            Ctl(f, "bt_AddParam").PerformClick()
            Dim p As Object = Ctl(f, "grd_Parameters").GetRow(0)
            p.Cells("Caption").Value = "Πηγή"
            p.Cells("Name").Value = "@Source"
            p.Cells("ParameterType").Value = "STRING"
            Assert.True(f.SaveRecord())
            id = CInt(Ctl(f, "txt_ID").Text)
        End Using

        Using s As New frm_SelectReport
            s.Show()
            Dim reports As Object = Ctl(s, "grd_Reports")
            Assert.True(reports.Find(reports.RootTable.Columns("ReportID"), Janus.Windows.GridEX.ConditionOperator.Equal, id, -1, 1))
            Ctl(s, "grd_Parameters").GetRow(0).Cells("@Source").Value = "Πηγή Α " & u
            Ctl(s, "bt_PrintPre").PerformClick()
        End Using
        Using pr As frm_Print = Application.OpenForms.OfType(Of frm_Print)().Single()
            Dim viewer As Control = Ctl(pr, "CrystalReportViewer1")
            Dim rows As DataTable = viewer.Controls.OfType(Of DataGridView)().Single().DataSource
            Assert.Equal({CObj(s1), "Πηγή Α " & u}, rows.Rows.Cast(Of DataRow)().Single().ItemArray)
            Assert.Equal("Πηγή Α " & u, CObj(viewer).ReportSource.ParameterFields(0).CurrentValue)
        End Using
        Provide_Data.DeleteSqlReport(CStr(id))
        Provide_Data.DeleteSqlWorkSource(s1)
        Provide_Data.DeleteSqlWorkSource(s2)
        File.Delete(rpt)
    End Sub

    <Fact>
    Public Sub PrintGMap_PutsAMarkerAtEachWorkRequestWithCoordinates()
        TestDb.Use()
        Dim ids As New List(Of Integer)
        For Each c As String() In {({"1", "38.25", "21.73"}), ({"3", "37.98", "23.72"}), ({"1", "", ""})}
            ids.Add(BR_WorkRequest.Save_Data(New WorkRequest With {.WSourceID = 1, .WTypeID = 1, .WStatusID = CInt(c(0)), .WUserID = 1, .WTitle = "Θέμα",
                                                                   .WText = "Κείμενο", .WDateIn = Today, .WLatitude = c(1), .WLongtitude = c(2)}))
        Next
        Using f As New frm_Print_GMap
            f.Show()
            Dim markers = CType(Ctl(f, "MainMap"), GMapControl).Overlays(0).Markers.Where(Function(m) ids.Contains(CInt(m.Tag))).OrderBy(Function(m) ids.IndexOf(CInt(m.Tag))).ToList()
            Assert.Equal({ids(0), ids(1)}, markers.Select(Function(m) CInt(m.Tag)))
            Assert.Equal({38.25, 21.73, 37.98, 23.72}, markers.SelectMany(Function(m) {m.Position.Lat, m.Position.Lng}))
        End Using
        For Each id As Integer In ids
            Provide_Data.DeleteSqlWorkRequest(CStr(id), "")
        Next
    End Sub

End Class
