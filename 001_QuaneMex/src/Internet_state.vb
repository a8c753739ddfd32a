''' <summary>
''' Asks WinINet whether the machine reports an internet connection and records a short label
''' describing how. CheckInetConnection returns the call's result and also sets the shared
''' ConnectionStateString, so callers read that string only after calling it.
''' </summary>
Public Class Internet_State
    Private Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef lpSFlags As Integer, ByVal dwReserved As Integer) As Boolean
    Public Enum InetConnState
        modem = 1
        lan = 2
        proxy = 4
        ras = 16
        offline = 32
        configured = 64
    End Enum

    Public Shared ConnectionStateString As String
    Public Shared Function CheckInetConnection() As Boolean
        Dim State As Long

        'Check the connection state of the machine
        If InternetGetConnectedState(State, 0&) Then

            ' Flags are tested in a fixed priority order, so only the first match names the state;
            ' a value of 3 (modem plus LAN) gives "(LAN)".
            If State And InetConnState.lan Then
                ConnectionStateString = "(LAN)"
            ElseIf State And InetConnState.modem Then
                ConnectionStateString = "(Modem)"
            ElseIf State And InetConnState.configured Then
                ConnectionStateString = "(Configured.)"
            ElseIf State And InetConnState.proxy Then
                ConnectionStateString = "(Proxy)"
            ElseIf State And InetConnState.ras Then
                ConnectionStateString = "(RAS)"
            ElseIf State And InetConnState.offline Then
                ConnectionStateString = "(Offline)"
            End If
            ' If none of the listed bits is set, the string keeps whatever it held before.
            Return True
        Else
            ConnectionStateString = "(Not Connected)"
            Return False
        End If
    End Function
End Class
