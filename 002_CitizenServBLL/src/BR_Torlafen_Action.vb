Imports CitizenServ.DAL
Imports CitizenServ.Objects

''' <summary>
''' Business rules for Torlafen_Action. The number and the description are required; the number is
''' given by the user, so an action whose number is stored already is updated, any other is added.
''' </summary>
Public Class BR_Torlafen_Action

    Public Shared Function Save_Data(ByVal obj_Data As Action) As Integer

        Dim arc As New ArrayList()
        Dim error_msg As String = ""

        If obj_Data.ActionID Is Nothing OrElse Not IsNumeric(obj_Data.ActionID) Then
            arc.Add("Το πεδίο 'Κωδικός' δεν μπορεί να είναι κενό.")
        End If
        If obj_Data.ActionDescr Is Nothing Or obj_Data.ActionDescr = "" Then
            arc.Add("Το πεδίο 'Περιγραφή' δεν μπορεί να είναι κενό.")
        End If
        If arc.Count > 0 Then
            Dim i As Integer
            For i = 0 To arc.Count - 1
                error_msg = error_msg & vbCrLf & arc(i)
            Next
            Throw New System.ApplicationException(error_msg)
        End If

        If Load_Data.LoadActionFromDb(obj_Data.ActionID).ActionID Is Nothing Then
            Provide_Data.AddSqlAction(obj_Data)
        Else
            Provide_Data.UpdateSqlAction(obj_Data)
        End If
        Return 0
    End Function

End Class
