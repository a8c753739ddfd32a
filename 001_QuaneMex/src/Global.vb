''' <summary>
''' Holds the shared App value, which Main fills from the command line.
''' </summary>
Public Class [Global]
    Public Shared App As String = ""
End Class
