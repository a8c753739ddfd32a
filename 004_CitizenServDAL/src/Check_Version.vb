''' <summary>
''' Version checks for the application update: the installed framework, and the program's copy at
''' the update location.
''' </summary>
Public Class Check_Version

    Public Const Framework_Download_Url As String = "https://dotnet.microsoft.com/download/dotnet-framework"

    ''' <summary>
    ''' "" when the installed framework (the runtime's version, or the profile folder it runs from)
    ''' is at least pVersion (e.g. "v2.0"); else "version#@#download address", as
    ''' frm_Download_Frameworks.Init_Data reads it.
    ''' </summary>
    Public Shared Function Check_Framework_Version(ByVal pVersion As String) As String
        Dim installed As Version = Environment.Version
        Dim profile As Version = Nothing
        If Version.TryParse(IO.Path.GetFileName(Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory.TrimEnd("\"c, "/"c)).TrimStart("v"c), profile) AndAlso profile > installed Then installed = profile
        If installed >= New Version(pVersion.TrimStart("v"c)) Then Return ""
        Return pVersion & "#@#" & Framework_Download_Url
    End Function

    ''' <summary>
    ''' True when the assembly version of App_Name in the folder Server_Path is newer than App_Version.
    ''' </summary>
    Public Shared Function Check_App_Version(ByVal Server_Path As String, ByVal App_Path As String, ByVal App_Version As String, ByVal App_Name As String) As Boolean
        Return Reflection.AssemblyName.GetAssemblyName(IO.Path.Combine(Server_Path, App_Name)).Version > New Version(App_Version)
    End Function

End Class
