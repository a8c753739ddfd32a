Imports System.IO
' The update check (DAL Check_Version): the program's copy at the update location against the
' running version, and the installed framework against a required one.
Public Class UpdateCheckTests

    <Fact>
    Public Sub Check_App_Version_IsTrueOnlyWhenTheServerCopyIsNewer()
        Dim srv As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(srv)
        Try
            ' The server copy: a copy of the DAL assembly, whose version the test reads.
            File.Copy(GetType(Check_Version).Assembly.Location, Path.Combine(srv, "App.exe"))
            Dim v As Version = GetType(Check_Version).Assembly.GetName().Version
            Assert.True(Check_Version.Check_App_Version(srv, "", "0.0", "App.exe"))
            Assert.False(Check_Version.Check_App_Version(srv, "", v.ToString, "App.exe"))
            Assert.False(Check_Version.Check_App_Version(srv, "", (v.Major + 1) & ".0", "App.exe"))
        Finally
            Directory.Delete(srv, True)
        End Try
    End Sub

    <Fact>
    Public Sub Check_Framework_Version_IsEmptyWhenInstalledElseNamesTheDownload()
        Assert.Equal("", Check_Version.Check_Framework_Version("v2.0"))
        ' The two-part form frm_Download_Frameworks.Init_Data shows as one link.
        Assert.Equal({"v99.0", Check_Version.Framework_Download_Url}, Split(Check_Version.Check_Framework_Version("v99.0"), "#@#"))
    End Sub

End Class
