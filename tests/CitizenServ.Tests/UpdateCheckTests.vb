Imports System.IO
' The update check (DAL Check_Version): the program's copy at the update location against the
' running version, and the installed framework against a required one; the updater QuaneMex.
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

    ' QuaneMex as the Client starts it ("| CitizenServ.Client.exe"), from a copy of the installed
    ' program (the test folder: the Client, QuaneMex, libwininet.so) whose config names the update
    ' folder. It stays open after copying, so the test waits for the last file (a subfolder's files
    ' are read after the top level's) and then ends it.
    <Fact>
    Public Sub QuaneMex_CopiesTheNewerFilesOfTheUpdateFolder_LeavesTheOlder()
        Dim root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim inst As String = Path.Combine(root, "inst"), upd As String = Path.Combine(root, "upd")
        Directory.CreateDirectory(inst)
        Directory.CreateDirectory(Path.Combine(upd, "1032"))
        Try
            For Each f As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
                File.Copy(f, Path.Combine(inst, Path.GetFileName(f)))
            Next
            Dim cfg As System.Configuration.Configuration = System.Configuration.ConfigurationManager.OpenExeConfiguration(Path.Combine(inst, "CitizenServ.Client.exe"))
            cfg.AppSettings.Settings("Update_Path").Value = upd
            cfg.Save()
            Dim dal As Byte() = File.ReadAllBytes(Path.Combine(inst, "CitizenServ.DAL.dll"))
            File.Copy(Path.Combine(inst, "CitizenServ.Client.exe"), Path.Combine(upd, "CitizenServ.Client.exe"))
            File.WriteAllText(Path.Combine(upd, "CitizenServ.BLL.dll"), "νέο")
            File.WriteAllText(Path.Combine(upd, "CitizenServ.DAL.dll"), "παλιό")
            File.WriteAllText(Path.Combine(upd, "1032", "notes.xml"), "<notes/>")
            File.SetLastWriteTimeUtc(Path.Combine(upd, "CitizenServ.BLL.dll"), Date.UtcNow.AddDays(1))
            For Each f As String In {"CitizenServ.Client.exe", "CitizenServ.DAL.dll"}
                File.SetLastWriteTimeUtc(Path.Combine(upd, f), File.GetLastWriteTimeUtc(Path.Combine(inst, f)).AddDays(-1))
            Next

            Dim note As String = Path.Combine(inst, "1032", "notes.xml")
            Using p As Process = Process.Start(New ProcessStartInfo("mono", "QuaneMex.exe | CitizenServ.Client.exe") With {.WorkingDirectory = inst, .UseShellExecute = False})
                Dim until As Date = Now.AddSeconds(60)
                While Not (File.Exists(note) AndAlso File.ReadAllText(note) = "<notes/>") AndAlso Not p.HasExited AndAlso Now < until
                    Threading.Thread.Sleep(200)
                End While
                If Not p.HasExited Then p.Kill()
                p.WaitForExit()
            End Using
            Assert.Equal("<notes/>", File.ReadAllText(note))
            Assert.Equal("νέο", File.ReadAllText(Path.Combine(inst, "CitizenServ.BLL.dll")))
            Assert.Equal(dal, File.ReadAllBytes(Path.Combine(inst, "CitizenServ.DAL.dll")))
        Finally
            Directory.Delete(root, True)
        End Try
    End Sub

End Class
