Imports System.Array

Module modMain

    ' Entry point for application
    <STAThread()> _
    Public Sub Main(ByVal CmdArgs() As String)

        ' Mid is 1-based. With args ("|", "abc"), "|" is at index 0, so App becomes "abc" from
        ' character 1.
        If Array.IndexOf(CmdArgs, "|") >= 0 Then [Global].App = Mid(CmdArgs(1), Array.IndexOf(CmdArgs, "|") + 1)

        System.Windows.Forms.Application.Run(New Form1())


    End Sub

End Module
