' Validates and saves SubFolder records in Prot_SubFolder. Save_Data collects all validation
' messages and throws them as one ApplicationException. If there are none, a set SF_ID means an
' update. A missing SF_ID means an insert, allowed only when isDuplicate finds no other subfolder
' with the same description.
Imports CitizenServ.DAL
Imports CitizenServ.Objects
Imports System.Data.SqlClient

Public Class BR_SubFolder

#Region " Member Methods "

    Public Shared Function Save_Data(ByVal obj_Data As SubFolder) As Integer

        Dim arc As New ArrayList()
        Dim error_msg As String = ""

        ' Nothing compares equal to "" in VB, so null and empty descriptions fail the same way.
        If obj_Data.SF_Descr Is Nothing Or obj_Data.SF_Descr = "" Then
            arc.Add("Το πεδίο 'Περιγραφή' δεν μπορεί να είναι κενό.")
        End If

        If arc.Count > 0 Then
            Dim i As Integer
            For i = 0 To arc.Count - 1
                error_msg = error_msg & vbCrLf & arc(i)
            Next
            Throw New System.ApplicationException(error_msg)
        End If

        Dim rtn As Integer
        Try
            ' Duplicates are checked only for inserts, and an update returns 0 since rtn stays
            ' unset.
            If Not obj_Data.SF_ID Is Nothing Then
                Provide_Data.UpdateSqlSubFolder(obj_Data)
            Else
                If Not isDuplicate(obj_Data) Then
                    rtn = Provide_Data.AddSqlSubFolder(obj_Data)
                Else
                    Throw New System.ApplicationException("Υπάρχει εγγραφή με την ίδια 'Περιγραφή'.")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return rtn
    End Function

    Public Shared Function isDuplicate(ByVal o As SubFolder) As Boolean
        Dim ds As New DataSet
        Try
            ' Single quotes are doubled to keep the literal intact, and Greek_CI_AS treats upper
            ' and lower case as equal while keeping accents distinct. The match runs across all
            ' subfolders, not within one folder.
            ds = GetDataSet("select 1 as ch, * from Prot_SubFolder where SF_Descr = '" & Replace(o.SF_Descr & "", "'", "''") & "' collate Greek_CI_AS")
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0)("ch") = 1 Then
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        ' A failed query is caught above and ends here, so it counts as no duplicate.
        Return False
    End Function

#End Region

End Class
