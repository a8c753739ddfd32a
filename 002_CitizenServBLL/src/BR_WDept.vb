' Validates and saves department records in WDept. Save_Data requires a name and gathers any
' messages into one ApplicationException. It then updates when WDeptID is set, or inserts after
' isDuplicate confirms that no department shares the name.
Imports CitizenServ.DAL
Imports CitizenServ.Objects
Imports System.Data.SqlClient

Public Class BR_WDept

#Region " Member Methods "

    Public Shared Function Save_Data(ByVal obj_Data As WDept) As Integer

        Dim arc As New ArrayList()
        Dim error_msg As String = ""

        If obj_Data.WDeptName Is Nothing Or obj_Data.WDeptName = "" Then
            arc.Add("Το πεδίο 'Ονομασία' δεν μπορεί να είναι κενό.")
        End If

        ' The messages are joined in the order they were added, each after a vbCrLf.
        If arc.Count > 0 Then
            Dim i As Integer
            For i = 0 To arc.Count - 1
                error_msg = error_msg & vbCrLf & arc(i)
            Next
            Throw New System.ApplicationException(error_msg)
        End If

        Dim rtn As Integer
        Try
            ' Existing departments are updated without a name-uniqueness check, and rtn then stays
            ' 0.
            If Not obj_Data.WDeptID Is Nothing Then
                Provide_Data.UpdateSqlWDept(obj_Data)
            Else
                If Not isDuplicate(obj_Data) Then
                    rtn = Provide_Data.AddSqlWDept(obj_Data)
                Else
                    Throw New System.ApplicationException("Υπάρχει εγγραφή με την ίδια 'Ονομασία'.")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return rtn
    End Function

    Public Shared Function isDuplicate(ByVal o As WDept) As Boolean
        Dim ds As New DataSet
        Try
            ' Name matching is case-insensitive and accent-sensitive through Greek_CI_AS, and
            ' doubling single quotes keeps the name inside the literal.
            ds = GetDataSet("select 1 as ch, * from WDept where WDeptName = '" & Replace(o.WDeptName & "", "'", "''") & "' collate Greek_CI_AS")
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0)("ch") = 1 Then
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        ' Reached when there is no match, and also when the query throws, since that exception is
        ' caught above.
        Return False
    End Function

#End Region

End Class
