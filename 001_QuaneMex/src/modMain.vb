Imports System.Array

Module modMain

    ' Entry point for application
    <STAThread()> _
    Public Sub Main(ByVal CmdArgs() As String)

        ' With args ("|", "abc"), App becomes "abc", the argument after the marker.
        Dim markerIdx As Integer = Array.IndexOf(CmdArgs, "|")
        If markerIdx >= 0 AndAlso markerIdx + 1 < CmdArgs.Length Then [Global].App = CmdArgs(markerIdx + 1)

        System.Windows.Forms.Application.Run(New Form1())


    End Sub

End Module
