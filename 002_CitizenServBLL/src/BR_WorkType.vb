' Validates a WorkType and saves it: a blank WTypeName is rejected, an existing WTypeID triggers
' update, and a new record is inserted only if no WorkType has the same name.
Imports CitizenServ.DAL.Provide_Data
Imports CitizenServ.DAL.Globals


Public Class BR_WorkType
    Public Shared Function Save_Data(ByVal obj_Data As CitizenServ.Objects.WorkType) As Integer
        Dim ErrMsgs As New ArrayList()
        Dim ErrMsg As String = ""
        Dim ndx As Integer
        Dim result2 As Integer

        If obj_Data.WTypeName Is Nothing Or obj_Data.WTypeName = "" Then
            ErrMsgs.Add("Το πεδίο 'Περιγραφή' δεν μπορεί να είναι κενό.")
        End If

        ' Errors are collected first so all failed checks are reported in one exception; here only
        ' the name is checked.
        If ErrMsgs.Count > 0 Then
            For ndx = 0 To ErrMsgs.Count - 1
                ErrMsg &= vbCrLf & ErrMsgs(ndx)
            Next
            Throw New ApplicationException(ErrMsg)
        End If

        Try
            If Not obj_Data.WTypeID Is Nothing Then
                UpdateSqlWorkType(obj_Data)
            Else
                ' Insert returns AddSqlWorkType's value; updates are not checked for duplicates
                ' and return 0.
                If Not isDuplicate(obj_Data) Then
                    result2 = AddSqlWorkType(obj_Data)
                Else
                    Throw New ApplicationException("Υπάρχει εγγραφή με την ίδια 'Περιγραφή'.")
                End If
            End If
        Catch Ex As Exception
            Throw Ex
        End Try

        Return result2
    End Function

    Public Shared Function isDuplicate(ByVal o As Objects.WorkType) As Boolean
        Dim ds As New DataSet
        Try
            ' Under Greek_CI_AS case is ignored, so 'Βαση' matches 'ΒΑΣΗ'; a Nothing name is
            ' queried as an empty string.
            ds = GetDataSet("select 1 as ch, * from WorkType where WTypeName = '" & Replace(o.WTypeName & "", "'", "''") & "' collate Greek_CI_AS")

            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0)("ch") = 1 Then
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception
            'do nothing
        End Try

        ' A failed query lands here as well and is treated as no duplicate.
        Return False
    End Function
End Class
