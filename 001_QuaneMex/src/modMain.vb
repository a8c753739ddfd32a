Imports System.Array

Module modMain

    ' Entry point for application
    <STAThread()> _
    Public Sub Main(ByVal CmdArgs() As String)

        ' Mid is 1-based. With args ("|", "abc"), "|" is at index 0, so App becomes "abc" from
        ' character 1.
        Dim markerIdx As Integer = Array.IndexOf(CmdArgs, "|")
        If markerIdx >= 0 AndAlso markerIdx + 1 < CmdArgs.Length Then [Global].App = Mid(CmdArgs(markerIdx + 1), 1)

        System.Windows.Forms.Application.Run(New Form1())


    End Sub

End Module
