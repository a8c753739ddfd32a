''' <summary>
''' A report parameter's name and the value frm_SelectReport gives it, handed on to frm_Print.
''' </summary>
Public Class ParamValue
    Public Name As String
    Public Value As String
End Class
